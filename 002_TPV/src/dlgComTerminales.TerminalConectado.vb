Imports System.Data.SqlClient

Partial Public Class dlgComTerminales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pairs a comparison flag with a message box answer.
    ''' </summary>
    Public Structure TerComp
        Dim Comparado As Boolean
        Dim Resultado As MsgBoxResult
    End Structure

    ''' <summary>
    ''' Groups the key fields CodAlmacen, CodArticulo, GrupoTallas, Talla and CodEnvase with three
    ''' Double amounts: Cantidad, CantidadAnt and Minimo.
    ''' </summary>
    Public Structure Stoc
        Dim CodAlmacen As String
        Dim CodArticulo As String
        Dim GrupoTallas As String
        Dim Talla As String
        Dim CodEnvase As String
        Dim Cantidad As Double
        Dim CantidadAnt As Double
        Dim Minimo As Double
    End Structure

    Private Function TerminalConectado(ByVal n As Integer) As Boolean

        Dim sTerminal As String
        Dim TerminalOK As Boolean = False
        Dim IPTerminal As String = ""

        If Len(lblIP.Text) < 7 And cmbTerminales.SelectedItem = "<Todos>" Then
            Dim dsTerminales As New DataSet
            Dim drnTerminal As DataRow
            ' The terminal number is the last two characters of the combo item text, so an item
            ' ending "07" queries NTerminal='07'. Quotes are doubled so the value stays inside the
            ' SQL literal.
            Dim sCodigoTerminal As String = Microsoft.VisualBasic.Right(CStr(cmbTerminales.Items(n)), 2)
            ConsultaSQL("SELECT DireccionIP FROM lstTerminales WHERE NTerminal='" & Replace(sCodigoTerminal, "'", "''") & "'", dsTerminales)
            If dsTerminales.Tables(0).Rows.Count > 0 Then
                ' If several rows match, the loop keeps the address from the last one.
                For Each drnTerminal In dsTerminales.Tables(0).Rows
                    IPTerminal = ExtraeCampo(drnTerminal.Item(0), "", "dd/MM/yy")
                Next
                If Len(IPTerminal) < 7 Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & sTerminal & vbCrLf
                    Return False
                End If
            Else
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & sTerminal & vbCrLf
                Return False
            End If
        ElseIf Len(lblIP.Text) >= 7 And cmbTerminales.SelectedIndex > 0 Then
            ' When a specific entry is selected and lblIP holds at least 7 characters, that
            ' address is used directly.
            IPTerminal = lblIP.Text
        Else
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: IP incorrecta en terminal " & sTerminal & vbCrLf
            Return False
        End If

        ' The same IP serves as both workstation id and data source. The catalog name comes from
        ' Comun.DataBaseTPV.
        Dim GLOBALTerminal As New SqlConnection("workstation id=" & IPTerminal & ";data source=" & IPTerminal & _
"" & ";packet size=4096;user id=sa;pwd=YOUR_PASSWORD;initial catalog=" & Comun.DataBaseTPV)

        Try

            lblEstado.Visible = True
            lblEstado.BackColor = System.Drawing.Color.FromArgb(-3092225)
            lblEstado.Text = "CONECTANDO"
            ' DoEvents lets the "CONECTANDO" label repaint before the blocking Fill call.
            Application.DoEvents()
            Dim datasetTerm As New DataSet
            Dim datasetFechaTerm As New DataSet
            'Conectamos con el servidor
            Dim daTerminal As New SqlDataAdapter("SELECT * FROM Terminal", GLOBALTerminal)
            ' Fill opens the closed connection itself and closes it again afterwards.
            daTerminal.Fill(datasetTerm)

            'Si tiene algún dato la tabla
            If datasetTerm.Tables(0).Rows.Count > 0 Then
                sTerminal = ExtraeCampo(datasetTerm.Tables(0).Rows(0).Item(0), "", "dd/MM/yy")
                ' The remote terminal must not report the same code as this station
                ' (Comun.CodigoTerminal).
                If Comun.CodigoTerminal = sTerminal Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Código idéntico a código de estación principal  en terminal " & sTerminal & vbCrLf
                    Return False
                End If

                ' Codes must be exactly two characters long, which matches the two-character
                ' suffix used for the lookup.
                If Len(sTerminal) <> 2 Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & sTerminal & vbCrLf
                    Return False
                End If

                lblEstado.Text = "CONECTADO"
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Conexión con Terminal " & sTerminal & vbCrLf
                lblEstado.BackColor = System.Drawing.Color.FromArgb(-3080240)
                Progreso.Value = 5
                lblProgreso.Text = "Comprobación Satisfactoria en Terminal '" & sTerminal & "'..."
                Application.DoEvents()
                datasetTerm.Clear()
            Else
                txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Codigo no válido en terminal " & sTerminal & vbCrLf
                Return False
            End If
        Catch ex As Exception
            ' Any connection or query error ends up here: the status shows ERROR and progress
            ' resets to 0.
            lblEstado.Text = "ERROR"
            lblEstado.BackColor = System.Drawing.Color.FromArgb(-12080)
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la conexión al terminal con Direccion IP" & IPTerminal & vbCrLf
            Return False
        End Try

        Try
            Application.DoEvents()
            ' CURRENT_TIMESTAMP runs on the terminal's server, so the result is that machine's
            ' clock, not the local one.
            Dim daFechaTerminal As New SqlDataAdapter("SELECT ISNULL(CURRENT_TIMESTAMP,'01/01/00')", GLOBALTerminal)
            Dim dsFechaTerminal As New DataSet

            daFechaTerminal.Fill(dsFechaTerminal)

            ' If no row comes back, the clock check is skipped and the method still returns True.
            If dsFechaTerminal.Tables(0).Rows.Count > 0 Then
                Dim FechaTerminal As Date
                FechaTerminal = ExtraeCampo3(dsFechaTerminal.Tables(0).Rows(0).Item(0), "")

                ' Allows up to 5 minutes of difference either way. With a local time of 10:00, a
                ' terminal at 10:04 passes, while 10:06 or 09:54 fails.
                If FechaTerminal > Now.AddMinutes(5) Or FechaTerminal.AddMinutes(5) < Now Then
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Error: Fecha y hora de terminal no válida. Fecha/Hora: " & Format(FechaTerminal, "dd/MM/yy HH:mm:ss") & " Terminal: " & sTerminal & vbCrLf
                    Return False
                Else
                    txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fecha y Hora Comprobada en el terminal " & sTerminal & vbCrLf
                End If
                Progreso.Value = 10
                Application.DoEvents()
                dsFechaTerminal.Clear()
            End If
        Catch ex As Exception
            Progreso.Value = 0
            txtLog.Text = txtLog.Text & Format(Now, "dd/MM/yy HH:mm:ss") & " - Fallo en la lectura de fecha en el terminal con Direccion IP" & IPTerminal & vbCrLf
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Each item text is the code, " - ", then the family name, ordered by name.
    ''' </summary>
    Private Sub GeneraFamilias()
        Dim dsFamilias As New DataSet

        ConsultaSQL("SELECT Codigo,Familia FROM Familias ORDER BY Familia", dsFamilias)

        cbFamilias.Items.Clear()
        cbFamilias.Items.Add("<TODAS>")
        Dim drnFamilias As DataRow
        For Each drnFamilias In dsFamilias.Tables(0).Rows
            cbFamilias.Items.Add(ExtraeCampo(drnFamilias.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(drnFamilias.Item(1), "", "dd/MM/yy"))
        Next

        ' Selecting index 0 leaves "<TODAS>" chosen after every refill.
        cbFamilias.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the brand list the same way as GeneraFamilias: "&lt;TODAS&gt;" first, then "Codigo -
    ''' Marca" items ordered by brand name.
    ''' </summary>
    Private Sub GeneraMarcas()
        Dim dsMarcas As New DataSet

        ConsultaSQL("SELECT Codigo,Marca FROM Marcas ORDER BY Marca", dsMarcas)

        cbMarcas.Items.Clear()
        cbMarcas.Items.Add("<TODAS>")
        Dim drnMarcas As DataRow
        For Each drnMarcas In dsMarcas.Tables(0).Rows
            cbMarcas.Items.Add(ExtraeCampo(drnMarcas.Item(0), "", "dd/MM/yy") & " - " & ExtraeCampo(drnMarcas.Item(1), "", "dd/MM/yy"))
        Next

        cbMarcas.SelectedIndex = 0

    End Sub

    Private Sub ckArticulos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckArticulos.CheckedChanged

        ' PanelArticulos is visible only while ckArticulos is checked.
        If ckArticulos.Checked Then
            PanelArticulos.Visible = True
        Else
            PanelArticulos.Visible = False
        End If

    End Sub

End Class
