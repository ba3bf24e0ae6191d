' A dialog that exports terminal sales for a chosen date range to a text file and remembers the
' file path and the last export summary between sessions. btnAceptar_Click writes a header from
' the Terminal table, then the CabTicket, Tickets and Movimientos sections, one delimited line per
' row, while driving a progress bar. GuardarRegistro and LeerRegistro share one registry key under
' the current user, holding the values "Ruta" and "Ultimo" that mirror txtRuta and lblUltimo. The
' form's Load handler reads them, and a browse or a successful export writes them back.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.IO

Public Class dlgTranspasoDatos
    Private Sub btnCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' If the typed path names an existing file, the save dialog opens on it. The chosen path is
    ''' stored in the registry as soon as the user confirms, even if no export follows.
    ''' </summary>
    Private Sub btnExaminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExaminar.Click
        If System.IO.File.Exists(txtRuta.Text) Then
            sdGuardarFichero.FileName = txtRuta.Text
        End If

        If sdGuardarFichero.ShowDialog = DialogResult.OK Then
            txtRuta.Text = sdGuardarFichero.FileName
            GuardarRegistro()
        End If

    End Sub

    ''' <summary>
    ''' Opens the key with write access, or creates it if absent, then stores the current path and
    ''' the last-export label. lblUltimo is saved as it stands, so calling this from a browse keeps
    ''' the previous export summary.
    ''' </summary>
    Private Sub GuardarRegistro()

        Dim reg As RegistryKey

        reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\TranspasoDatos", True)

        If reg Is Nothing Then
            reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\TranspasoDatos")
        End If

        If Not reg Is Nothing Then
            reg.SetValue("Ruta", txtRuta.Text)
            reg.SetValue("Ultimo", lblUltimo.Text)

            reg.Close()
        End If

    End Sub

    ''' <summary>
    ''' The file is laid out as sections headed by "*#NAME*#" marker lines, each followed by one
    ''' line per row with fields joined by "¬'". The header comes first, then CabTicket, Tickets and
    ''' Movimientos. A reader of the file depends on this order and on each section's field order.
    ''' </summary>
    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click

        Dim Datos As StreamWriter

        Try
            Datos = System.IO.File.CreateText(txtRuta.Text)
        Catch ex As Exception
            MsgBox("Error generando archivo de datos: " + ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Datos stays Nothing when CreateText throws, and then nothing is exported and the error
        ' is shown.
        If Not Datos Is Nothing AndAlso System.IO.File.Exists(txtRuta.Text) Then

            Dim ds As DataSet
            Dim cadena As String

            ' The Terminal query's first row, column 1, is formatted and placed after the terminal
            ' code in the header. With no Terminal rows that part is blank.
            ConsultaSQL("SELECT * FROM Terminal", ds)

            If ds.Tables(0).Rows.Count > 0 Then
                cadena = ExtraeCampo(ds.Tables(0).Rows(0)(1), "", "dd/MM/yy")
            Else
                cadena = ""
            End If

            ' The three header lines are the title marker, the export date, and the terminal code
            ' with the Terminal text.
            Datos.WriteLine("*#VENTAS EN TERMINAL*#")

            Datos.WriteLine("*#" + Format(Now, "dd/MM/yy") + "*#")

            Datos.WriteLine("*#" + Comun.CodigoTerminal + " - " + cadena + "*#")

            ' The upper bound is Hasta plus one day, so tickets timed during the Hasta day are
            ' included. The upper bound is exclusive, so a ticket stamped exactly at midnight after
            ' Hasta belongs to the next export.
            ConsultaSQL("SELECT * FROM CabTicket WHERE Fecha_Hora >= '" + Format(dpDesde.Value, "dd/MM/yy") + "' AND Fecha_Hora < '" + Format(dpHasta.Value.AddDays(1), "dd/MM/yy") + "'", ds)

            ' The buttons are disabled because Application.DoEvents in the loops processes clicks.
            ' Without this, Aceptar could start a second export into the same open writer.
            Me.PanelActualizacion.Visible = True
            Me.btnAceptar.Enabled = False
            Me.btnCancelar.Enabled = False

            Try

                ' Minimum and Value are reset before any Maximum is set, so the bar starts empty
                ' for the ticket count.
                Me.Barra.Minimum = 0
                Me.Barra.Value = 0

                Me.lblDetalle.Text = "Transpasando Datos (Tickets 0 de " & ds.Tables(0).Rows.Count & ")"
                Application.DoEvents()

                Dim Registro As DataRow
                Dim Contador As Integer = 0

                Datos.WriteLine("*#CABTICKET*#")

                If ds.Tables(0).Rows.Count > 0 Then

                    Me.Barra.Maximum = ds.Tables(0).Rows.Count

                    ' Boolean columns such as Detallado and Contabilizado are written as "1" or
                    ' "0" through IIf. Both date columns are written as "dd/MM/yy HH:mm:ss".
                    For Each Registro In ds.Tables(0).Rows
                        Datos.WriteLine(ExtraeCampo(Registro("NTicket"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Total"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Cambio"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Entrega"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Pago"), "1", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Tarjeta"), "0", "dd/MM/yy") & "¬'" & Format(ExtraeCampo3(Registro("Fecha_Hora"), "01/01/00"), "dd/MM/yy HH:mm:ss") & "¬'" & ExtraeCampo(Registro("Cliente"), "", "dd/MM/yy") & "¬'" & IIf(ExtraeCampo(Registro("Detallado"), False, "dd/MM/yy"), "1", "0") & "¬'" & IIf(ExtraeCampo(Registro("Contabilizado"), False, "dd/MM/yy"), "1", "0") & "¬'" & ExtraeCampo(Registro("Vendedor"), "01", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodMesa"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("NomMesa"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("MesasGrupo"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodCajon"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Estado"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Factura"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Cobrado"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Pendiente"), 0, "dd/MM/yy") & "¬'" & Format(ExtraeCampo3(Registro("FechaCobro"), CDate("01/01/00")), "dd/MM/yy HH:mm:ss") & "¬'" & ExtraeCampo(Registro("Descuento"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("TotalSinDescuento"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("NTicketOriginal"), "", "dd/MM/yy"))
                        Contador += 1
                        ' Value is only set while Contador is within Maximum, which keeps the bar
                        ' from going out of range. For example, with 3 rows the values are 1, 2
                        ' and 3, and Maximum is 3.
                        If Contador <= Me.Barra.Maximum Then
                            Me.Barra.Value = Contador
                            Me.lblDetalle.Text = "Transpasando Datos (Tickets " & Contador & " de " & ds.Tables(0).Rows.Count & ")"
                            Application.DoEvents()
                        End If
                    Next

                End If

                Datos.WriteLine("*#TICKETS*#")

                ' Lines are selected through a join on CabTicket's Fecha_Hora with the same bounds
                ' as the header query, so the lines match the tickets already written. Columns are
                ' aliased to the names read below.
                ConsultaSQL("SELECT Tickets.NTicket as Nticket,Tickets.Indice as Indice,Tickets.Cantidad as Cantidad,Tickets.Concepto as Concepto,Tickets.PVP as PVP, Tickets.CodArticulo as CodArticulo,Tickets.CodAlmacen as CodAlmacen,Tickets.Cobrar as Cobrar,Tickets.GrupoTallas as GrupoTallas,Tickets.Talla as Talla,Tickets.CodEnvase as CodEnvase,Tickets.EnCocina as EnCocina,Tickets.PVPDescuento as PVPDescuento,Tickets.CodPrecio as CodPrecio FROM Tickets INNER JOIN CabTicket ON Tickets.Nticket=CabTicket.NTicket WHERE CabTicket.Fecha_Hora >= '" + Format(dpDesde.Value, "dd/MM/yy") + "' AND CabTicket.Fecha_Hora < '" + Format(dpHasta.Value.AddDays(1), "dd/MM/yy") + "'", ds)

                If ds.Tables(0).Rows.Count > 0 Then

                    ' The counter and the bar are reset for each section, and Maximum is replaced
                    ' by that section's row count.
                    Me.Barra.Value = 0

                    Contador = 0

                    Me.Barra.Maximum = ds.Tables(0).Rows.Count
                    Me.lblDetalle.Text = "Transpasando Datos (Lineas de Tickets 0 de " & ds.Tables(0).Rows.Count & ")"
                    Application.DoEvents()

                    For Each Registro In ds.Tables(0).Rows
                        Datos.WriteLine(ExtraeCampo(Registro("NTicket"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Indice"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Cantidad"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Concepto"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("PVP"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodArticulo"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodAlmacen"), "", "dd/MM/yy") & "¬'" & IIf(ExtraeCampo(Registro("Cobrar"), True, "dd/MM/yy"), "1", "0") & "¬'" & ExtraeCampo(Registro("GrupoTallas"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Talla"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodEnvase"), "", "dd/MM/yy") & "¬'" & IIf(ExtraeCampo(Registro("EnCocina"), False, "dd/MM/yy"), "1", "0") & "¬'" & ExtraeCampo(Registro("PVPDescuento"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodPrecio"), "", "dd/MM/yy"))
                        Contador += 1
                        If Contador <= Me.Barra.Maximum Then
                            Me.Barra.Value = Contador
                            Me.lblDetalle.Text = "Transpasando Datos (Lineas de Tickets " & Contador & " de " & ds.Tables(0).Rows.Count & ")"
                            Application.DoEvents()
                        End If
                    Next

                End If

                Datos.WriteLine("*#MOVIMIENTOS*#")

                ' Movimientos is filtered on its own Fecha column with the same half-open range
                ' and written in Fila order. If Hasta is the 5th, the upper bound is the 6th.
                ConsultaSQL("SELECT * FROM Movimientos WHERE Fecha >= '" + Format(dpDesde.Value, "dd/MM/yy") + "' AND Fecha < '" + Format(dpHasta.Value.AddDays(1), "dd/MM/yy") + "' Order BY Fila", ds)

                If ds.Tables(0).Rows.Count > 0 Then

                    Me.Barra.Value = 0

                    Contador = 0
                    Me.Barra.Maximum = ds.Tables(0).Rows.Count

                    ' Unlike the other sections, this one shows no initial "0 of N" label. The
                    ' label first changes once the first row is written.
                    Application.DoEvents()

                    For Each Registro In ds.Tables(0).Rows
                        Datos.WriteLine(ExtraeCampo(Registro("Fila"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Operacion"), "4", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Ticket"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Concepto"), "", "dd/MM/yy") & "¬'" & Format(ExtraeCampo3(Registro("Fecha"), "01/01/00"), "dd/MM/yy HH:mm:ss") & "¬'" & ExtraeCampo(Registro("CodVendedor"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Saldo"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodTerminal"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Caja"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("CodCajon"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Estado"), "C", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Cobrado"), 0, "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Pendiente"), 0, "dd/MM/yy") & "¬'" & IIf(ExtraeCampo(Registro("Contabilizado"), False, "dd/MM/yy"), "1", "0") & "¬'" & ExtraeCampo(Registro("Pago"), "", "dd/MM/yy") & "¬'" & ExtraeCampo(Registro("Tarjeta"), "", "dd/MM/yy"))
                        Contador += 1
                        If Contador <= Me.Barra.Maximum Then
                            Me.Barra.Value = Contador
                            Me.lblDetalle.Text = "Transpasando Datos (Movimientos " & Contador & " de " & ds.Tables(0).Rows.Count & ")"
                            Application.DoEvents()
                        End If
                    Next

                End If

                ' The summary records when the export ran and the Desde and Hasta dates. It is
                ' built only after all three sections were written, so a failed export leaves the
                ' stored summary unchanged.
                Me.lblUltimo.Text = "Fecha: " + Format(Now, "dd/MM/yy HH:mm:ss") + " Transpasado Desde " + Format(dpDesde.Value, "dd/MM/yy") + " Hasta " + Format(dpHasta.Value, "dd/MM/yy")

                ' The registry is updated only when the export succeeds, so on the next load
                ' lblUltimo shows the most recent completed export.
                GuardarRegistro()

            Catch ex As Exception
                MsgBox("Error generando archivo de datos: " + ex.Message, MsgBoxStyle.Critical)
            Finally
                ' Closing the writer here flushes the file even when a section failed, so a
                ' partial file may remain on disk. The panel and the buttons are restored in every
                ' case.
                Datos.Close()

                Me.PanelActualizacion.Visible = False
                Me.btnAceptar.Enabled = True
                Me.btnCancelar.Enabled = True
            End Try

        End If


    End Sub

    Private Sub dlgTranspasoDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LeerRegistro()
    End Sub

    ''' <summary>
    ''' Opens the key with write access, or creates it if absent. On first use, GetValue returns the
    ''' "" defaults, so both the path and the summary start empty.
    ''' </summary>
    Private Sub LeerRegistro()

        Dim reg As RegistryKey

        reg = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\TranspasoDatos", True)

        If reg Is Nothing Then
            reg = Registry.CurrentUser.CreateSubKey("SOFTWARE\\Microsoft\\DiscoTPV\\TranspasoDatos")
        End If

        If Not reg Is Nothing Then
            Me.txtRuta.Text = reg.GetValue("Ruta", "")
            Me.lblUltimo.Text = reg.GetValue("Ultimo", "")
        End If

        reg.Close()

    End Sub
End Class
