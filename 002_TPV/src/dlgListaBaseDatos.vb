' Lets the user pick one user database on a SQL Server through SQL-DMO, using the server and login
' the caller sets in Servidor, Usuario and Contraseña before the dialog loads. Load connects,
' fills lstBases with every non-system database and disconnects. OK is returned only while an item
' is selected.
Imports System.Windows.Forms

Public Class dlgListaBaseDatos

    Public Servidor As String

    ''' <summary>
    ''' Login for Servidor, set by the caller with it: the user and password typed beside the server.
    ''' </summary>
    Public Usuario, Contraseña As String

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        If lstBases.SelectedItem Is Nothing Then
            MsgBox("Seleccione una base de datos para poder aceptar", MsgBoxStyle.Information)
            Exit Sub
        Else
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lstListaBaseDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iCont As Integer

        Comun.CambiarEstilo(Me)

        Dim s As New SQLDMO.SQLServerClass
        ' A Nothing server also equals "" in this comparison, so the form closes before any
        ' connection is tried.
        If Servidor = "" Then Me.Close() : Exit Sub

        Try
            s.Connect(Servidor, Usuario, Contraseña)
        Catch ex As Exception
            ' After a failed connect the list stays empty and the form stays open, so Aceptar can
            ' never succeed and only Cancel leads out.
            MsgBox(ex.Message, MsgBoxStyle.Information, "No se ha podido conectar con el servidor" & Servidor)
            Exit Sub
        End Try

        ' Databases are read by position from 1 through Count.
        For iCont = 1 To s.Databases.Count
            Dim db As SQLDMO.Database
            db = s.Databases.Item(iCont)
            If Not db.SystemObject Then lstBases.Items.Add(db.Name)
            db = Nothing
        Next
        s.DisConnect()

    End Sub
End Class
