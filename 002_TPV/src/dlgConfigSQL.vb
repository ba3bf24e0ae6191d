' Lets the user set the SQL Server connection (server, database, user, password) for the program.
' The fields are loaded from a per-user registry key when the form opens and saved back when
' Accept is pressed. Accept then builds a connection string from the fields and publishes it and
' the database names in the shared variables. It also tests the connection, and the form closes
' only if the test succeeds. The Copy button tests a connection to the Master catalog before
' opening dlgCopiasSeguridad, the two browse buttons fill fields from list dialogs, and Cancel
' ends the whole program.
Option Strict Off
Option Explicit On 

Imports System.Data.SqlClient
Imports Microsoft.Win32
Public Class dlgConfigSQL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the four text boxes passes itself to FormatoTextBox with the same value 55 on every
    ''' change, including the changes LeerRegistro makes while the form loads.
    ''' </summary>
    Private Sub txtServidor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtServidor.TextChanged
        FormatoTextBox(sender, 55)
 
    End Sub

    Private Sub txtBaseDatos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBaseDatos.TextChanged
        FormatoTextBox(sender, 55)
  
    End Sub

    Private Sub txtUsuario_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsuario.TextChanged
        FormatoTextBox(sender, 55)

    End Sub

    Private Sub txtContraseña_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtContraseña.TextChanged
        FormatoTextBox(sender, 55)

    End Sub
    ''' <summary>
    ''' CambiarEstilo runs before LeerRegistro fills the boxes, so the TextChanged handlers fire
    ''' during load.
    ''' </summary>
    Private Sub dlgConfigSQL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        CambiarEstilo(Me)
        LeerRegistro()
    End Sub

    Private Sub dlgConfigSQL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendEnter(Me)
        End If
    End Sub

    Private Sub LeerRegistro()
        Dim Registro As RegistryKey
        Dim Clave As String

        ' GuardarRegistro uses the same path, and both must match or saved values would not be
        ' read back.
        Clave = "SOFTWARE\\Microsoft\\DiscoTPV\\SQL"
       
        ' The key is opened writable and created if absent, so on a first run GetValue returns the
        ' default given for each value, and nothing is stored until GuardarRegistro runs.
        Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Clave, True)
        If Registro Is Nothing Then
            Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Clave)
        End If

        If Not Registro Is Nothing Then
            txtServidor.Text = Registro.GetValue("Servidor", "(Local)\Quavoria")
            txtBaseDatos.Text = Registro.GetValue("base", "TPVStandar")
            txtUsuario.Text = Registro.GetValue("Usuario", "sa")
            txtContraseña.Text = Registro.GetValue("Contraseña", "1234")
           
        End If
        Registro.Close()
    End Sub

    Private Sub GuardarRegistro()
        Dim Registro As RegistryKey
        Dim Clave As String

        Clave = "SOFTWARE\\Microsoft\\DiscoTPV\\SQL"

        ' All four fields are written as strings, overwriting earlier values.
        Registro = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Clave, True)
        If Registro Is Nothing Then
            Registro = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Clave)
        End If

        If Not Registro Is Nothing Then
            Registro.SetValue("Servidor", txtServidor.Text)
            Registro.SetValue("base", txtBaseDatos.Text)
            Registro.SetValue("Usuario", txtUsuario.Text)
            Registro.SetValue("Contraseña", txtContraseña.Text)
            Registro.Close()
        End If
    End Sub


    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        ' Saving comes before the connection test, so settings that then fail the test stay in the
        ' registry.
        GuardarRegistro()
        Dim ConecSQLServer As String = "workstation id=" & txtServidor.Text & ";packet size=4096;data source=" & txtServidor.Text & ";user id=" & txtUsuario.Text & ";pwd=" & txtContraseña.Text & ";initial catalog=" & txtBaseDatos.Text & ";"
        ' Set before the test, so these names change even when the connection fails. For example,
        ' "TPVStandar" gives "TPVStandar2". CadenaConexion follows, as the caller may already hold
        ' the failed one.
        DataBaseTPV = txtBaseDatos.Text
        DataBaseTPV2 = txtBaseDatos.Text + "2"
        CadenaConexion = ConecSQLServer

        Dim Errores As Boolean = False
        Dim msgerr As String = ""
        
        ' The connection is opened and closed only as a check, and Conexion is left holding the
        ' closed object. Any exception is turned into a message instead of being thrown.
        Try
            Conexion = New SqlConnection(ConecSQLServer)
            Conexion.Open()
            Conexion.Close()
        Catch ex As Exception
            Errores = True
            msgerr = ex.Message
        End Try

        ' On failure the form stays open with focus on the server box for correction, so Me.Close
        ' is reached only after a successful test.
        If Errores = True Then
            MsgBox("No se ha podido acceder a la base de datos sucedió el siguiente error:" & vbCrLf & msgerr & vbCrLf & "Revise que los datos introducidos sean correctos", MsgBoxStyle.Critical)
            SetFocus2(txtServidor)
            Exit Sub
        End If


        Me.Close()
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        End
    End Sub

    Private Sub btnCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopia.Click
        ' The Master catalog is used instead of the typed database, so the test can pass even if
        ' that database is missing. Only the two database names are updated here, not
        ' CadenaConexion.
        Dim ConecSQLServer As String = "workstation id=" & txtServidor.Text & ";packet size=4096;data source=" & txtServidor.Text & ";user id=" & txtUsuario.Text & ";pwd=" & txtContraseña.Text & ";initial catalog=Master;"

        DataBaseTPV = txtBaseDatos.Text
        DataBaseTPV2 = txtBaseDatos.Text + "2"

        Dim Errores As Boolean = False
        Dim msgerr As String = ""

        ' The backup dialog is shown inside the Try, so an exception raised while it is open is
        ' also reported with the connection error message.
        Try
            Conexion = New SqlConnection(ConecSQLServer)
            Conexion.Open()
            Conexion.Close()
            Dim FormCopia As New dlgCopiasSeguridad
            FormCopia.Owner = Me
            FormCopia.ShowDialog()
        Catch ex As Exception
            Errores = True
            msgerr = ex.Message
            MsgBox("No se ha podido establecer una conexión con el servidor de base de datos, compruebe que los datos introducidos sean corectos" & vbCrLf & "Error: " & msgerr, MsgBoxStyle.Critical)
        End Try
     
    End Sub

    Private Sub btnBuscarServidor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarServidor.Click
        Dim dlgLista As New dlgListaSQLServ
        dlgLista.Owner = Me

        ' Only an OK result copies the selection, and Option Strict Off lets the SelectedItem
        ' object be assigned to Text implicitly.
        If dlgLista.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtServidor.Text = dlgLista.lstServidores.SelectedItem
        End If
    End Sub

    Private Sub btnBuscarBD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscarBD.Click
        ' A server name is required, but the user and password are passed exactly as typed, even
        ' when empty.
        If txtServidor.Text <> "" Then
            Dim dlgListaBD As New dlgListaBaseDatos
            dlgListaBD.Owner = Me
            dlgListaBD.Servidor = txtServidor.Text
            dlgListaBD.Usuario = txtUsuario.Text
            dlgListaBD.Contraseña = txtContraseña.Text
            If dlgListaBD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                txtBaseDatos.Text = dlgListaBD.lstBases.SelectedItem
            End If
        Else
            MsgBox("Introduzca un nombre de servidor para consultar las bases de datos", MsgBoxStyle.Information)
        End If
    End Sub


End Class
