''' <summary>
''' Dialog for entering one weight for an article, reporting through Aceptar whether it was
''' confirmed. Before showing it, the caller sets CodArticulo and Indice, the row being edited,
''' which the duplicate check excludes. On Aceptar the text must be numeric. Then DetallePesos is
''' queried for another row of the same article with the same weight, and the dialog closes only if
''' none exists.
''' </summary>
Public Class dlgAñadirUniPeso

    Public CodArticulo As String
    Public Aceptar As Boolean = False
    Public PesoInicial As Double
    Public Indice As String

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

    End Sub

    Private Sub txtPeso_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPeso.TextChanged
        FormatoTextBox(sender, 6)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Not IsNumeric(txtPeso.Text) Then
            MsgBox("El peso introducido no es una cantidad válida", MsgBoxStyle.Exclamation)
            SetFocus2(txtPeso)
            Exit Sub
        End If
        'Comprobar si el peso ya esta introducido
        Dim oDs As New DataSet
        ' Str always writes a dot as the decimal separator and a leading space for non-negative
        ' values: "2,5" typed in a Spanish locale becomes CDbl 2.5, then " 2.5", and that string
        ' is compared with Peso. Single quotes in the article code and index are doubled so they
        ' stay inside the literals.
        ConsultaSQL("SELECT Indice FROM DetallePesos WHERE " _
                    & "Peso='" & Str(CDbl(txtPeso.Text)) & "' and CodArticulo='" & Replace(CodArticulo, "'", "''") _
                    & "' and indice <> '" & Replace(Indice, "'", "''") & "'", oDs)
        ' A returned row means a different entry of this article already has that weight.
        If oDs.Tables(0).Rows.Count > 0 Then
            MsgBox("El peso indicado ya existe en este artículo." _
                   & vbCrLf & "No se puede guardar este peso.", MsgBoxStyle.Exclamation)
            SetFocus2(txtPeso)
            Exit Sub
        End If
        Aceptar = True
        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Aceptar = False
        Me.Close()
    End Sub

    Private Sub dlgAñadirUniPeso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub dlgAñadirUniPeso_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
        ' Escape goes through the Cancel button so Aceptar is reset to False before the dialog
        ' closes.
        If e.KeyCode = Keys.Escape Then
            btnCancelar.PerformClick()
        End If
    End Sub
End Class
