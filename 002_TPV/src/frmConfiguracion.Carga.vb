' Fills every control of the configuration form from the global Ticket settings and from the
' CodPropio, Subcuentas, ConfPuntosPorCantidad, Decimales and Configuracion tables, each read
' through ConsultaSQL into one shared DataSet. Frmconfiguracion_Load drives the whole process. It
' first calls AplicarCambiosVersion to strip tab pages for edition 5, then copies the values, then
' removes more tab pages according to TipoVersionTPV and VersionTPV. CargarImagen is called only
' when the stored image column holds a value. It decodes the stored bytes and shows a copy scaled
' to fit the Imagen control.
Imports System.IO

Partial Public Class frmConfiguracion
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads. Each table is read into the same Data variable just before
    ''' its own block uses Tables(0), so the blocks depend on this call order.
    ''' </summary>
    Private Sub frmConfiguracion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Data As New DataSet

        Dim dRow As DataRow

        ' Called before any control is filled, so that edition 5 loses its unused tab pages first.
        Call AplicarCambiosVersion()

        Call CambiarEstilo(Me)
        ' The ticket, drawer, cutter, header and customer display fields below are plain copies of
        ' the values held in Ticket.
        chVenta.Checked = Ticket.VentanaVenta
        chTicket.Checked = Ticket.Ticket
        chVendedor.Checked = Ticket.Vendedor
        chCajon.Checked = Ticket.Cajon
        chCortar.Checked = Ticket.Cortador
        chFechaHora.Checked = Ticket.FechaHora
        ckDetalle.Checked = Ticket.Detallado
        txtCajon1.Text = Ticket.CodCajon1
        txtCajon2.Text = Ticket.CodCajon2
        txtCajon3.Text = Ticket.CodCajon3
        txtCajon4.Text = Ticket.CodCajon4
        txtCajon5.Text = Ticket.CodCajon5
        txtCajon6.Text = Ticket.CodCajon6
        txtCajon7.Text = Ticket.CodCajon7
        txtCajon8.Text = Ticket.CodCajon8
        txtCajon9.Text = Ticket.CodCajon9
        txtCajon10.Text = Ticket.CodCajon10
        txtCortar1.Text = Ticket.Corta1
        txtCortar2.Text = Ticket.Corta2
        txtCortar3.Text = Ticket.Corta3
        txtCortar4.Text = Ticket.Corta4
        txtCabLin1.Text = Ticket.CabLin1
        txtCabLin2.Text = Ticket.CabLin2
        txtCabLin3.Text = Ticket.CabLin3
        txtCabLin4.Text = Ticket.CabLin4
        txtCabLin5.Text = Ticket.CabLin5
        txtCabLin6.Text = Ticket.CabLin6
        txtCabLin7.Text = Ticket.CabLin7
        txtDespedida.Text = Ticket.Despedida
        txtPublicidad.Text = Ticket.Publicidad
        ckPrecioAutomatico.Checked = rellenarAutoPrecioVenta
        ckVisor.Checked = Ticket.Visor
        txtBorrarVisor1.Text = Ticket.BorrarVisor1
        txtBorrarVisor2.Text = Ticket.BorrarVisor2
        txtBorrarVisor3.Text = Ticket.BorrarVisor3
        txtBorrarVisor4.Text = Ticket.BorrarVisor4
        txtBorrarVisor5.Text = Ticket.BorrarVisor5
        txtBorrarVisor6.Text = Ticket.BorrarVisor6
        ckDemoVisor.Checked = Ticket.MostrarDemoVisor
        txtDemoVisor1.Text = Ticket.DemoVisor1
        txtDemoVisor2.Text = Ticket.DemoVisor2
        txtDemoVisor3.Text = Ticket.DemoVisor3
        txtDemoVisor4.Text = Ticket.DemoVisor4
        txtDemoVisor5.Text = Ticket.DemoVisor5
        txtDemoVisor6.Text = Ticket.DemoVisor6
        ' FindStringExact returns -1 when the stored port is not among the items, which leaves the
        ' display port combo with no selection.
        cmbPuerto.SelectedIndex = cmbPuerto.FindStringExact(Ticket.PuertoVisor)
        ckLinea1.Checked = Ticket.Lin1Visor
        txtLin1a.Text = Ticket.Lin1VisorA
        txtLin1b.Text = Ticket.Lin1VisorB
        txtLin2a.Text = Ticket.Lin2VisorA
        txtLin2b.Text = Ticket.Lin2VisorB
        ckImagen.Checked = Ticket.verImagen
        txtNumLinFin.Text = Ticket.LinFin
        txtTotal.Text = Ticket.LineaTotal
        ckPuntosPorCantidad.Checked = Ticket.PuntosPorCantidad
        ckMostrarMesasGraficas.Checked = Ticket.MesasGraficas
        ' Reads only the image column. CargarImagen then queries configuracion again to get the
        ' full row.
        ConsultaSQL("Select imagen from configuracion", Data)
        If Data.Tables(0).Rows.Count > 0 Then
            ' ExtraeCampo receives Nothing as its second argument here. The image is decoded only
            ' when the result is not Nothing.
            If Not ExtraeCampo(Data.Tables(0).Rows(0).Item(0), Nothing) Is Nothing Then
                CargarImagen()
            End If

        End If


        ckCajaaCero.Checked = Ticket.CajaACeroCierre
        txtCambioCierre.Text = Ticket.CambioCierre
        ckPantallaCambio.Checked = Ticket.PantallaCambioCierre

        ' The PDA label and port combo are enabled only while the PDA check box is ticked,
        ' matching its loaded value.
        ckUsarPDA.Checked = Ticket.PDA
        lblPuertoPDA.Enabled = ckUsarPDA.Checked
        cmbPuertoPDA.Enabled = ckUsarPDA.Checked
        cmbPuertoPDA.SelectedIndex = cmbPuertoPDA.FindStringExact(Ticket.PuertoPDA)
        ' Unlike the display port, an unknown or empty PDA port falls back to the first item in
        ' the list.
        If cmbPuertoPDA.SelectedIndex < 0 Then
            cmbPuertoPDA.SelectedIndex = 0
        End If

        RellenaCombo()

        ConsultaSQL("SELECT * FROM CodPropio", Data)

        If Data.Tables(0).Rows.Count > 0 Then

            ' Every row writes to the same controls, so if the table has several rows, the last
            ' one wins. The same holds for each For Each loop below.
            For Each dRow In Data.Tables(0).Rows

                ckHabilitar.Checked = ExtraeCampo(dRow.Item("Habilitar"))
                ckPrefijo.Checked = ExtraeCampo(dRow.Item("Prefijo"))
                txtPrefijo.Text = ExtraeCampo(dRow.Item("TextoPrefijo"), "")
                ckFamilia.Checked = ExtraeCampo(dRow.Item("Familia"))
                ckMarca.Checked = ExtraeCampo(dRow.Item("Marca"))
                ckCodigoArticulo.Checked = ExtraeCampo(dRow.Item("CodArticulo"))
                ckNumIndependiente.Checked = ExtraeCampo(dRow.Item("NumIndependiente"))

            Next
        End If

        ' When Subcuentas has no rows, only txtDigitos gets a value, taken from DigitosSubCuenta.
        ' The other account boxes keep their designer contents.
        ConsultaSQL("SELECT * FROM Subcuentas", Data)

        If Data.Tables(0).Rows.Count > 0 Then

            For Each dRow In Data.Tables(0).Rows

                txtSubEmitidas.Text = ExtraeCampo(dRow.Item("SubEmitidas"), "")
                txtSubRecibidas.Text = ExtraeCampo(dRow.Item("SubRecibidas"), "")
                txtSubTicketE.Text = ExtraeCampo(dRow.Item("SubTicketE"), "")
                txtSubTicketT.Text = ExtraeCampo(dRow.Item("SubTicketT"), "")
                txtDigitos.Text = ExtraeCampo(dRow.Item("Digitos"), 7)
                txtSubCierres.Text = ExtraeCampo(dRow.Item("SubCierres"), "")
                ' Accounting by ticket ("T", also passed when the field is absent) hides the
                ' closings group. Any other value, for example "C", selects closings and hides the
                ' ticket account group. At most one of the two groups is hidden.
                If ExtraeCampo(dRow.Item("TipoContabilidad"), "T") = "T" Then
                    opTickets.Checked = True
                    gbCierres.Visible = False
                Else
                    opCierres.Checked = True
                    gbSubTickets.Visible = False
                End If

                ' The expense mode decides the caption of lblTipoSubcuenta. "G" gives the expense
                ' account label, and anything else gives the bank account label.
                If ExtraeCampo(dRow.Item("TipoContabilidadGastos"), "G") = "G" Then
                    opGastosGasto.Checked = True
                    lblTipoSubcuenta.Text = "Subcuenta de Gasto:"
                Else
                    opGastosBanco.Checked = True
                    lblTipoSubcuenta.Text = "Subcuenta de Banco:"
                End If

            Next
        Else
            txtDigitos.Text = CStr(DigitosSubCuenta)
        End If

        ' Loads the loyalty points settings. When the table is empty, the points boxes are left
        ' untouched.
        ConsultaSQL("SELECT * FROM ConfPuntosPorCantidad", Data)

        If Data.Tables(0).Rows.Count > 0 Then

            For Each dRow In Data.Tables(0).Rows

                txtPuntos1.Text = ExtraeCampo(dRow.Item("Puntos"), "0")
                txtCantidad1.Text = ExtraeCampo(dRow.Item("Cantidad"), "0")
                txtDescontarPorcentaje.Text = ExtraeCampo(dRow.Item("DescontarPorcentaje"), "0")
                txtPuntosPorcentaje.Text = ExtraeCampo(dRow.Item("PuntosPorcentaje"), "0")
                txtMaximoPorcentaje.Text = ExtraeCampo(dRow.Item("MaximoPOrcentaje"), "0")
                txtDescontarCantidad.Text = ExtraeCampo(dRow.Item("DescontarCantidad"), "0")
                txtPuntosCantidad.Text = ExtraeCampo(dRow.Item("PuntosCantidad"), "0")
                txtMaximoCantidad.Text = ExtraeCampo(dRow.Item("MaximoCantidad"), "0")
                ' The two radio buttons are set from the same field with opposite values, so
                ' exactly one of the percentage or quantity modes ends up checked.
                rbPorcentaje.Checked = ExtraeCampo(dRow.Item("UsarPorPorcentaje"), True)
                rbCantidad.Checked = Not (ExtraeCampo(dRow.Item("UsarPorPorcentaje"), True))
                txtImporteMinimo.Text = ExtraeCampo(dRow.Item("MinTicket"), "0")
                ckCaducidad.Checked = ExtraeCampo(dRow.Item("Caducidad"), False)
                txtMesesCaducidad.Text = ExtraeCampo(dRow.Item("MesesCaducidad"), "0")
            Next

        End If

        ' Sale and purchase decimals default to "2" both when the table is empty and in the value
        ' passed to ExtraeCampo for each field.
        ConsultaSQL("SELECT * FROM Decimales", Data)

        If Data.Tables(0).Rows.Count > 0 Then
            For Each dRow In Data.Tables(0).Rows
                txtVenta.Text = ExtraeCampo(dRow.Item("DecimVenta"), "2")
                txtCompra.Text = ExtraeCampo(dRow.Item("DecimCompra"), "2")
            Next
        Else
            txtVenta.Text = "2"
            txtCompra.Text = "2"
        End If

        ' The main configuration row covers price updates, terminal update mode and connection
        ' data, article uniqueness checks, margin, time clock and invoice options.
        ConsultaSQL("SELECT * FROM Configuracion", Data)


        If Data.Tables(0).Rows.Count > 0 Then


            For Each dRow In Data.Tables(0).Rows


                ckActualizarPrecios.Checked = ExtraeCampo(dRow.Item("ActualizarPrecios"), False)
                ckIAE.Checked = ExtraeCampo(dRow.Item("IAE"), False)
                ' opInternet and opFicheros are both driven by ActuTermFichero with opposite
                ' values. opRemoto reads its own field between them.
                opInternet.Checked = Not ExtraeCampo(dRow.Item("ActuTermFichero"), False)
                opRemoto.Checked = ExtraeCampo(dRow.Item("ActuTermRemoto"), False)
                txtServidor.Text = ExtraeCampo(dRow.Item("servidor"), "")
                txtBaseDatos.Text = ExtraeCampo(dRow.Item("basedatos"), "")
                txtUsuario.Text = ExtraeCampo(dRow.Item("usuario"), "")
                txtPass.Text = ExtraeCampo(dRow.Item("pass"), "")
                opFicheros.Checked = ExtraeCampo(dRow.Item("ActuTermFichero"), False)
                ckNomArticulo.Checked = ExtraeCampo(dRow.Item("UniNomArt"), True)
                ckDescArticulo.Checked = ExtraeCampo(dRow.Item("UniDescArt"), True)
                ckRefFab.Checked = ExtraeCampo(dRow.Item("UniRefFab"), True)
                ckBeneficioDef.Checked = ExtraeCampo(dRow.Item("BeneficioDef"), False)
                txtBeneficio.Text = ExtraeCampo(dRow.Item("Beneficio"), 0)
                ckFicharJornada.Checked = ExtraeCampo(dRow.Item("FicharJornada"), False)
                ckFicharCambio.Checked = ExtraeCampo(dRow.Item("FicharCambio"), False)
                ckCascada.Checked = ExtraeCampo(dRow.Item("DescuentoCascada"), False)
                txtBloqFichador.Text = ExtraeCampo(dRow.Item("BloqTPVFichador"), 30)
                ckDescargarManualmente.Checked = ExtraeCampo(dRow.Item("DescargaManual"), False)

                ' A true FacPro1Iva selects the single VAT option. False or missing selects
                ' several VAT rates.
                If ExtraeCampo(dRow.Item("FacPro1Iva"), False) Then
                    opIvaUnico.Checked = True
                Else
                    opVariosIvas.Checked = True
                End If

                ' NombreArtFac equal to 1 prints the article name on invoices. Any other stored
                ' value selects the description.
                If ExtraeCampo(dRow.Item("NombreArtFac"), 1) = 1 Then
                    opNombreArtFac.Checked = True
                Else
                    opDescripcionArtFac.Checked = True
                End If

                ckIntroRefFabEntradas.Checked = ExtraeCampo(dRow.Item("IntroRefFabEntradas"), False)

            Next
        Else
            ' Defaults used when Configuracion is empty. The three uniqueness checks are on, the
            ' margin is blank, and the time clock lock is 30.
            ckActualizarPrecios.Checked = False
            ckIAE.Checked = False
            ckNomArticulo.Checked = True
            ckDescArticulo.Checked = True
            ckRefFab.Checked = True
            ckBeneficioDef.Checked = False
            txtBeneficio.Text = ""
            txtBloqFichador.Text = 30


        End If

        ' Called after all the display fields above are filled.
        GeneraTablaVisor()

        'Ocultar opciones no disponibles para la version 4 de TPV
        If TipoVersionTPV = 4 Then
            ' Edition type 4 loses the ticket, ticket image, display, closing, time clock, PDA and
            ' terminal update pages.
            TabControl1.TabPages.Remove(tbTicket)
            TabControl1.TabPages.Remove(tbImagenTicket)
            TabControl1.TabPages.Remove(tbVisor)
            TabControl1.TabPages.Remove(tpCierre)
            TabControl1.TabPages.Remove(tpFichador)
            TabControl1.TabPages.Remove(tpPDA)
            TabControl1.TabPages.Remove(tbTActuTerminal)
        End If

        ' The points program page stays only for VersionTPV values 1, 2, 5 and 6. For example, 5
        ' keeps it, while 3 or 7 remove it.
        If VersionTPV = 3 Or VersionTPV = 4 Or VersionTPV > 6 Then
            TabControl1.TabPages.Remove(tpProgPuntos)
        End If


        ' Table layout design is shown only when VersionTPV is 3.
        If VersionTPV <> 3 Then
            TabControl1.TabPages.Remove(tpDisenoMesas)
        End If


    End Sub


    ''' <summary>
    ''' Hides the pages and controls that edition type 5 (TipoVersionTPV) does not use. This runs
    ''' before the load code, so none of those pages is visible when the form first appears.
    ''' </summary>
    Private Sub AplicarCambiosVersion()
        If TipoVersionTPV = 5 Then
            TabControl1.TabPages.Remove(tbTActuTerminal)
            TabControl1.TabPages.Remove(tbAlmacen)
            TabControl1.TabPages.Remove(tpDisenoMesas)
            TabControl1.TabPages.Remove(tpFichador)
            TabControl1.TabPages.Remove(tpPDA)
            TabControl1.TabPages.Remove(tbFacturacion)
            TabControl1.TabPages.Remove(tpProgPuntos)

            ' Inside the remaining pages, edition 5 also hides the received invoices account box
            ' with its label and two group boxes.
            Label14.Visible = False
            txtSubRecibidas.Visible = False
            GroupBox8.Visible = False
            GroupBox9.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Decodes the image stored in the first Configuracion row into Imagen1 and shows a scaled copy
    ''' in Imagen. On any failure, both are left as Nothing.
    ''' </summary>
    Private Sub CargarImagen()


        Dim Data As New DataSet
        Dim b() As Byte = Nothing


        ConsultaSQL("SELECT * FROM configuracion ", Data)
        If Data.Tables(0).Rows.Count > 0 Then

            ' Lets pending window messages run before the image is decoded.
            Application.DoEvents()

            Try
                Dim bArray As Integer
                Dim bit As Bitmap
                Dim bit1 As Bitmap
                Dim g As Graphics
                bArray = Nothing
                ' A DBNull or non-byte value makes this assignment throw, which sends control to
                ' the Catch block.
                b = Data.Tables(0).Rows(0).Item("Imagen")

                bArray = b.GetUpperBound(0)

                ' The stream is not closed, and Image.FromStream needs its stream open for as long
                ' as the image is used.
                Dim ms As New MemoryStream(b)


                ' Defino relacion de aspecto
                Dim lngRelaciorAspecto As Single

                ' Imagen1 keeps the full-size decoded image. Only the scaled copy below is
                ' assigned to the control.
                Imagen1 = Image.FromStream(ms)

                ' The smaller of the height and width ratios is taken, so the scaled image fits
                ' inside Imagen and keeps its proportions. For a 200x100 control and a 400x100
                ' image, the ratios are 1 and 0.5, so 0.5 gives a 200x50 bitmap.
                If Imagen.Height / Imagen1.Height < Imagen.Width / Imagen1.Width Then
                    lngRelaciorAspecto = Single.Parse(Imagen.Height / Imagen1.Height)
                Else
                    lngRelaciorAspecto = Single.Parse(Imagen.Width / Imagen1.Width)
                End If

                bit1 = New Bitmap(Imagen1)
                ' Creates a new bitmap whose size is the source size multiplied by the chosen
                ' ratio. The source copy is then drawn onto it and disposed.
                bit = New Bitmap(CInt(bit1.Width * lngRelaciorAspecto), CInt(bit1.Height * lngRelaciorAspecto))
                g = Graphics.FromImage(bit)
                g.DrawImage(bit1, 0, 0, bit.Width + 1, bit.Height + 1)
                g.Dispose()
                bit1.Dispose()


                Imagen.Image = bit
                Imagen.Show()

            Catch ex As Exception

                ' Any error while reading, decoding or scaling shows this message and clears both
                ' the stored image and the displayed one.
                MsgBox("No se ha podido cargar la imagen del articulo", MsgBoxStyle.Information)
                Imagen1 = Nothing
                Imagen.Image = Nothing

            End Try
        Else
            Imagen1 = Nothing
            Imagen.Image = Nothing

        End If


        ' Keeps Imagen1 and Imagen.Image consistent. If either one is missing, both are cleared.
        If Imagen1 Is Nothing Or Imagen.Image Is Nothing Then

            Imagen.Image = Nothing
            Imagen1 = Nothing
            Exit Sub
        End If


    End Sub
End Class
