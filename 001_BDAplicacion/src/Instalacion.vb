' Sets up and tears down two SQL Server databases on the local named instance when the application
' is installed or uninstalled. After install, each database is created in master and then filled
' from a SQL script embedded in the assembly; only the first database also gets seed rows. Before
' uninstall, both databases are dropped. The steps run in a fixed order: first database, then
' second; within each, create, then run the script, then seed. A failure in the install path shows
' a message box and rethrows, so the installer sees the error.
Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Reflection
Imports System.Data.SqlClient

''' <summary>
''' RunInstaller(True) lets the installation tooling find and run this class, and its AfterInstall
''' and BeforeUninstall handlers drive all of the database work.
''' </summary>
<RunInstaller(True)> Public Class Installer
    Inherits System.Configuration.Install.Installer

#Region " Código generado por el Diseñador de componentes "

    Public Sub New()
        MyBase.New()

        ' Llamada necesaria para el Diseñador de componentes.
        InitializeComponent()

        ' Inicializaciones después de la llamada a InitializeComponent()

    End Sub

    'Installer reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de componentes
    Private components As System.ComponentModel.IContainer

    'Nota: el Diseñador de componentes requiere el siguiente procedimiento
    'Puede modificarlo utilizando el Diseñador de componentes. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        'Inicializaciones necesarias para el Diseñador
    End Sub

#End Region

    ''' <summary>
    ''' Named instance on the local machine, used as "(local)\QUAVORIA" in every connection string.
    ''' </summary>
    Private Const NomInstancia As String = "QUAVORIA"

    ''' <summary>
    ''' GetSql prefixes this with the assembly name, so the embedded resource must be named
    ''' "&lt;assembly name&gt;.BDAplicacion.sql".
    ''' </summary>
    Private Const RutaComandosSQL As String = "BDAplicacion.sql"
    ''' <summary>
    ''' This database receives the seed rows from DatosIniBD, whose connection string uses it as the
    ''' initial catalog.
    ''' </summary>
    Private Const NomBD As String = "TPVStandar"

    Private Const RutaComandosSQL2 As String = "BDAplicacion2.sql"
    ''' <summary>
    ''' This database is created from its own script but is never seeded.
    ''' </summary>
    Private Const NomBD2 As String = "TPVStandar2"


    ''' <summary>
    ''' The first database is fully created, scripted and seeded before the second is started. An
    ''' exception from the first stops the handler, so the second database is then not created.
    ''' </summary>
    Private Sub Installer_AfterInstall(ByVal sender As System.Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles Me.AfterInstall
        'Hacer trabajo de instalación para la base de datos
        DoDBwork(WorkMode.dbInstall)
        DoDBwork2(WorkMode.dbInstall)

    End Sub

    ''' <summary>
    ''' Failed DROP statements are swallowed inside ExecuteSql, so the second drop is still
    ''' attempted. A failure to connect to the server propagates instead.
    ''' </summary>
    Private Sub Installer_BeforeUninstall(ByVal sender As Object, ByVal e As System.Configuration.Install.InstallEventArgs) Handles Me.BeforeUninstall
        'Hacer trabajo de desinstalación para la base de datos
        DoDBwork(WorkMode.dbUninstall)
        DoDBwork2(WorkMode.dbUninstall)

    End Sub

    ''' <summary>
    ''' The install branch needs the tables created by the script before DatosIniBD can delete from
    ''' and insert into them. That is why seeding comes after AddDBTable.
    ''' </summary>
    Private Sub DoDBwork(ByVal Mode As WorkMode)
        'Una simple función para hacer ambas cosas, instalar o desinstalar la BD
        Select Case Mode
            Case WorkMode.dbInstall
                AddDBTable(NomBD, RutaComandosSQL)
                DatosIniBD(NomBD)
            Case WorkMode.dbUninstall
                Dim strConn As String
                ' There is no initial catalog here. ExecuteSql switches to master, and a database
                ' cannot be dropped while the connection is using it.
                strConn = "workstation id=(local)\" & NomInstancia & ";packet size=4096;data source=(local)\" & NomInstancia & ";user id=sa;pwd=YOUR_PASSWORD;"
                Dim sqlConnection1 As New SqlClient.SqlConnection(strConn)
                ExecuteSql("master", "Drop DATABASE " & NomBD, sqlConnection1)
        End Select
    End Sub

    Private Sub DoDBwork2(ByVal Mode As WorkMode)
        'Una simple función para hacer ambas cosas, instalar o desinstalar la BD
        Select Case Mode
            Case WorkMode.dbInstall
                ' This is the same as the install path in DoDBwork, but without a call to
                ' DatosIniBD.
                AddDBTable(NomBD2, RutaComandosSQL2)
            Case WorkMode.dbUninstall
                Dim strConn As String
                strConn = "workstation id=(local)\" & NomInstancia & ";packet size=4096;data source=(local)\" & NomInstancia & ";user id=sa;pwd=YOUR_PASSWORD;"
                Dim sqlConnection1 As New SqlClient.SqlConnection(strConn)
                ExecuteSql("master", "Drop DATABASE " & NomBD2, sqlConnection1)
        End Select
    End Sub

    ''' <summary>
    ''' One closed connection is passed to both ExecuteSqlChecked calls. This works because each
    ''' call opens the connection and closes it again in its Finally block.
    ''' </summary>
    Protected Sub AddDBTable(ByVal strDBName As String, ByVal ScriptSQL As String)
        'Crear la base de datos
        Try
            Dim strConn As String
            strConn = "workstation id=(local)\" & NomInstancia & ";packet size=4096;data source=(local)\" & NomInstancia & ";user id=sa;pwd=YOUR_PASSWORD;"
            Dim sqlConnection1 As New SqlClient.SqlConnection(strConn)

            ' Any ']' in the name is doubled so it stays inside the brackets. For example, "a]b"
            ' becomes "[a]]b]".
            ExecuteSqlChecked("master", "CREATE DATABASE [" & Replace(strDBName, "]", "]]") & "]", sqlConnection1)
            Dim strSQLCrearBD As String = GetSql(ScriptSQL)
            ' The whole script is sent as a single command after ChangeDatabase to the new
            ' database. This relies on GetSql having removed GO separators, because GO is not a
            ' T-SQL statement.
            ExecuteSqlChecked(strDBName, strSQLCrearBD, sqlConnection1)

        Catch ex As Exception
            'normalmente el fallo suele ser una conexión insegura, falta configurar
            MsgBox("Error creando la base de datos " & strDBName & ": " & ex.Message)
            ' The user sees the message, and the rethrow still lets the installer treat the step
            ' as failed.
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Each table is emptied and then filled, so running this again produces the same rows rather
    ''' than duplicates. The statements are not wrapped in a transaction. If one fails, the tables
    ''' before it are already seeded and the ones after it are untouched.
    ''' </summary>
    Private Sub DatosIniBD(ByVal strDBName As String)
        'Cargar los datos iniciales de la base de datos
        Try
            Dim strConn As String
            Dim sqlCommand1 As SqlCommand
            ' Because the initial catalog is set here, no ChangeDatabase call is needed, unlike in
            ' the ExecuteSql helpers.
            strConn = "workstation id=(local)\" & NomInstancia & ";packet size=4096;data source=(local)\" & NomInstancia & ";user id=sa;pwd=YOUR_PASSWORD;initial catalog=" & strDBName & ";"
            Dim sqlConnection1 As New SqlClient.SqlConnection(strConn)

            Try
                sqlConnection1.Open()

                sqlCommand1 = New SqlCommand("DELETE FROM Almacen", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO Almacen (Codigo,Nombre) VALUES ('01','ALMACEN PRINCIPAL')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM Almacenes", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO Almacenes (Codigo,Nombre) VALUES ('01','ALMACEN PRINCIPAL')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM ConfigSeries", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO ConfigSeries (SerieTPV,SerieAlbaranes) VALUES ('A','A')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM Ejercicio", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                ' The value is the four-digit year from the installing machine's clock, passed as
                ' a parameter rather than concatenated into the SQL.
                sqlCommand1 = New SqlCommand("INSERT INTO Ejercicio (Año) VALUES (@Anio)", sqlConnection1)
                sqlCommand1.Parameters.AddWithValue("@Anio", Format(Now, "yyyy"))
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM SeriesAlbaranes", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO SeriesAlbaranes (Serie,IsVis) VALUES ('A','1')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM SeriesFacturacion", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO SeriesFacturacion (Serie,IsVis) VALUES ('A','1')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM SeriesAlbEntrada", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO SeriesAlbEntrada (Serie,IsVis) VALUES ('A','1')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM SeriesFacProveedor", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO SeriesFacProveedor (Serie,IsVis) VALUES ('A','1')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM Terminal", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO Terminal (Codigo,Descripcion) VALUES ('01','TERMINAL PRINCIPAL')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM TiposIVA", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                ' Three rows are inserted, and Defecto is 1 only on code '1', so exactly one row
                ' is the default. TiposIVACompras below gets the same three rows.
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVA (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('1','16% IVA',16,1,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVA (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('2','7% IVA',7,0,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVA (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('3','4% IVA',4,0,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM TiposIVACompras", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVACompras (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('1','16% IVA',16,1,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVACompras (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('2','7% IVA',7,0,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposIVACompras (Codigo,Descripcion,Valor,Defecto,Recargo,Subcuenta) VALUES ('3','4% IVA',4,0,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM TiposRetensionIngresos", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                ' Of these two rows, only code '1' has Defecto set to 1.
                sqlCommand1 = New SqlCommand("INSERT INTO TiposRetensionIngresos (Codigo,Descripcion,Valor,Defecto,Subcuenta) VALUES ('1','SIN RETENCION',0,1,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                sqlCommand1 = New SqlCommand("INSERT INTO TiposRetensionIngresos (Codigo,Descripcion,Valor,Defecto,Subcuenta) VALUES ('2','1% RETENCION',1,0,'')", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

                sqlCommand1 = New SqlCommand("DELETE FROM Usuarios", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()
                ' Only Codigo, Nombre and Defecto carry values; every other text column gets an
                ' empty string.
                sqlCommand1 = New SqlCommand("INSERT INTO Usuarios (Codigo,Nombre,DNI,Domicilio,Poblacion,Provincia,CodPostal,Telefono,Observaciones,Departamento,Defecto) VALUES ('01','USUARIO 1','','','','','','','','',1)", sqlConnection1)
                sqlCommand1.ExecuteNonQuery()

            Finally
                ' This runs whether or not a statement failed, so the outer Catch always sees a
                ' closed connection.
                sqlConnection1.Close()
            End Try

        Catch ex As Exception
            'normalmente el fallo suele ser una conexión insegura, falta configurar
            MsgBox("Error creando datos iniciales de la base de datos " & strDBName & ": " & ex.Message)
            Throw ex
        End Try

    End Sub

    Private Sub ExecuteSql(ByVal DatabaseName As String, ByVal Sql As String, ByVal sqlConnection1 As SqlClient.SqlConnection)
        Dim sqlCommand1 As New SqlClient.SqlCommand(Sql, sqlConnection1)
        ' The connection must be closed on entry, because opening one that is already open throws.
        ' The Finally below closes it again, which is what lets a caller pass the same
        ' connection to two calls in a row.
        sqlCommand1.Connection.Open()
        ' If the switch fails, the connection is closed before the exception is rethrown, so a
        ' failed call never leaves it open.
        Try
            sqlCommand1.Connection.ChangeDatabase(DatabaseName)
        Catch
            sqlCommand1.Connection.Close()
            Throw
        End Try
        Try
            ' Errors from the statement itself are ignored, so a failed DROP is
            ' not reported to the caller. Only failures to open the connection or switch database
            ' reach the caller.
            sqlCommand1.ExecuteNonQuery()
        Catch ex As Exception
            'ignorar
        Finally
            sqlCommand1.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ExecuteSql, errors from ExecuteNonQuery reach the caller, which is what the install
    ''' path needs in order to abort. The connection must be closed on entry, and the single Finally
    ''' closes it after either a successful or a failed switch or execute.
    ''' </summary>
    Private Sub ExecuteSqlChecked(ByVal DatabaseName As String, ByVal Sql As String, ByVal sqlConnection1 As SqlClient.SqlConnection)
        Dim sqlCommand1 As New SqlClient.SqlCommand(Sql, sqlConnection1)
        sqlCommand1.Connection.Open()
        Try
            sqlCommand1.Connection.ChangeDatabase(DatabaseName)
            sqlCommand1.ExecuteNonQuery()
        Finally
            sqlCommand1.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The resource name is the assembly's simple name, a dot, and Name. For an assembly named X
    ''' and Name "BDAplicacion2.sql", this is "X.BDAplicacion2.sql". If no such resource exists,
    ''' GetManifestResourceStream returns Nothing, and constructing the StreamReader then throws,
    ''' which reaches the Catch.
    ''' </summary>
    Private Function GetSql(ByVal Name As String) As String
        'Coger la SQL generada para poder crear la base de datos del recurso
        Try
            Dim ThisAssembly As Assembly = Assembly.GetExecutingAssembly
            Dim stream As IO.Stream = ThisAssembly.GetManifestResourceStream(ThisAssembly.GetName().Name & "." & Name)
            Dim S As String
            Using sr As New IO.StreamReader(stream)
                S = sr.ReadToEnd
            End Using
            ' Only an uppercase "GO" followed directly by CRLF is replaced. A trailing GO with no
            ' line break, or a lowercase go, stays in the text.
            S = Replace(S, "GO" & vbCrLf, vbCrLf)
            Return S
        Catch ex As Exception
            MsgBox("Error Obteniendo Tablas a Generar del Archivo: " & Name & ": " & ex.Message)
            Throw ex
        End Try

    End Function


End Class

''' <summary>
''' DoDBwork and DoDBwork2 branch on this value, and any value other than these two makes them do
''' nothing.
''' </summary>
Enum WorkMode
    dbInstall
    dbUninstall
End Enum
