''' <summary>
''' Lets the user choose which billing series, read from SeriesFacturacion, is assigned to the TPV
''' and which to delivery notes, and stores the pair in ConfigSeries. On load, both combos get the
''' same series list, and the previously saved pair is then preselected. Accepting requires both
''' combos to have a selection; it replaces the contents of ConfigSeries with one new row and closes
''' the dialog. A missing selection shows a warning and keeps the dialog open.
''' </summary>
Public Class dlgConfigSeries

    Private Sub cmbSerieTPV_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSerieTPV.SelectedIndexChanged


    End Sub

    Private Sub dlgConfigSeries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CambiarEstilo(Me)
        RellenaCombos()
    End Sub

    Private Sub RellenaCombos()

        Dim consulta As String = "SELECT Serie FROM SeriesFacturacion"
        Dim DsSerie As DataSet
        Dim filaSerie As DataRow
        Dim serieAlbaranes As String
        Dim serieTPV As String

        ' Both combos are filled before the saved values are read, because FindStringExact below
        ' can only match items already in the list.
        ComboSQL3(consulta, cmbSerieTPV, "")
        ComboSQL3(consulta, cmbSerieAlbaranes, "")

        ConsultaSQL("SELECT SerieTPV,SerieAlbaranes FROM ConfigSeries", DsSerie)

        If DsSerie.Tables(0).Rows.Count > 0 Then
            ' If ConfigSeries holds several rows, the loop leaves the values from the last row
            ' read.
            For Each filaSerie In DsSerie.Tables(0).Rows
                serieTPV = ExtraeCampo(filaSerie.Item(0), "", "dd/MM/yy")
                serieAlbaranes = ExtraeCampo(filaSerie.Item(1), "", "dd/MM/yy")
            Next

            If serieTPV <> "" Then
                ' FindStringExact returns -1 when the saved series is no longer listed, which
                ' leaves the combo with no selection, so Aceptar will refuse to save.
                cmbSerieTPV.SelectedIndex = cmbSerieTPV.FindStringExact(serieTPV)
                If cmbSerieTPV.Items.Count <= 0 Then
                    MsgBox("No existen series de Facturación. Cree las series y vuelva a esta ventana paara asignar dichas series", MsgBoxStyle.Exclamation)
                End If
            Else
                If cmbSerieTPV.Items.Count > 0 Then
                    cmbSerieTPV.SelectedIndex = 0
                Else
                    MsgBox("No existen series de Facturación. Cree las series y vuelva a esta ventana paara asignar dichas series", MsgBoxStyle.Exclamation)
                End If
            End If

            If serieAlbaranes <> "" Then
                cmbSerieAlbaranes.SelectedIndex = cmbSerieAlbaranes.FindStringExact(serieAlbaranes)
                If cmbSerieAlbaranes.Items.Count <= 0 Then
                    MsgBox("No existen series de Facturación. Cree las series y vuelva a esta ventana paara asignar dichas series", MsgBoxStyle.Exclamation)
                End If
            Else
                If cmbSerieAlbaranes.Items.Count > 0 Then
                    cmbSerieAlbaranes.SelectedIndex = 0
                End If

            End If

        End If
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        If cmbSerieTPV.SelectedIndex >= 0 And cmbSerieAlbaranes.SelectedIndex >= 0 Then
            ' Deleting before inserting keeps ConfigSeries at a single row. Single quotes are
            ' doubled so a series name can sit inside the SQL literal.
            EjecutaSQL("DELETE FROM ConfigSeries", True)
            EjecutaSQL("INSERT INTO ConfigSeries (SerieTPV,SerieAlbaranes) VALUES ('" & Replace(cmbSerieTPV.Text, "'", "''") & "','" & Replace(cmbSerieAlbaranes.Text, "'", "''") & "')", True)
        Else
            ' Only the first missing selection is reported, TPV before delivery notes.
            If cmbSerieTPV.SelectedIndex < 0 Then
                MsgBox("No Hay asignada ninguna serie de facturacion para el TPV. Asigne una serie al TPV", MsgBoxStyle.Exclamation)
            ElseIf cmbSerieAlbaranes.SelectedIndex < 0 Then
                MsgBox("No Hay asignada ninguna serie de facturacion para los albaranes. Asigne una serie a los albaranes", MsgBoxStyle.Exclamation)
            End If
            Exit Sub
        End If

        Me.Close()

    End Sub
End Class
