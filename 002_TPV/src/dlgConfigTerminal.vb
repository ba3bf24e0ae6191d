' Dialog for setting this point-of-sale terminal's code and description, plus its cash drawer
' code. On load it fills the fields from the Terminal table and from the shared CodigoCajon value.
' On accept it validates the fields, replaces the Terminal table contents, and writes the drawer
' code to the current user's registry. Only after that does it update the shared CodigoCajon and
' CodigoTerminal values and close, so those values change only on a successful accept.
Imports CrystalDecisions.CrystalReports.Engine
Public Class dlgConfigTerminal

#Region "Variables"

#End Region

#Region "Eventos"
    Private Sub txtCodigo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.TextChanged
        ModuloComun.FormatoTextBox(sender, 1)
    End Sub
    Private Sub txtCodigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.LostFocus
        If txtCodigo.Text = "" Then Exit Sub
        ' Pads short numbers to two digits, so "7" becomes "07" and passes the two-character check
        ' in btnAceptar_Click.
        txtCodigo.Text = Format(CInt(txtCodigo.Text), "00")
    End Sub

    Private Sub txtDescripcion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescripcion.TextChanged
        ModuloComun.FormatoTextBox(sender, 55)
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If Len(txtCodigo.Text) <> 2 Then
            MsgBox("El campo Codigo debe tener una longitud de dos caracteres", MsgBoxStyle.Exclamation)
            SetFocus2(txtCodigo)
            Exit Sub
        End If
        If txtDescripcion.Text = "" Then
            MsgBox("El campo Descripción no puede estar en blanco", MsgBoxStyle.Exclamation)
            SetFocus2(txtDescripcion)
            Exit Sub
        End If
        If Len(txtCodCajon.Text) <> 2 Then
            MsgBox("El campo Codigo Cajón debe tener una longitud de dos caracteres", MsgBoxStyle.Exclamation)
            SetFocus2(txtCodCajon)
            Exit Sub
        End If


        ' Deletes every row before inserting, so the table ends up holding exactly one terminal
        ' row.
        EjecutaSQL("DELETE FROM Terminal", True)

        ' Doubling single quotes keeps a description such as O'Neil (stored as O''Neil) from
        ' ending the SQL literal early.
        EjecutaSQL("INSERT INTO Terminal (Codigo,Descripcion) VALUES ('" & Replace(txtCodigo.Text, "'", "''") & "','" & Replace(txtDescripcion.Text, "'", "''") & "')", True)

        GuardarRegistro()

        CodigoCajon = txtCodCajon.Text
        CodigoTerminal = txtCodigo.Text

        Me.Close()
    End Sub

    Private Sub dlgConfigTerminal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rs As DataSet
        Dim Linea As DataRow

        CambiarEstilo(Me)

        ConsultaSQL("SELECT * FROM Terminal", rs)
        If rs.Tables(0).Rows.Count > 0 Then
            ' If several rows exist, each pass overwrites the fields, so the last row read is the
            ' one shown.
            For Each Linea In rs.Tables(0).Rows
                txtCodigo.Text = ExtraeCampo(Linea("Codigo"))
                txtDescripcion.Text = ExtraeCampo(Linea("Descripcion"))
            Next
        End If

        ' The drawer code is taken from the shared variable, not read from the registry here.
        txtCodCajon.Text = CodigoCajon
    End Sub

    Private Sub dlgConfigTerminal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub txtCodCajon_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodCajon.TextChanged
        ModuloComun.FormatoTextBox(sender, 1)
    End Sub

    Private Sub LeerRegistro()
        Dim regKey As Microsoft.Win32.RegistryKey

        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon", True)
        If regKey Is Nothing Then
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon")
        End If

        If Not regKey Is Nothing Then
            txtCodCajon.Text = CStr(regKey.GetValue("CodCajon", ""))
        End If
        regKey.Close()
    End Sub

    ''' <summary>
    ''' Writes under CurrentUser, so each Windows user keeps a separate drawer code.
    ''' </summary>
    Private Sub GuardarRegistro()
        Dim regKey As Microsoft.Win32.RegistryKey

        ' Opens the key writable; if it is missing, the key is created so that SetValue has
        ' somewhere to write.
        regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon", True)
        If regKey Is Nothing Then
            regKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\Cajon")
        End If

        If Not regKey Is Nothing Then
            regKey.SetValue("CodCajon", txtCodCajon.Text)
            regKey.Close()
        End If
    End Sub

#End Region

#Region "Métodos"

#End Region


End Class
