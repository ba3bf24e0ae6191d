''' <summary>
''' Dialog that turns the user's choice of option button and combo entry into a four-character code
''' stored in the public field ProDis, which the caller reads afterwards. Accept maps each option to
''' one pair of codes, taking the first of the pair when the combo's first entry is selected.
''' Choosing Gestión Comercial hides the combo and gives a single fixed code.
''' </summary>
Public Class dlgSeleccionarVersionTPV

    ''' <summary>
    ''' Kept as is when no option is checked or the dialog is cancelled.
    ''' </summary>
    Public ProDis As String = "0142"

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click


        ' Each check is a separate If, so if several were checked the last matching block would
        ' decide.
        If opEstandar.Checked = True Then
            If cbTipoVersion.SelectedIndex = 0 Then
                ProDis = "0157"
            Else
                ProDis = "0142"
            End If
        End If

        If opRestaurantes.Checked = True Then
            If cbTipoVersion.SelectedIndex = 0 Then
                ProDis = "0357"
            Else
                ProDis = "0342"
            End If
        End If

        If opJoyerias.Checked = True Then
            If cbTipoVersion.SelectedIndex = 0 Then
                ProDis = "0457"
            Else
                ProDis = "0442"
            End If
        End If

        If opBelleza.Checked = True Then
            If cbTipoVersion.SelectedIndex = 0 Then
                ProDis = "0557"
            Else
                ProDis = "0542"
            End If
        End If

        If opEstandarTactil.Checked = True Then
            If cbTipoVersion.SelectedIndex = 0 Then
                ProDis = "0057"
            Else
                ProDis = "0042"
            End If
        End If

        If opGestionComercial.Checked = True Then
            ' The combo index plays no part here.
            ProDis = "0137"
        End If

    End Sub

    Private Sub dlgSeleccionarVersionTPV_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Selecting the first entry makes index 0 the default, which picks the codes ending in 57.
        cbTipoVersion.SelectedIndex = 0
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub opGestionComercial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                            opGestionComercial.CheckedChanged


        ' Hiding the combo matches Accept ignoring it for this option.
        If opGestionComercial.Checked = True Then
            cbTipoVersion.Visible = False
        Else
            cbTipoVersion.Visible = True
        End If

    End Sub
End Class
