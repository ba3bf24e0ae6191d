''' <summary>
''' Records the start and end of a worker's shift from a swiped card. Each change in txtTarjeta
''' looks up the user and any open Fichajes row, leaving the result in the labels. The background
''' colour of lblAccion holds the pending action: LightGreen starts a shift and LightPink closes
''' one, with FechaIni keeping the open row's start. btnFichador reads that state to insert or
''' update the row, then closes the dialog.
''' </summary>
Public Class dlgFichador
    Dim Validado As String = False
    Dim FechaIni As Date

    Private Sub txtTarjeta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTarjeta.KeyDown
        ' Enter confirms only after a card has matched and an action text is shown.
        If e.KeyCode = Keys.Enter And lblAccion.Text <> "" Then btnFichador.PerformClick()
    End Sub


    Private Sub txtTarjeta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTarjeta.TextChanged

        FormatoTextBox(sender, 55)

        ' Every edit clears the previous match, so a partial or changed card never leaves a stale
        ' action ready to confirm.
        lblNUsuario.Text = ""
        lblUsuario.Text = ""
        lblAccion.Text = ""
        lblAccion.Visible = False

        If txtTarjeta.Text = "" Then Return

        ' Card numbers shorter than four characters skip the lookup.
        If Len(txtTarjeta.Text) >= 4 Then

            Dim Datos As New DataSet

            ConsultaSQL("SELECT * FROM Usuarios WHERE Tarjeta='" & Replace(txtTarjeta.Text, "'", "''") & "'", Datos)

            If Datos.Tables(0).Rows.Count > 0 Then
                lblNUsuario.Text = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Codigo"), "", "dd/MM/yy")
                lblUsuario.Text = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Nombre"), "", "dd/MM/yy")
                ' An open shift is one whose FechaFin is null or equal to 01/01/00. Tiempo is the
                ' elapsed seconds divided by 3600.0, so 9000 seconds gives 2.50 hours.
                ConsultaSQL("SELECT *,DATEDIFF(s,FechaIni,'" & Format(Now, "dd/MM/yy HH:mm:ss") & "')/3600.0 as Tiempo FROM Fichajes WHERE Usuario='" & Replace(lblNUsuario.Text, "'", "''") & "' AND ISNULL(FechaFin,'01/01/00')='01/01/00'", Datos)
                If Datos.Tables(0).Rows.Count > 0 Then
                    FechaIni = ExtraeCampo3(Datos.Tables(0).Rows(0).Item("FechaIni"), "01/01/00")
                    Dim TotalHoras As Double = ExtraeCampo(Datos.Tables(0).Rows(0).Item("Tiempo"), 0, "dd/MM/yy")
                    lblAccion.BackColor = Color.LightPink
                    lblAccion.Text = "JORNADA INICIADA EL " & Format(FechaIni, "dd/MM/yy HH:mm:ss") & "    FINALIZAR EL " & Format(Now, "dd/MM/yy HH:mm:ss") & vbCrLf & "   TOTAL HORAS: " & Format(TotalHoras, "0.00")
                    lblAccion.Visible = True
                Else
                    lblAccion.BackColor = Color.LightGreen
                    lblAccion.Text = "INICIO DE JORNADA: " & Format(Now, "dd/MM/yy HH:mm:ss")
                    lblAccion.Visible = True
                End If
            End If
        Else
            If Not Timer1.Enabled Then
                Timer1.Enabled = True
                Timer1.Start()
            End If
        End If
    End Sub

    Private Sub btnFichador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFichador.Click
        If lblAccion.Visible And (lblNUsuario.Text <> "") Then
            ' The action is chosen by comparing colour names set by the lookup; any other colour
            ' is refused with the same message.
            If lblAccion.BackColor.Name = Color.LightGreen.Name Then
                EjecutaSQL("INSERT INTO Fichajes (Usuario,FechaIni) VALUES ('" & Replace(lblNUsuario.Text, "'", "''") & "','" & Format(Now, "dd/MM/yy HH:mm:ss") & "')", True)
            ElseIf lblAccion.BackColor.Name = Color.LightPink.Name Then
                ' The open row is found by user and by its start time, rebuilt in the same text
                ' format used on insert. Only a row whose FechaIni matches to the second is
                ' closed.
                EjecutaSQL("UPDATE Fichajes SET FechaFin='" & Format(Now, "dd/MM/yy HH:mm:ss") & "' WHERE Usuario='" & Replace(lblNUsuario.Text, "'", "''") & "' AND FechaIni='" & Format(FechaIni, "dd/MM/yy HH:mm:ss") & "'", True)
            Else
                MsgBox("Pase la tarjeta antes de fichar", MsgBoxStyle.Information)
                Return
            End If
            Me.Close()
        Else
            MsgBox("Pase la tarjeta antes de fichar", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
    End Sub
End Class
