''' <summary>
''' Form that adds or edits one time-clock record for a user. The caller sets Usuario, FechaIni,
''' FechaFin, FichadaFinalizada and Modificar, shows the form, and reads the same fields back after
''' an OK result. A user code counts as valid only once its name has been looked up into lblUsuario.
''' For a new record, the form queries Fichajes for an overlapping record of the same user before it
''' accepts. In edit mode it asks the user to confirm instead.
''' </summary>
Public Class dlgAñadirFichaje

    Public Usuario As String
    Public FechaIni As Date
    Public FechaFin As Date
    Public Modificar As Boolean = False
    ''' <summary>
    ''' In edit mode this decides whether Load fills and checks the end picker. After OK it holds
    ''' whether the end picker was checked.
    ''' </summary>
    Public FichadaFinalizada As Boolean

    Private Sub txtUsuario_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        FormatoTextBox(sender, 1)
        ' Only a two-character code is looked up. Any other length blanks the label, and
        ' btnAceptar treats a blank label as no valid user.
        If Len(txtUsuario.Text) = 2 Then
            Dim objds As New DataSet
            ConsultaSQL("SELECT Nombre FROM Usuarios WHERE Codigo='" & txtUsuario.Text.Replace("'", "''") & "'", objds)
            If objds.Tables(0).Rows.Count > 0 Then
                lblUsuario.Text = ExtraeCampo(objds.Tables(0).Rows(0)("Nombre"), "", "dd/MM/yy")
            Else
                lblUsuario.Text = ""
            End If
        Else
            lblUsuario.Text = ""
        End If
    End Sub

    Private Sub dlgListadoTickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The net effect leaves the end picker unchecked. Edit mode checks it only for a finished
        ' record, while a new record starts checked.
        dpFin.Checked = True
        dpFin.Checked = False
        If Modificar Then
            txtUsuario.Text = Usuario
            dpInicio.Value = FechaIni
            If FichadaFinalizada Then
                dpFin.Value = FechaFin
                dpFin.Checked = FichadaFinalizada
            End If
        Else
            dpFin.Checked = True
        End If
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Len(txtUsuario.Text) <> 2 Or lblUsuario.Text = "" Then
            MsgBox("Indique un usuario", MsgBoxStyle.Information)
            txtUsuario.SelectAll()
            txtUsuario.Focus()
            Exit Sub
        End If
        FichadaFinalizada = dpFin.Checked
        ' Formatting to minutes and converting back to Date drops seconds, so 14:05:37 becomes
        ' 14:05:00.
        FechaIni = Format(dpInicio.Value, "dd/MM/yy HH:mm")
        ' FechaFin is read even when the picker is unchecked, but it is only compared when
        ' FichadaFinalizada is set.
        FechaFin = Format(dpFin.Value, "dd/MM/yy HH:mm")
        If FichadaFinalizada AndAlso FechaFin < FechaIni Then
            MsgBox("La hora de fin no puede ser anterior a la hora de inicio", MsgBoxStyle.Information)
            dpFin.Focus()
            Exit Sub
        End If
        Dim objds As New DataSet
        If Not Modificar Then
            If FichadaFinalizada Then
                ' A clash is an existing start inside [ini, fin−1s], an existing end inside
                ' [ini+1s, fin], an existing record spanning the whole range, or an open record
                ' starting at or before ini. The one-second offsets allow touching records: a new
                ' 10:00–12:00 against an existing 12:00–13:00 finds no row.
                ConsultaSQL("SELECT * FROM Fichajes WHERE ((FechaIni BETWEEN '" & Format(FechaIni, "dd/MM/yy HH:mm:ss") & "' AND '" & Format(FechaFin.AddSeconds(-1), "dd/MM/yy HH:mm:ss") & "') OR (FechaFin BETWEEN '" & Format(FechaIni.AddSeconds(1), "dd/MM/yy HH:mm:ss") & "' AND '" & Format(FechaFin, "dd/MM/yy HH:mm:ss") & "') OR (FechaIni <= '" & Format(FechaIni, "dd/MM/yy HH:mm:ss") & "' AND FechaFin >= '" & Format(FechaFin, "dd/MM/yy HH:mm:ss") & "') OR (FechaIni <= '" & Format(FechaIni, "dd/MM/yy HH:mm:ss") & "' AND ISNULL(FechaFin,'01/01/00') = '01/01/00') ) AND Usuario='" & txtUsuario.Text.Replace("'", "''") & "'", objds)
            Else
                ' An open record has no end, so any record starting at or after its start, ending
                ' after its start, or still open clashes with it.
                ConsultaSQL("SELECT * FROM Fichajes WHERE ((FechaIni >= @Ini) OR (FechaFin > @Ini) OR (ISNULL(FechaFin,'01/01/00') = '01/01/00') ) AND Usuario=@Usuario", objds, New SqlClient.SqlParameter("@Ini", FechaIni), New SqlClient.SqlParameter("@Usuario", txtUsuario.Text))
            End If
            ' Any matching row blocks saving.
            If objds.Tables(0).Rows.Count > 0 Then
                MsgBox("La Fichada que quiere introducir interfiere con otra fichada de este usuario", MsgBoxStyle.Information)
                Exit Sub
            End If
        Else
            ' Edit mode runs no overlap query, so the user must confirm the change.
            If MsgBox("Se dispone a modificar una fichada." & vbNewLine & "Compruebe que los cambios efectuados no interfieran con una fichada anterior o posterior a la modificada." & vbNewLine & "¿Desea Continuar?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        ' Usuario is only written back once every check has passed.
        Usuario = txtUsuario.Text
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' On a form shown with ShowDialog, setting DialogResult closes it.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnUsuario_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUsuario.Click
        Dim obj As New dlgBuscador
        obj.TipoBuscador = "USUARIOS"
        obj.Owner = Me
        obj.ShowDialog()
        ' An empty code means the search was left without a choice. Setting the text fires
        ' TextChanged, which looks up the name.
        If obj.Codigo <> "" Then txtUsuario.Text = obj.Codigo
    End Sub

    Private Sub txtUsuario_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUsuario.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' A short code is padded, so "5" becomes "05", which then passes the two-character
            ' lookup.
            txtUsuario.Text = txtUsuario.Text.PadLeft(2, "0"c)
            SendEnter(Me)
        End If
    End Sub

    Private Sub dlgAñadirFichaje_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

End Class
