' Runs one of two database jobs behind a progress splash and reports the outcome through
' DialogResult before closing itself. With Operacion 1 it rebuilds two SQL Server databases and
' runs their install scripts; with 2 it runs update scripts, then backfills VAT on ticket lines,
' numbers cash movements, seeds withholding types and fills invoice-line tax. Each script is a
' file next to the executable, split into commands by GetTableGenerationSQL and run one by one
' while the bar advances. Work shares Comun.Conexion with ConsultaSQL and EjecutaSQL; loops open
' it explicitly and pass False to EjecutaSQL, while standalone calls pass True.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text.RegularExpressions
Public Class dlgSplash
    ''' <summary>
    ''' Must be set before the form is shown: 1 installs, 2 updates. Any other value only sets
    ''' Activado, so the dialog stays open with no DialogResult.
    ''' </summary>
    Public Operacion As Integer
    ''' <summary>
    ''' Set on the first activation and never reset, so an instance performs its operation once;
    ''' showing the job again needs a new instance.
    ''' </summary>
    Private Activado As Boolean = False


    ''' <summary>
    ''' Reads the whole script and returns its commands, split on every semicolon after GO lines
    ''' become semicolons. A semicolon inside a string literal or a procedure body also splits, so
    ''' scripts must not contain one there. Pieces keep their surrounding line breaks, and two
    ''' adjacent separators give an empty piece, which the callers skip.
    ''' </summary>
    Private Function GetTableGenerationSQL(ByVal Ruta As String) As String()
        Dim Script As String
        Dim strScript As String
        Dim matScript() As String

        strScript = LoadManifestResource(Ruta)

        Script = strScript

        ' GO only separates batches in the client tools and is not valid T-SQL, so a line holding
        ' only GO becomes another split mark and each piece runs as its own command. The match is
        ' case-sensitive, so lowercase go is left alone.
        Script = Regex.Replace(Script, "^\s*GO\s*$", ";", RegexOptions.Multiline)

        ' Under VB's implicit conversion the one-character string acts as the Char separator, e.g.
        ' "A;B;" gives "A", "B" and "".
        matScript = Script.Split(";")

        Return matScript
    End Function

    ''' <summary>
    ''' Reads a plain text file from the given path rather than an embedded resource, returning the
    ''' String typed as Object. FileMode.Open throws if the file is absent, so callers check
    ''' File.Exists first.
    ''' </summary>
    Private Function LoadManifestResource(ByVal name As String) As Object
        Dim SourceFile As FileStream
        Dim sourceData As String
        Dim reader As StreamReader

        SourceFile = New FileStream(name, FileMode.Open)
        reader = New StreamReader(SourceFile)
        sourceData = reader.ReadToEnd()
        ' Closing the reader also closes the underlying FileStream.
        reader.Close()
        Return sourceData
    End Function

    ''' <summary>
    ''' Handles both Activated and Shown, so the work starts once the form is on screen and its
    ''' label and bar can be painted.
    ''' </summary>
    Private Sub dlgSplash_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        Dim AuxTable As DataSet
        Dim NTicket As String
        Dim indice As String
        Dim TotalLinea As Double
        Dim TotalDto As Double
        Dim ComandoSQL As SqlCommand
        Dim CodArticulo As String
        Dim CodPrecio As String
        Dim CodEnvase As String
        Dim TipoIva As Double
        Dim TipoIvaDefecto As Double
        Dim rowDatos As DataRow

        Dim StrSqlInit As String
        Dim instalacion As Boolean
        Dim Error2 As System.Exception

        Dim Ano As String

        Dim TicketActual As Integer
        Dim TerminalActual As String
        Dim CajaActual As String
        Dim AnoActual As String

        Dim BaseImp As Double
        Dim Recargo As Double
        Dim Total As Double

        ' Activated fires again each time the form regains focus, for example after a MsgBox
        ' closes, and Shown (raised where no window manager activates the form) as well; the flag
        ' makes the work run only once.
        If Activado Then Exit Sub

        Activado = True

        Dim valor As Boolean
        valor = True

        ' Case 1 needs no open connection beforehand. Case 2 uses Comun.Conexion and
        ' Comun.CadenaConexion, which must already point at the main database.
        Select Case Operacion
            Case 1

                Dim StrDataBasePath As String
                Dim NVersionSql As String
                Dim Key As RegistryKey
                Dim Servidor As String
                Dim BaseDatos As String
                Dim Usuario As String
                Dim Contraseña As String

                Dim SQLPath As String
                Dim Path() As String

                Dim ConexionTemp As String
                Dim ConexionTPV As String
                Dim ConexionTPV2 As String

                StrDataBasePath = ""
                NVersionSql = ""
                SQLPath = ""
                Try
                    ' Opens the per-user settings key for writing and creates it when absent.
                    ' Missing values fall back to a blank server, Comun.DataBaseTPV as the
                    ' database and sa as the user.
                    Key = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL", True)
                    If Key Is Nothing Then
                        Key = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\SQL")
                    End If
                    If Not Key Is Nothing Then
                        Servidor = Key.GetValue("Servidor", "")
                        BaseDatos = Key.GetValue("base", Comun.DataBaseTPV)
                        Usuario = Key.GetValue("Usuario", "sa")
                        Contraseña = Key.GetValue("Contraseña", "<sa-password>")
                    End If
                    Key.Close()

                    ' The three strings differ only in initial catalog: master for dropping and
                    ' creating, then each new database for its own script.
                    ConexionTemp = "workstation id=" & Servidor & ";packet size=4096;data source=" & Servidor & ";user id=" & Usuario & ";pwd=" & Contraseña & ";initial catalog=Master;"
                    ConexionTPV = "workstation id=" & Servidor & ";packet size=4096;data source=" & Servidor & ";user id=" & Usuario & ";pwd=" & Contraseña & ";initial catalog=" & Comun.DataBaseTPV & ";"
                    ConexionTPV2 = "workstation id=" & Servidor & ";packet size=4096;data source=" & Servidor & ";user id=" & Usuario & ";pwd=" & Contraseña & ";initial catalog=" & Comun.DataBaseTPV2 & ";"

                    ' Splitting the server name on backslash tells a default instance from a named
                    ' one. "PC01" gives one piece and reads the MSSQLServer\Setup key;
                    ' "PC01\SQLEXPRESS" gives two, so Path(1) "SQLEXPRESS" selects that instance's
                    ' Setup key. SQLPath is the instance folder whose Data subfolder receives the
                    ' files.
                    Path = Servidor.Split("\")
                    If Path.GetLength(0) = 1 Then
                        Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\MSSQLServer\Setup", False)
                        SQLPath = Key.GetValue("SQLPath", "")
                        Key.Close()
                    ElseIf Path.GetLength(0) > 1 Then
                        NVersionSql = Path(1)
                        Key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server\" & NVersionSql & "\Setup", False)
                        SQLPath = Key.GetValue("SQLPath", "")
                        Key.Close()
                    End If
                Catch Error8 As System.Exception
                    valor = False
                End Try

                ' Installation needs both a located instance folder and error-free registry reads.
                If SQLPath <> "" And valor Then
                    StrDataBasePath = SQLPath & "\Data\"
                    Try
                        Comun.Conexion = New SqlClient.SqlConnection(ConexionTemp)
                        Comun.Conexion.Open()
                        ' Any existing database with the same name is dropped first, so its data
                        ' is lost. The new files go to SQLPath\Data\ with 3 MB initial size and
                        ' 10% growth. Both databases are created before either script runs.
                        ComandoSQL = New SqlCommand("IF EXISTS (SELECT name FROM master.dbo.sysdatabases WHERE name = N'" & Comun.DataBaseTPV & "') DROP DATABASE [" & Comun.DataBaseTPV & "]; CREATE DATABASE [" & Comun.DataBaseTPV & "] ON (NAME = N'" & Comun.DataBaseTPV & ".MDF', FILENAME = N'" & StrDataBasePath & Comun.DataBaseTPV & ".MDF' , SIZE = 3, FILEGROWTH = 10%) LOG ON (NAME = N'" & Comun.DataBaseTPV & "', FILENAME = N'" & StrDataBasePath & Comun.DataBaseTPV & ".LDF' , SIZE = 3, FILEGROWTH = 10%) ;", Comun.Conexion)
                        ComandoSQL.ExecuteNonQuery()
                        ComandoSQL = New SqlCommand("IF EXISTS (SELECT name FROM master.dbo.sysdatabases WHERE name = N'" & Comun.DataBaseTPV2 & "') DROP DATABASE [" & Comun.DataBaseTPV2 & "]; CREATE DATABASE [" & Comun.DataBaseTPV2 & "] ON (NAME = N'" & Comun.DataBaseTPV2 & ".MDF', FILENAME = N'" & StrDataBasePath & Comun.DataBaseTPV2 & ".MDF' , SIZE = 3, FILEGROWTH = 10%) LOG ON (NAME = N'" & Comun.DataBaseTPV2 & "', FILENAME = N'" & StrDataBasePath & Comun.DataBaseTPV2 & ".LDF' , SIZE = 3, FILEGROWTH = 10%) ;", Comun.Conexion)
                        ComandoSQL.ExecuteNonQuery()
                    Catch Error2
                        MsgBox("No se ha podido instalar la base de datos." & vbCrLf & "Error generando la base de datos" & vbCrLf & "Error: " & Error2.Message, MsgBoxStyle.Critical)
                        valor = False
                    Finally
                        ' Runs even on failure; closing an already closed SqlConnection is
                        ' harmless.
                        Comun.Conexion.Close()
                    End Try
                    If valor Then
                        ' All work runs on the UI thread, so DoEvents is what lets the label and
                        ' bar repaint between steps.
                        Application.DoEvents()
                        ' A missing script file skips this step silently: valor stays True and the
                        ' empty database is still reported as OK.
                        If System.IO.File.Exists(Application.StartupPath & "\InstalarBD.sql") Then
                            lblProgreso.Text = "Instalando base de datos " & Comun.DataBaseTPV
                            instalacion = False
                            StrSqlInit = ""
                            Dim MatrizSQL() As String = GetTableGenerationSQL(Application.StartupPath & "\InstalarBD.sql")
                            Try
                                Comun.Conexion = New SqlClient.SqlConnection(ConexionTPV)
                                Comun.Conexion.Open()
                                ' The maximum is pieces minus one; with 5 pieces it is 4. The bar
                                ' moves only for non-empty pieces and stops at the maximum, so 5
                                ' non-empty commands end at 4 rather than overflowing.
                                Barra.Maximum = MatrizSQL.GetLength(0) - 1
                                Barra.Minimum = 0
                                Barra.Value = 0
                                Application.DoEvents()
                                ' Commands run separately with no transaction, so the first
                                ' failure stops the rest while earlier ones stay applied.
                                For Each mStrSQL As String In MatrizSQL
                                    If mStrSQL <> "" Then
                                        ComandoSQL = New SqlCommand(mStrSQL, Comun.Conexion)
                                        ComandoSQL.ExecuteNonQuery()
                                        If Barra.Value < Barra.Maximum Then
                                            Barra.Value = Barra.Value + 1
                                        End If
                                    End If
                                    Application.DoEvents()
                                Next
                                Comun.Conexion.Close()
                            Catch Error2
                                MsgBox("No se ha podido instalar la base de datos." & vbCrLf & "Error generando la base de datos" & vbCrLf & "Error: " & Error2.Message, MsgBoxStyle.Critical)
                                valor = False
                            Finally
                                Comun.Conexion.Close()
                            End Try
                        End If
                    End If

                    ' Same sequence for the second database with InstalarBD2.sql and its own
                    ' connection string; it runs only if everything before succeeded.
                    If valor Then
                        Application.DoEvents()
                        If System.IO.File.Exists(Application.StartupPath & "\InstalarBD2.sql") Then
                            lblProgreso.Text = "Instalando base de datos " & Comun.DataBaseTPV2
                            instalacion = False
                            StrSqlInit = ""
                            Dim MatrizSQL() As String = GetTableGenerationSQL(Application.StartupPath & "\InstalarBD2.sql")
                            Try
                                Comun.Conexion = New SqlClient.SqlConnection(ConexionTPV2)
                                Comun.Conexion.Open()
                                Barra.Maximum = MatrizSQL.GetLength(0) - 1
                                Barra.Minimum = 0
                                Barra.Value = 0
                                Application.DoEvents()
                                For Each mStrSQL As String In MatrizSQL
                                    If mStrSQL <> "" Then
                                        ComandoSQL = New SqlCommand(mStrSQL, Comun.Conexion)
                                        ComandoSQL.ExecuteNonQuery()
                                        If Barra.Value < Barra.Maximum Then
                                            Barra.Value = Barra.Value + 1
                                        End If
                                    End If
                                    Application.DoEvents()
                                Next
                                Comun.Conexion.Close()
                            Catch Error2
                                MsgBox("No se ha podido instalar la base de datos." & vbCrLf & "Error generando la base de datos" & vbCrLf & "Error: " & Error2.Message, MsgBoxStyle.Critical)
                                valor = False
                            Finally
                                Comun.Conexion.Close()
                            End Try
                        End If
                    End If
                Else
                    ' Reached when no instance folder was found or the registry reads failed.
                    MsgBox("No se ha podido instalar la base de datos." & vbCrLf & "No se encuentra el servidor de base de datos", MsgBoxStyle.Critical)
                    valor = False
                End If
                If valor Then
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If
                Me.Close()
            Case 2

                Application.DoEvents()
                ' Only SqlException is caught in these two blocks; any other exception leaves the
                ' handler before DialogResult is set.
                If System.IO.File.Exists(Application.StartupPath & "\ActualizarBD.sql") Then
                    lblProgreso.Text = "Actualizando base de datos " & Comun.DataBaseTPV
                    instalacion = False
                    StrSqlInit = ""
                    Dim MatrizSQL() As String = GetTableGenerationSQL(Application.StartupPath & "\ActualizarBD.sql")
                    Try
                        Comun.Conexion.Open()
                        Barra.Maximum = MatrizSQL.GetLength(0) - 1
                        Barra.Minimum = 0
                        Barra.Value = 0
                        Application.DoEvents()
                        For Each mStrSQL As String In MatrizSQL
                            If mStrSQL <> "" Then
                                ComandoSQL = New SqlCommand(mStrSQL, Comun.Conexion)
                                ComandoSQL.ExecuteNonQuery()
                                If Barra.Value < Barra.Maximum Then
                                    Barra.Value = Barra.Value + 1
                                End If
                            End If
                            Application.DoEvents()
                        Next
                    Catch Ex As SqlException
                        MsgBox("Hubo un error actualizando la base de datos, sucedió el siguiente error:" & vbCrLf & Ex.Message & vbCrLf & "Revise que el fichero de actualización y la base de datos sean correctos", MsgBoxStyle.Critical)
                        valor = False
                    Finally
                        Comun.Conexion.Close()
                    End Try
                End If
                If System.IO.File.Exists(Application.StartupPath & "\ActualizarBD2.sql") Then
                    lblProgreso.Text = "Actualizando base de datos " & Comun.DataBaseTPV2
                    ' The second database's connection is derived by replacing every
                    ' case-sensitive occurrence of the main database name in the shared string.
                    ' For example, "initial catalog=A" becomes "initial catalog=B". Any other
                    ' place the name appears, such as the server or user, is replaced too.
                    Dim ConexionTPV2 As New SqlClient.SqlConnection(Replace(Comun.CadenaConexion, Comun.DataBaseTPV, Comun.DataBaseTPV2))
                    instalacion = False
                    StrSqlInit = ""
                    Dim MatrizSQL() As String = GetTableGenerationSQL(Application.StartupPath & "\ActualizarBD2.sql")
                    Try
                        ConexionTPV2.Open()
                        Barra.Maximum = MatrizSQL.GetLength(0) - 1
                        Barra.Minimum = 0
                        Barra.Value = 0
                        Application.DoEvents()
                        For Each mStrSQL As String In MatrizSQL
                            If mStrSQL <> "" Then
                                ComandoSQL = New SqlCommand(mStrSQL, ConexionTPV2)
                                ComandoSQL.ExecuteNonQuery()
                                If Barra.Value < Barra.Maximum Then
                                    Barra.Value = Barra.Value + 1
                                End If
                            End If
                            Application.DoEvents()
                        Next
                    Catch Ex As SqlException
                        MsgBox("Hubo un error actualizando la base de datos, sucedió el siguiente error:" & vbCrLf & Ex.Message & vbCrLf & "Revise que el fichero de actualización y la base de datos sean correctos", MsgBoxStyle.Critical)
                        valor = False
                    Finally
                        ' This connection is local to the block, so it is disposed here, unlike
                        ' the shared Comun.Conexion.
                        ConexionTPV2.Close()
                        ConexionTPV2.Dispose()
                    End Try
                End If

                ' Post-update processing runs even when a script above failed; only valor records
                ' that failure.
                lblProgreso.Text = "Realizando procesos posteriores a la actualización " & Comun.DataBaseTPV2
                Application.DoEvents()

                ' One DataSet is reused for every query below, and each read takes Tables(0) after
                ' the latest ConsultaSQL call.
                AuxTable = New DataSet

                ' obtener tipo de iva por defecto
                TipoIvaDefecto = 16
                ' 16 is the fallback when no TiposIva row is marked Defecto=1, and is passed again
                ' as ExtraeCampo's default for the stored value.
                Call ConsultaSQL("SELECT Valor FROM TiposIva WHERE Defecto=1", AuxTable)
                If AuxTable.Tables.Item(0).Rows.Count > 0 Then
                    TipoIvaDefecto = CDbl(ExtraeCampo(AuxTable.Tables.Item(0).Rows(0).Item("Valor"), 16, "dd/MM/yy"))
                End If

                ' Selects ticket lines with no stored VAT. Version 3 takes the rate from the
                ' container price when CodEnvase is set; other versions take it from the article
                ' price list when CodPrecio is set. Otherwise the rate comes from the article
                ' itself. A select-list alias is not visible in WHERE, so the ISNULL test reads a
                ' stored ValorIva column, with -10 serving only as the substitute for NULL.
                If Comun.VersionTPV = 3 Then
                    Call ConsultaSQL("SELECT Tickets.NTicket, Tickets.Indice, Tickets.PVP, Tickets.PVPDescuento, Tickets.CodArticulo as CodArticulo, Tickets.CodEnvase as CodEnvase, " & _
                                     "CASE IsNull(Tickets.CodEnvase,'') " & _
                                     "WHEN '' THEN Articulos.Impuestos ELSE PreciosEnvases.TipoIvaVenta END as ValorIva " & _
                                     "FROM Tickets " & _
                                     "LEFT OUTER JOIN Articulos ON Tickets.CodArticulo=Articulos.CodArticulo " & _
                                     "LEFT OUTER JOIN PreciosEnvases ON Tickets.CodArticulo=PreciosEnvases.CodArticulo AND Tickets.CodEnvase=PreciosEnvases.CodEnvase " & _
                                     "WHERE ISNULL(ValorIva, -10) = -10", AuxTable)
                Else
                    ' Unlike the version 3 query, this one also leaves out lines with an empty
                    ' article code; the default-rate updates below cover those.
                    Call ConsultaSQL("SELECT Tickets.NTicket, Tickets.Indice, Tickets.PVP, Tickets.PVPDescuento, Tickets.CodArticulo as CodArticulo,Tickets.CodPrecio as CodPrecio, " & _
                                     "CASE IsNull(Tickets.CodPrecio,'') " & _
                                     "WHEN '' THEN Articulos.Impuestos ELSE PreciosArticulos.TipoIvaVenta END as ValorIva " & _
                                     "FROM Tickets " & _
                                     "LEFT OUTER JOIN Articulos ON Tickets.CodArticulo=Articulos.CodArticulo " & _
                                     "LEFT OUTER JOIN PreciosArticulos ON Tickets.CodArticulo=PreciosArticulos.CodArticulo AND Tickets.CodPrecio=PreciosArticulos.CodPropio " & _
                                     "WHERE ISNULL(ValorIva, -10) = -10 AND Tickets.CodArticulo <> ''", AuxTable)
                End If


                CodPrecio = ""
                CodEnvase = ""
                If AuxTable.Tables.Item(0).Rows.Count > 0 Then
                    Comun.Conexion.Open()
                    For Each rowDatos In AuxTable.Tables.Item(0).Rows
                        NTicket = ExtraeCampo(rowDatos.Item("NTicket"), "", "dd/MM/yy")
                        indice = ExtraeCampo(rowDatos.Item("Indice"), "", "dd/MM/yy")
                        TotalLinea = ExtraeCampo(rowDatos.Item("PVP"), 0, "dd/MM/yy")
                        TotalDto = ExtraeCampo(rowDatos.Item("PVPDescuento"), 0, "dd/MM/yy")
                        ' A zero discounted price is treated as no discount, so the full line
                        ' price becomes the taxable total.
                        If TotalDto = 0 Then
                            TotalDto = TotalLinea
                        End If
                        CodArticulo = ExtraeCampo(rowDatos.Item("CodArticulo"), "", "dd/MM/yy")
                        If Comun.VersionTPV = 3 Then
                            CodEnvase = ExtraeCampo(rowDatos.Item("CodEnvase"), "", "dd/MM/yy")
                        Else
                            CodPrecio = ExtraeCampo(rowDatos.Item("CodPrecio"), "", "dd/MM/yy")
                        End If
                        ' A NULL rate from the outer joins falls back to TipoIvaDefecto.
                        TipoIva = ExtraeCampo(rowDatos.Item("ValorIva"), TipoIvaDefecto, "dd/MM/yy")

                        ' Splits the VAT-inclusive total: 116 at 16% gives BaseImp 116/1.16 = 100
                        ' and CuotaIva 16. Str always writes a period as the decimal mark whatever
                        ' the culture, which keeps the SQL literals parseable.
                        Call EjecutaSQL("UPDATE Tickets SET PVPDescuento='" & Str(TotalDto) & "', BaseImp='" & Str(TotalDto / (1 + (TipoIva / 100))) & "', CuotaIva='" & Str(TotalDto - (TotalDto / (1 + (TipoIva / 100)))) & "', ValorIva='" & Str(TipoIva) & "' WHERE NTicket='" & Replace(NTicket, "'", "''") & "' AND Indice='" & Replace(indice, "'", "''") & "'", False)

                    Next
                    Comun.Conexion.Close()
                End If

                ' Lines without an article that already have a discounted price get the default
                ' rate. The 100.0 forces decimal division on the server, since integer 16/100
                ' would be 0 and the base would equal the total.
                Call EjecutaSQL("UPDATE Tickets Set BaseImp = PVPDescuento / (1 + (" & _
                                Str(TipoIvaDefecto) & " / 100.0)), CuotaIva = PVPDescuento - (PVPDescuento / (1 + (" & _
                                Str(TipoIvaDefecto) & " / 100.0))), ValorIva= " & _
                                Str(TipoIvaDefecto) & " WHERE (NOT PVPDescuento IS NULL) AND isnull(CodArticulo,'')='' AND ValorIva IS NULL", True)

                ' Lines without an article and with no discounted price first copy PVP into
                ' PVPDescuento, then split it the same way. Rows handled by the previous statement
                ' already have ValorIva set, so they are not touched twice.
                Call EjecutaSQL("UPDATE Tickets Set PVPDescuento = PVP,BaseImp = PVP / (1 + (" & _
                                Str(TipoIvaDefecto) & " / 100.0)), CuotaIva = PVP - (PVP / (1 + (" & _
                                Str(TipoIvaDefecto) & " / 100.0))), ValorIva= " & _
                                Str(TipoIvaDefecto) & " WHERE PVPDescuento IS NULL AND isnull(CodArticulo,'')='' AND ValorIva IS NULL", True)

                ' Cash movements of operation 3 without a ticket number are numbered. The ordering
                ' by terminal, till and date makes numbers follow time within each group.
                Call ConsultaSQL("SELECT CodTerminal,Caja,Fecha,Fila FROM Movimientos WHERE Operacion='3' AND ISNULL(Ticket,'')='' " _
                                 & "ORDER BY CodTerminal,Caja,Fecha", AuxTable)
                If AuxTable.Tables.Item(0).Rows.Count > 0 Then
                    TerminalActual = ""
                    CajaActual = ""
                    Ano = ""
                    TicketActual = 1
                    Comun.Conexion.Open()
                    For Each rowDatos In AuxTable.Tables.Item(0).Rows

                        ' A new group starts when the terminal, the till or the two-digit year
                        ' changes; Mid of 2024 gives "24". The counter restarts at 1 without
                        ' looking at numbers already stored for that group.
                        If (TerminalActual <> ExtraeCampo(rowDatos.Item("CodTerminal"), "", "dd/MM/yy")) Or (CajaActual <> ExtraeCampo(rowDatos.Item("Caja"), "", "dd/MM/yy")) Or (Mid(CType(ExtraeCampo(rowDatos.Item("Fecha"), "", "dd/MM/yy"), Date).Year, 3, 2) <> AnoActual) Then
                            TicketActual = 1
                            TerminalActual = ExtraeCampo(rowDatos.Item("CodTerminal"), "", "dd/MM/yy")
                            CajaActual = ExtraeCampo(rowDatos.Item("Caja"), "", "dd/MM/yy")
                            AnoActual = Mid(CType(ExtraeCampo(rowDatos.Item("Fecha"), "", "dd/MM/yy"), Date).Year, 3, 2)
                        End If


                        ' The number is the year plus a four-digit counter: the 12th movement of
                        ' 2024 becomes "240012". Past 9999 the counter grows to five digits. The
                        ' update is keyed by Fila together with operation, terminal and till.
                        Call EjecutaSQL("UPDATE Movimientos SET Ticket='" & AnoActual & CStr(TicketActual).PadLeft(4, "0") & "' WHERE Fila='" & ExtraeCampo(rowDatos.Item("Fila"), 0, "dd/MM/yy") & "' AND Operacion='3' AND CodTerminal='" & Replace(TerminalActual, "'", "''") & "' AND Caja='" & Replace(CajaActual, "'", "''") & "'", False)

                        TicketActual = TicketActual + 1
                    Next
                    Comun.Conexion.Close()
                End If


                ' PROCESOS POSTERIORES A LA ACTUALIZACION

                Call ConsultaSQL("SELECT * FROM TiposRetensionIngresos", AuxTable)
                ' Seeds the two withholding types only when the table is empty, so rerunning the
                ' update does not duplicate them. Every invoice in both databases is then set to
                ' type '0'; the second uses a three-part name through the same connection.
                If AuxTable.Tables.Item(0).Rows.Count <= 0 Then

                    Call EjecutaSQL("INSERT INTO TiposRetensionIngresos (Codigo,Descripcion,Valor,Defecto,Subcuenta) VALUES('1','SIN RETENCION','0','1','')", True)
                    Call EjecutaSQL("INSERT INTO TiposRetensionIngresos (Codigo,Descripcion,Valor,Defecto,Subcuenta) VALUES('2','1% RETENCION','1','0','')", True)

                    Call EjecutaSQL("UPDATE Facturas SET TipoRetension='0'", True)
                    Call EjecutaSQL("UPDATE " & Comun.DataBaseTPV2 & "..Facturas SET " & Comun.DataBaseTPV2 & "..Facturas.TipoRetension='0'", True)

                End If
                ' IvaUnico ends up as the value in the last Configuracion row read, or False when
                ' there are none.
                Call ConsultaSQL("SELECT FacPro1Iva FROM Configuracion", AuxTable)

                If AuxTable.Tables.Item(0).Rows.Count > 0 Then
                    For Each rowDatos In AuxTable.Tables.Item(0).Rows
                        Comun.ConfigTPV.IvaUnico = CBool(ExtraeCampo(rowDatos.Item("FacPro1Iva"), False, "dd/MM/yy"))
                    Next
                Else
                    Comun.ConfigTPV.IvaUnico = False
                End If

                ' Only when invoices carry per-line tax are lines lacking TipoIva filled from
                ' their invoice header. The total includes VAT but not Recargo, e.g. 100 at 21%
                ' gives 121.
                If Not Comun.ConfigTPV.IvaUnico Then
                    Call ConsultaSQL("SELECT DetalleFacturas.Codigo,DetalleFacturas.indice,DetalleFacturas.Importe,Facturas.IVA,Facturas.Recargo FROM DetalleFacturas LEFT OUTER JOIN Facturas ON DetalleFacturas.Codigo=Facturas.Codigo WHERE DetalleFacturas.TipoIva IS NULL", AuxTable)
                    If AuxTable.Tables.Item(0).Rows.Count > 0 Then
                        For Each rowDatos In AuxTable.Tables.Item(0).Rows
                            BaseImp = ExtraeCampo(rowDatos.Item("Importe"), 0, "dd/MM/yy")
                            TipoIva = ExtraeCampo(rowDatos.Item("Iva"), 0, "dd/MM/yy")
                            Recargo = ExtraeCampo(rowDatos.Item("Recargo"), 0, "dd/MM/yy")
                            Total = BaseImp * (1 + (TipoIva / 100))

                            ' Indice is compared unquoted as a number, with 1 passed as
                            ' ExtraeCampo's default.
                            Call EjecutaSQL("UPDATE DetalleFacturas SET TipoIva=" & Str(TipoIva) & ",Recargo=" & Str(Recargo) & ", Total=" & Str(Total) & " WHERE Codigo='" & Replace(CStr(ExtraeCampo(rowDatos.Item("Codigo"), "", "dd/MM/yy")), "'", "''") & "' AND indice=" & ExtraeCampo(rowDatos.Item("Indice"), 1, "dd/MM/yy"), True)

                        Next
                    End If
                End If
                ' OK unless an update script raised SqlException; the post-update steps do not
                ' change valor.
                If valor Then
                    Me.DialogResult = DialogResult.OK
                Else
                    Me.DialogResult = DialogResult.Cancel
                End If
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Left empty; all work waits for Activated or Shown so the splash is visible while it runs.
    ''' </summary>
    Private Sub dlgSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
