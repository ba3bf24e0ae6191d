' Backs up and restores two SQL Server databases from a dialog, using a folder the user picks. A
' per-user registry key keeps the folder and the result text of the last backup. Load fills the
' text box and label from that key, choosing a folder saves the path, and each backup attempt
' saves both. Backup and restore call Bloquear first and DesBloquear last, and run their
' statements on the shared Conexion, closing it in Finally. Restore finds the server's data folder
' from the registry and moves each database's files there.
Imports System.Data.SqlClient
Imports System.IO
Imports Microsoft.Win32.Registry


Public Class dlgCopiasSeguridad

    Private Sub btnCerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCerrar.Click
        Me.Close()
    End Sub

    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click

        ' SelectedPath is set only when the folder still exists, so the browser is not started on
        ' a drive or folder that has gone away.
        If Directory.Exists(txtRuta.Text) Then
            Examinar.SelectedPath = txtRuta.Text
        End If

        ' The box only receives SelectedPath, and it is only saved, when the dialog is accepted.
        If Examinar.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtRuta.Text = Examinar.SelectedPath
            Call GuardarRuta()
        End If

    End Sub

    Private Sub btnCrearCopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCrearCopia.Click

        Dim Query As String
        Dim Comando As SqlCommand
        Dim Pos As Integer

        ' The buttons stay disabled for the whole backup because the DoEvents calls below let the
        ' form handle clicks while the long commands run. DesBloquear at the end runs on every
        ' path, including a bad folder.
        Call Bloquear()

        If Not Directory.Exists(txtRuta.Text) Then
            MsgBox("No se ha podido Efectuar la copia, Ruta incorrecta o unidad no disponible", MsgBoxStyle.Critical)
        Else
            ' The bar has one step of 50 per database, so it reads 0, then 50, then 100.
            Pos = 0
            Barra.Minimum = 0
            Barra.Maximum = 100
            Barra.Value = Pos
            Try

                Application.DoEvents()
                ' Quotes in the folder are doubled so the path fits inside the T-SQL string
                ' literal; for example, D:\Copia's becomes 'D:\Copia''s\...'. WITH FORMAT starts a
                ' new media set, so each run overwrites the previous file instead of appending to
                ' it.
                Query = "BACKUP DATABASE " & DataBaseTPV & " TO DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia.dat' WITH FORMAT"
                Comando = New SqlCommand(Query, Conexion)
                ' CommandTimeout is in seconds, so 6000 allows up to 100 minutes for each backup.
                Comando.CommandTimeout = 6000
                Conexion.Open()
                Comando.ExecuteNonQuery()
                Conexion.Close()
                Pos += 50
                Barra.Value = Pos

                Application.DoEvents()
                ' If the first backup throws, this second one is never attempted and the label
                ' records a failure.
                Query = "BACKUP DATABASE " & DataBaseTPV2 & " TO DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia2.dat' WITH FORMAT"
                Comando = New SqlCommand(Query, Conexion)
                Comando.CommandTimeout = 6000
                Conexion.Open()
                Comando.ExecuteNonQuery()
                Conexion.Close()
                Pos += 50
                Barra.Value = Pos

                Application.DoEvents()
                Me.lblUltima.Text = " Fecha: " & Format(Now, "dd/MM/yy") & "  Hora: " & Format(Now, "HH:mm:ss") & "  Resultado de la Copia: Correcta"
                MsgBox("Copia de Seguridad realizada correctamente", MsgBoxStyle.Information)
            Catch ex As Exception
                Me.lblUltima.Text = " Fecha: " & Format(Now, "dd/MM/yy") & "  Hora: " & Format(Now, "HH:mm:ss") & "  Resultado de la Copia: Fallada"
                MsgBox("La Copia de Seguridad ha Fallado." & Chr(13) & Chr(10) & "Error: " & ex.Message, MsgBoxStyle.Critical)
            Finally
                ' Closing here also covers an exception thrown between Open and Close above.
                Conexion.Close()
            End Try
            ' This runs after success and after failure, so the registry holds the latest
            ' attempt's result text and the folder it used.
            Call GuardarUltima(Me.lblUltima.Text)
        End If
        Call DesBloquear()

    End Sub

    ''' <summary>
    ''' Opens the key for writing, or creates it if it is absent, and stores the result text
    ''' together with the current folder. LeerDatos reads the same two values back.
    ''' </summary>
    Private Sub GuardarUltima(ByVal Cadena As String)
        Dim oReg As Microsoft.Win32.RegistryKey

        oReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\ValleDex\\Copia", True)
        If oReg Is Nothing Then
            oReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\ValleDex\\" & "Copia")
        End If

        If oReg IsNot Nothing Then
            oReg.SetValue("UltimaCopia", Cadena)
            oReg.SetValue("Ruta", Me.txtRuta.Text)
            oReg.Close()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same key as GuardarUltima but writes only the folder, so the stored result text is
    ''' kept.
    ''' </summary>
    Private Sub GuardarRuta()

        Dim oReg As Microsoft.Win32.RegistryKey

        oReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\ValleDex\\Copia", True)
        If oReg Is Nothing Then
            oReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\ValleDex\\" & "Copia")
        End If

        If oReg IsNot Nothing Then
            oReg.SetValue("Ruta", Me.txtRuta.Text)
            oReg.Close()
        End If

    End Sub

    ''' <summary>
    ''' The key is created here if it does not exist yet. Missing values come back as empty strings,
    ''' so a first run shows an empty folder and an empty label.
    ''' </summary>
    Private Sub LeerDatos()

        Dim oReg As Microsoft.Win32.RegistryKey

        oReg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\ValleDex\\Copia", True)
        If oReg Is Nothing Then
            oReg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\ValleDex\\" & "Copia")
        End If

        If oReg IsNot Nothing Then
            Me.txtRuta.Text = CStr(oReg.GetValue("Ruta", ""))
            Me.lblUltima.Text = CStr(oReg.GetValue("UltimaCopia", ""))
            oReg.Close()
        End If

    End Sub

    Private Sub dlgCopiasSeguridad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LeerDatos()
    End Sub

    Private Sub btnRestaurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestaurar.Click

        Dim Respuesta As Object
        Dim BDCorrecta As Boolean
        Dim Query As String
        Dim NombreDato As String
        Dim NombreLog As String
        Dim Comando As SqlCommand
        Dim Pos As Integer
        Dim DirecInst As String
        Dim DirecArray() As String
        Dim NombreServer As String
        Dim NombreInst As String
        Dim m_reg As Microsoft.Win32.RegistryKey

        Dim NombreDato2 As String
        Dim NombreLog2 As String

        BDCorrecta = True
        ' Restore overwrites both live databases, so nothing happens unless the user answers Yes.
        Respuesta = MsgBox("Esta accion elimina los datos actuales por los de la copia." & Chr(13) & Chr(10) & "¿Esta seguro de restaurar las bases de datos con la copia?", MsgBoxStyle.YesNo)
        If Respuesta <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Call Bloquear()
        ' Both backup files must be present. If either is missing, the error is shown and nothing
        ' is restored.
        If Not File.Exists(txtRuta.Text & "\QuavoriaTPVCopia.dat") Or Not File.Exists(txtRuta.Text & "\QuavoriaTPVCopia2.dat") Then
            MsgBox("No se ha podido Restaurar la copia, Ruta incorrecta o unidad no disponible", MsgBoxStyle.Critical)
        Else

            Pos = 0
            Barra.Minimum = 0
            Barra.Maximum = 100
            Barra.Value = Pos
            Try
                NombreServer = ""
                NombreInst = "QUAVORIA"

                m_reg = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\ValleDex\\SQL", True)
                If m_reg Is Nothing Then
                    m_reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\ValleDex\\" & "SQL")
                End If

                If m_reg IsNot Nothing Then
                    ' A missing Servidor value falls back to the named-instance default.
                    NombreServer = CStr(m_reg.GetValue("Servidor", "(local)\QUAVORIA"))
                End If
                m_reg.Close()

                ' The server name is split on "\". The default "(local)\QUAVORIA" gives
                ' ["(local)", "QUAVORIA"], so the named instance QUAVORIA is used. A name without
                ' "\" is a default instance, whose setup key is under MSSQLServer. SQLPath is read
                ' from this machine's registry, so it only matches a server installed here.
                DirecArray = NombreServer.Split("\"c)
                If DirecArray.GetLength(0) = 1 Then
                    m_reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\MSSQLServer\Setup", False)
                    DirecInst = CStr(m_reg.GetValue("SQLPath", ""))
                    m_reg.Close()
                ElseIf DirecArray.GetLength(0) > 1 Then
                    NombreInst = DirecArray(1)
                    m_reg = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Microsoft SQL Server\" & NombreInst & "\Setup", False)
                    DirecInst = CStr(m_reg.GetValue("SQLPath", ""))
                    m_reg.Close()
                End If

                ' An empty SQLPath means no setup value was found for that instance, and this is
                ' reported below as a missing server. Otherwise the restored files go into its
                ' Data subfolder as Data\<database>.MDF and .LDF.
                If DirecInst <> "" Then
                    DirecInst = DirecInst & "\Data\"

                    Application.DoEvents()

                    Dim ds As New DataSet
                    ' FILELISTONLY lists the files held in the backup without restoring anything.
                    ' Type D marks data files, L marks log files, and LogicalName is the name each
                    ' MOVE clause needs.
                    ConsultaSQL("USE MASTER RESTORE FILELISTONLY FROM DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia.dat'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then

                        'se coge nombre interno de las dos bases de datos
                        For Each row As DataRow In ds.Tables(0).Rows
                            ' If several rows share a type, the last row of that type is the one
                            ' used.
                            If row("Type") = "D" Then
                                NombreDato = CStr(row("LogicalName"))
                            ElseIf row("Type") = "L" Then
                                NombreLog = CStr(row("LogicalName"))
                            End If
                        Next

                        ' REPLACE lets the restore overwrite the existing database. The two MOVE
                        ' clauses put its data and log files in the data folder under the
                        ' database's own name, instead of the paths stored in the backup. USE
                        ' MASTER runs the statement from master rather than from the database
                        ' being replaced.
                        Query = "USE MASTER RESTORE DATABASE " & DataBaseTPV & " FROM DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia.dat' WITH REPLACE, MOVE '" & Replace(NombreDato, "'", "''") & "' TO '" & Replace(DirecInst, "'", "''") & DataBaseTPV & ".MDF', MOVE '" & Replace(NombreLog, "'", "''") & "' TO '" & Replace(DirecInst, "'", "''") & DataBaseTPV & ".LDF'"
                        Comando = New SqlCommand(Query, Conexion)
                        Comando.CommandTimeout = 6000

                        ' Clearing the pools closes idle pooled connections, which could otherwise
                        ' keep the database in use while it is being replaced.
                        SqlConnection.ClearAllPools()

                        Conexion.Open()
                        Comando.ExecuteNonQuery()
                        Conexion.Close()
                        Pos += 50
                        Barra.Value = Pos

                        Application.DoEvents()
                    Else
                        ' An empty file list marks the pair as invalid, but the second database is
                        ' still attempted.
                        BDCorrecta = False
                    End If

                    ConsultaSQL("USE MASTER RESTORE FILELISTONLY FROM DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia2.dat'", ds)
                    If ds.Tables(0).Rows.Count > 0 Then

                        'se coge nombre interno de las dos bases de datos
                        For Each row As DataRow In ds.Tables(0).Rows
                            If row("Type") = "D" Then
                                NombreDato2 = CStr(row("LogicalName"))
                            ElseIf row("Type") = "L" Then
                                NombreLog2 = CStr(row("LogicalName"))
                            End If
                        Next
                        Query = "USE MASTER RESTORE DATABASE " & DataBaseTPV2 & " FROM DISK ='" & Replace(txtRuta.Text, "'", "''") & "\QuavoriaTPVCopia2.dat' WITH REPLACE, MOVE '" & Replace(NombreDato2, "'", "''") & "' TO '" & Replace(DirecInst, "'", "''") & DataBaseTPV2 & ".MDF', MOVE '" & Replace(NombreLog2, "'", "''") & "' TO '" & Replace(DirecInst, "'", "''") & DataBaseTPV2 & ".LDF'"
                        Comando = New SqlCommand(Query, Conexion)
                        Comando.CommandTimeout = 6000

                        Conexion.Open()
                        Comando.ExecuteNonQuery()
                        Conexion.Close()
                        Pos += 50
                        Barra.Value = Pos

                        Application.DoEvents()

                        ' This success message depends only on the second restore. When the first
                        ' file list was empty, the BDCorrecta check after the Try still reports a
                        ' failure.
                        MsgBox("Restauración Finalizada Correctamente", MsgBoxStyle.Information)
                    Else
                        BDCorrecta = False
                    End If
                Else
                    MsgBox("No se ha podido restaurar la copia de seguridad.No existe el servidor de base de datos especificado", MsgBoxStyle.Critical)

                End If

            Catch ex As Exception
                MsgBox("No se ha podido restaurar la copia de seguridad." & Chr(13) & Chr(10) & "Error: " & ex.Message, MsgBoxStyle.Critical)
            Finally
                Conexion.Close()
            End Try

            ' Shown in addition to any earlier message whenever either file list came back empty.
            If BDCorrecta = False Then
                MsgBox("No se ha podido restaurar la copia de seguridad." & Chr(13) & Chr(10) & "Revise que los archivos de copia sean válidos", MsgBoxStyle.Critical)

            End If

        End If
        Call DesBloquear()

    End Sub

    ''' <summary>
    ''' Disables all four buttons, including Cerrar, so that during a run no second operation can be
    ''' started and the dialog cannot be closed from its buttons.
    ''' </summary>
    Private Sub Bloquear()

        btnCrearCopia.Enabled = False
        btnRestaurar.Enabled = False
        btnExaminar.Enabled = False
        btnCerrar.Enabled = False

    End Sub

    Private Sub DesBloquear()

        btnCrearCopia.Enabled = True
        btnRestaurar.Enabled = True
        btnExaminar.Enabled = True
        btnCerrar.Enabled = True

    End Sub


End Class
