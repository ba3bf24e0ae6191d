' Exchanges stock data between the local stock array Matriz and the Stock table of a remote
' terminal's SQL Server database. Both functions first resolve the terminal's address, either by
' looking it up in lstTerminales or by taking it from lblIP. ActualizarStockTerminal checks the
' remote Terminal table and then rewrites the remote Stock table from the Matriz column of
' Comun.CodigoTerminal inside one transaction. LeerStockTerminal reads the remote Stock rows in
' key order and merges them into the terminal's own Matriz column. Both report through txtLog,
' Progreso and lblProgreso, and return True only when every step succeeds.
Imports System.Data.SqlClient

Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

#Region "Variables a nivel de módulo"
#End Region

#Region "Rutinas de Actualización de Datos en Terminales"
    Private Function ActualizarStockTerminal(ByVal n As Integer) As Boolean
        Dim drw As DataRow, I As Long, NumTerminal As String
        Dim DireccionIP As String = "", OK As Boolean = False, Cmd As SqlCommand
        Dim Transaccion As SqlTransaction
        Dim Sql As String

        '**** Caso especial: sólo se ha lanzado la transmisión de uno de los terminales
        If Len(lblIP.Text) < 7 And cmbTerminales.SelectedItem = "<Todos>" Then
            Dim DS As New DataSet
            ' The terminal number is the last two characters of the combo item's text, so an item
            ' ending in "07" looks up NTerminal '07'.
            NumTerminal = Microsoft.VisualBasic.Right(cmbTerminales.Items(n), 2)

            '** Lee la dirección IP del terminal
            ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & Replace(NumTerminal, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                ' If several rows come back, the last row's address is the one kept.
                For Each drw In DS.Tables(0).Rows
                    DireccionIP = ExtraeCampo(drw.Item(0), "", "dd/MM/yy")
                Next
                ' An address shorter than 7 characters is rejected, which is the same threshold
                ' applied to lblIP above.
                If Len(DireccionIP) < 7 Then
                    txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
                    Return False
                End If
            Else
                txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
                Return False
            End If
        ElseIf (Len(lblIP.Text) >= 7) And (cmbTerminales.SelectedIndex > 0) Then
            DireccionIP = lblIP.Text
        Else
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
            Return False
        End If

        '** Abre la conexión para comprobar si está conectado
        Dim cn As New SqlConnection("workstation id=" & DireccionIP & _
                    ";data source=" & DireccionIP & _
                    ";packet size=4096;user id=sa;pwd=<password>;initial catalog=" & Comun.DataBaseTPV)

        ' This Fill only tests whether the terminal can be reached. The adapter opens and closes
        ' cn by itself, and any exception ends the function with False and the ERROR status.
        Try
            lblEstado.Visible = True
            lblEstado.BackColor = Color.FromArgb(CType(&HFFD0D0FF, Integer))
            lblEstado.Text = "CONECTANDO"
            ' DoEvents repaints the status label before the blocking connection attempt.
            Application.DoEvents()

            Dim Ds_ As New DataSet
            Dim Da_ As New SqlDataAdapter("SELECT * FROM Terminal", cn)
            Dim ds1 As New DataSet

            Da_.Fill(ds1)
            If ds1.Tables(0).Rows.Count > 0 Then
                ' The first column of the first Terminal row is the remote code. It must differ
                ' from the main station's code and be exactly two characters long. If the table is
                ' empty, these checks are skipped and the update goes ahead.
                NumTerminal = ExtraeCampo(ds1.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                If Comun.CodigoTerminal = NumTerminal Then
                    txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Código idéntico a código de estación principal  en terminal " & NumTerminal & vbCrLf
                    Return False
                Else
                    If Len(NumTerminal) <> 2 Then
                        txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & NumTerminal & vbCrLf
                        Return False
                    End If
                End If
                lblEstado.Text = "CONECTADO"
                txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión con Terminal " & NumTerminal & vbCrLf
                lblEstado.BackColor = Color.FromArgb(CType(&HFFD0FFD0, Integer))
                Progreso.Value = 5
                lblProgreso.Text = "Comprobación Satisfactoria con Terminal '" & NumTerminal & "'..."
                Application.DoEvents()
                ds1.Clear()
            End If
        Catch ex As Exception
            lblEstado.Text = "ERROR"
            lblEstado.BackColor = Color.FromArgb(CType(&HFFFFD0D0, Integer))
            Progreso.Value = 0
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la conexión al terminal con Direccion IP" & DireccionIP & vbCrLf
            Return False
        End Try

        ' Commands do not open their connection, so cn is opened explicitly before the transaction
        ' begins.
        Cmd = cn.CreateCommand()
        Try
            lblProgreso.Text = "Actualizando Stock del Terminal '" & NumTerminal & "'"
            Application.DoEvents()
            Progreso.Value = 0
            Application.DoEvents()
            cn.Open()

            ' The delete and every insert run in this named transaction. On failure, the remote
            ' Stock table is left as it was before.
            Transaccion = cn.BeginTransaction(IsolationLevel.ReadCommitted, "Transaccion2")
            Cmd.Connection = cn
            Cmd.Transaction = Transaccion

            I = 0
            ' Every remote stock row is removed first, so the table ends up holding exactly the
            ' Matriz rows, one per Matriz row.
            Sql = "DELETE FROM Stock"
            Cmd.CommandText = Sql
            Cmd.ExecuteNonQuery()

            ' Crea los registros del nuevo stock
            For I = 0 To (Matriz.GetLength(0) - 1)
                ' This is the percent of rows done, capped at 100. The divisor is the row count
                ' minus one, never below one, so the last of several rows reaches 100; with 101
                ' rows, row 50 shows 50.
                Progreso.Value = IIf(Math.Round((I / Math.Max(Matriz.GetLength(0) - 1, 1) * 100), 0) > 100, 100, Math.Round((I / Math.Max(Matriz.GetLength(0) - 1, 1) * 100), 0))
                lblProgreso.Text = "Actualizando stock del Terminal '" & NumTerminal & "': Registro " & CStr(I) & " de " & CStr(Matriz.GetLength(0))
                Application.DoEvents()

                Sql = "INSERT INTO Stock(CodAlmacen,CodArticulo,Cantidad,CantidadAnt,CantidadMin,GrupoTallas,Talla,CodEnvase) " & _
                    "VALUES(@CodAlmacen,@CodArticulo,@Cantidad,@CantidadAnt,@CantidadMin,@GrupoTallas,@Talla,@CodEnvase)"
                Cmd.CommandText = Sql
                ' The same command is reused for each row, so its parameters are cleared each
                ' time. Otherwise AddWithValue would keep adding duplicate names.
                Cmd.Parameters.Clear()
                ' If(x, "") sends an empty string when a text field is Nothing.
                Cmd.Parameters.AddWithValue("@CodAlmacen", If(Matriz(I, Comun.CodigoTerminal).CodAlmacen, ""))
                Cmd.Parameters.AddWithValue("@CodArticulo", If(Matriz(I, Comun.CodigoTerminal).CodArticulo, ""))
                ' Str$ renders the quantities with a period decimal separator whatever the
                ' culture, and with a leading space for non-negative values.
                Cmd.Parameters.AddWithValue("@Cantidad", Str$(Matriz(I, Comun.CodigoTerminal).Cantidad))
                Cmd.Parameters.AddWithValue("@CantidadAnt", Str$(Matriz(I, Comun.CodigoTerminal).CantidadAnt))
                Cmd.Parameters.AddWithValue("@CantidadMin", Str$(Matriz(I, Comun.CodigoTerminal).Minimo))
                Cmd.Parameters.AddWithValue("@GrupoTallas", If(Matriz(I, Comun.CodigoTerminal).GrupoTallas, ""))
                Cmd.Parameters.AddWithValue("@Talla", If(Matriz(I, Comun.CodigoTerminal).Talla, ""))
                Cmd.Parameters.AddWithValue("@CodEnvase", If(Matriz(I, Comun.CodigoTerminal).CodEnvase, ""))
                Cmd.ExecuteNonQuery()
            Next

            ' The commit happens only after every row has been inserted.
            Transaccion.Commit()
            OK = True
        Catch ex As Exception
            Try
                ' Rollback errors are swallowed so that the original failure is still logged
                ' below.
                Transaccion.Rollback("Transaccion2")
            Catch
                ' No se ha podido Abortar la transacción
            End Try
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error actualizando Stock en terminal " & NumTerminal & vbCrLf
            OK = False
        Finally
            ' The connection is closed whether the commit or the rollback path ran.
            cn.Close()
        End Try
        Progreso.Value = 0
        lblProgreso.Text = "Actualización de stock Finalizada"
        If OK Then
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Finalizada actualización de Stock en terminal " & NumTerminal & vbCrLf
        End If
        Return OK
    End Function

    '***************************************
    '** Lectura del nuevo stock del terminal
    '** Devuelve: True=pasa a siguiente. False=Aborta
    '***************************************
    Private Function LeerStockTerminal(ByVal n As Integer) As Boolean
        ' Stk is a single Stoc variable that is refilled for each remote row and then written into
        ' Matriz.
        Dim drw As DataRow, Stk As Stoc, Encontrado As Boolean
        Dim NumTerminal As String, DireccionIP As String = "", OK As Boolean = False, Cmd As SqlCommand

        '**** Caso especial: sólo se ha lanzado la transmisión de uno de los terminales
        If Len(lblIP.Text) < 7 And cmbTerminales.SelectedItem = "<Todos>" Then
            Dim DS As New DataSet
            NumTerminal = Microsoft.VisualBasic.Right(cmbTerminales.Items(n), 2)

            '** Lee la dirección IP del terminal
            ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & Replace(NumTerminal, "'", "''") & "'", DS)
            If DS.Tables(0).Rows.Count > 0 Then
                For Each drw In DS.Tables(0).Rows
                    DireccionIP = ExtraeCampo(drw.Item(0), "", "dd/MM/yy")
                Next
                If Len(DireccionIP) < 7 Then
                    txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
                    Return False
                End If
            Else
                txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
                Return False
            End If
        ElseIf (Len(lblIP.Text) >= 7) And (cmbTerminales.SelectedIndex > 0) Then
            DireccionIP = lblIP.Text
        Else
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & NumTerminal & vbCrLf
            Return False
        End If

        '** Abre la conexión
        Dim cn As New SqlConnection("workstation id=" & DireccionIP & _
            ";data source=" & DireccionIP & _
            ";packet size=4096;user id=sa;pwd=<password>;initial catalog=" & Comun.DataBaseTPV)

        ' Cmd and the Finally block use Comun.Conexion. The remote connection cn is opened and
        ' closed only by the adapter's Fill.
        Cmd = Comun.Conexion.CreateCommand
        Try
            Dim Ds_ As New DataSet
            Dim Qy As Integer
            Dim drwd As DataRow

            lblProgreso.Text = "Leyendo Stock del Terminal '" & NumTerminal & "'..."
            ' Rows with a blank warehouse or an article code starting with a space are skipped.
            ' The rows are ordered by the same five keys the merge compares, because the merge
            ' only walks Matriz forward.
            Dim Da_ As New SqlDataAdapter("SELECT * FROM " & _
                            " Stock WHERE RTRIM(CodAlmacen) <> '' AND Left(CodArticulo,1) <> ' ' " & _
                            "ORDER BY CodArticulo,CodAlmacen,GrupoTallas,Talla,CodEnvase", cn)
            Da_.Fill(Ds_)
            ' Loading counts as 15 percent, and the loop fills the range from 15 to 100.
            Progreso.Value = 15
            Application.DoEvents()

            ' Lee los archivos del stock del terminal
            Qy = 0
            For Each drwd In Ds_.Tables(0).Rows
                ' ExtraeCampo supplies "" or 0 as the default for each field.
                Stk.CodArticulo = ExtraeCampo(drwd("CodArticulo"), "", "dd/MM/yy")
                Stk.CodAlmacen = ExtraeCampo(drwd("CodAlmacen"), "", "dd/MM/yy")
                Stk.Cantidad = ExtraeCampo(drwd("Cantidad"), 0, "dd/MM/yy")
                Stk.CantidadAnt = ExtraeCampo(drwd("CantidadAnt"), 0, "dd/MM/yy")
                Stk.Minimo = ExtraeCampo(drwd("CantidadMin"), 0, "dd/MM/yy")
                Stk.GrupoTallas = ExtraeCampo(drwd("GrupoTallas"), "", "dd/MM/yy")
                Stk.Talla = ExtraeCampo(drwd("Talla"), "", "dd/MM/yy")
                Stk.CodEnvase = ExtraeCampo(drwd("CodEnvase"), "", "dd/MM/yy")
                ' Qy is the Matriz position, not the count of rows read. For example, with 200
                ' rows and Qy at 100, 100/200*85+15 = 57.5, and Math.Round rounds to even, giving
                ' 58. An empty result never enters the loop, so there is no division by zero.
                Progreso.Value = IIf(Math.Round((Qy / Ds_.Tables(0).Rows.Count * 85 + 15), 0) > 100, 100, Math.Round((Qy / Ds_.Tables(0).Rows.Count * 85 + 15), 0))
                lblProgreso.Text = "Leyendo registros de stock del Terminal '" & NumTerminal & "': " & CStr(Qy) & " de " & CStr(Ds_.Tables(0).Rows.Count)

                ' Once Matriz is exhausted, the remaining remote rows are ignored.
                If Qy >= Matriz.GetLength(0) Then Exit For
                ' When all five keys match at the current position, the row is stored in the
                ' terminal's column and the merge advances.
                If Matriz(Qy, Comun.CodigoTerminal).CodArticulo = Stk.CodArticulo And Matriz(Qy, Comun.CodigoTerminal).CodAlmacen = Stk.CodAlmacen And _
                        Matriz(Qy, Comun.CodigoTerminal).GrupoTallas = Stk.GrupoTallas And Matriz(Qy, Comun.CodigoTerminal).Talla = Stk.Talla And _
                        Matriz(Qy, Comun.CodigoTerminal).CodEnvase = Stk.CodEnvase Then
                    Matriz(Qy, NumTerminal) = Stk
                    Qy += 1
                ElseIf (Matriz(Qy, Comun.CodigoTerminal).CodArticulo <= Stk.CodArticulo And Matriz(Qy, Comun.CodigoTerminal).CodAlmacen <= Stk.CodAlmacen) Or (Matriz(Qy, Comun.CodigoTerminal).CodArticulo < Stk.CodArticulo) Then
                    Encontrado = False
                    Dim C As Integer = Qy
                    Dim G As Integer = -1
                    ' The scan ends on an exact match, storing the row and stepping past it. It
                    ' also ends on the first Matriz row beyond the remote article and warehouse,
                    ' rewinding to G. G is the first row sharing that article and warehouse, so
                    ' later sizes of the same group can still match. For example, with Matriz
                    ' A/01/T1, A/01/T2, B/01 and remote A/01/T3 at Qy=0, G becomes 0, B stops the
                    ' scan, and Qy returns to 0.
                    For Qy = C To Matriz.GetLength(0) - 1
                        If Matriz(Qy, Comun.CodigoTerminal).CodArticulo = Stk.CodArticulo And Matriz(Qy, Comun.CodigoTerminal).CodAlmacen = Stk.CodAlmacen And _
                    Matriz(Qy, Comun.CodigoTerminal).GrupoTallas = Stk.GrupoTallas And Matriz(Qy, Comun.CodigoTerminal).Talla = Stk.Talla And _
                    Matriz(Qy, Comun.CodigoTerminal).CodEnvase = Stk.CodEnvase Then
                            Matriz(Qy, NumTerminal) = Stk
                            Encontrado = True
                            Qy += 1
                            Exit For
                        ElseIf Matriz(Qy, Comun.CodigoTerminal).CodArticulo > Stk.CodArticulo Or (Matriz(Qy, Comun.CodigoTerminal).CodArticulo = Stk.CodArticulo And Matriz(Qy, Comun.CodigoTerminal).CodAlmacen > Stk.CodAlmacen) Then
                            Encontrado = True
                            If G >= 0 Then Qy = G
                            Exit For
                        ElseIf G < 0 And Matriz(Qy, Comun.CodigoTerminal).CodArticulo = Stk.CodArticulo And Matriz(Qy, Comun.CodigoTerminal).CodAlmacen = Stk.CodAlmacen Then
                            G = Qy
                        End If
                    Next
                    ' If the scan runs off the end without a match or an overshoot, Qy goes back
                    ' to where the scan started.
                    If Not Encontrado Then Qy = C
                End If
            Next

            ' Success means every row was read and compared, even if some remote rows found no
            ' Matriz entry.
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - La lectura del Stock del terminal " & NumTerminal & " se ha completado con éxito" & vbCrLf
            OK = True
        Catch ex As Exception
            txtLog.Text += Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fallo durante la lectura del Stock en el terminal " & NumTerminal & vbCrLf
            OK = False
        Finally
            Comun.Conexion.Close()
        End Try
        ' The progress display is reset on success and on failure alike.
        Progreso.Value = 0
        lblProgreso.Text = "Lectura de stock Finalizada en terminal " & NumTerminal
        Return OK
    End Function
#End Region

End Class
