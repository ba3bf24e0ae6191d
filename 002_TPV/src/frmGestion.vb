''' <summary>
''' Management window (GESTIÓN). An MDI container: the management windows that are made to live in
''' it (those that read Me.MdiParent or hide ControlBox on resize) open as its children through
''' AbrirForm, the dialogs open modally over it. It also carries the Configuración entries, which
''' Form1 shows only in the edition without GESTIÓN.
''' </summary>
Public Class frmGestion

    ''' <summary>
    ''' Runs before the window is first displayed, so the title and the edition-dependent menu are
    ''' already set when it appears.
    ''' </summary>
    Private Sub frmGestion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title carries the running application's product version from
        ' Application.ProductVersion, followed by a fixed suffix.
        Me.Text = "GESTIÓN COMERCIAL V. " & Application.ProductVersion & "  (QUAVORIA TECHNOLOGY)"
        ' Treatments belong to edition 5 only, as in frmClientes.
        Me.miTratamientos.Visible = (VersionTPV = 5)
    End Sub

    ''' <summary>
    ''' Makes the form a child of this window, with the given title, and shows it.
    ''' </summary>
    Public Sub AbrirForm(ByVal ventana As Form, ByVal titulo As String)
        ' Setting MdiParent requires this form to be an MDI container, otherwise WinForms throws.
        ' It is set before Show, so the window appears inside the client area from the start.
        ventana.MdiParent = Me
        ventana.Text = titulo
        ' Show is non-modal and returns at once, so the caller gets no result back from the child.
        ventana.Show()
    End Sub

    ''' <summary>
    ''' Retitles an open child. The Ventanas menu lists the children by their current title.
    ''' </summary>
    Public Sub CambiarNombreForm(ByVal ventana As Form, ByVal titulo As String)
        ' Only Text changes; the child keeps its parent, position and state.
        ventana.Text = titulo
    End Sub

    ''' <summary>
    ''' Modal path for dialogs and catalogue tables. Owner keeps the dialog above this window and
    ''' minimizes it along with it.
    ''' </summary>
    Private Sub AbrirDialogo(ByVal ventana As Form)
        ventana.Owner = Me
        ' ShowDialog blocks the calling menu handler and disables the other windows until the
        ' dialog closes.
        ventana.ShowDialog()
    End Sub

    Private Sub miClientes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miClientes.Click
        ' Every click builds a new instance, so choosing Clientes twice gives two independent
        ' child windows. The string is the child's title.
        AbrirForm(New frmClientes, "Clientes")
    End Sub

    Private Sub miProveedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miProveedores.Click
        AbrirForm(New frmProveedores, "Proveedores")
    End Sub

    Private Sub miTransportistas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTransportistas.Click
        AbrirForm(New frmTransportistas, "Transportistas")
    End Sub

    Private Sub miVendedores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVendedores.Click
        ' Vendedores and the catalogue entries that follow open modally through AbrirDialogo, so
        ' only one of them can be in use at a time.
        AbrirDialogo(New frmVendedores)
    End Sub

    Private Sub miFamilias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFamilias.Click
        AbrirDialogo(New frmFamilias)
    End Sub

    Private Sub miMarcas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMarcas.Click
        AbrirDialogo(New frmMarcas)
    End Sub

    Private Sub miSecciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSecciones.Click
        AbrirDialogo(New frmSecciones)
    End Sub

    Private Sub miDepartamentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDepartamentos.Click
        AbrirDialogo(New frmDepartamentos)
    End Sub

    Private Sub miColecciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miColecciones.Click
        AbrirDialogo(New dlgColecciones)
    End Sub

    Private Sub miDiseños_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDiseños.Click
        AbrirDialogo(New dlgDiseños)
    End Sub

    Private Sub miGruposTallas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miGruposTallas.Click
        AbrirDialogo(New dlgGruposTallas)
    End Sub

    Private Sub miGruposColores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miGruposColores.Click
        AbrirDialogo(New dlgGruposColores)
    End Sub

    Private Sub miTratamientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTratamientos.Click
        ' Reachable from the menu only in edition 5, because Load hides this item in other
        ' editions.
        AbrirDialogo(New dlgListadoTratamientos)
    End Sub

    Private Sub miAlmacenes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAlmacenes.Click
        AbrirDialogo(New dlgAlmacenes)
    End Sub

    Private Sub miPaises_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaises.Click
        AbrirDialogo(New dlgPaises)
    End Sub

    Private Sub miProvincias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miProvincias.Click
        AbrirDialogo(New dlgProvincias)
    End Sub

    Private Sub miPoblaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPoblaciones.Click
        AbrirDialogo(New dlgPoblaciones)
    End Sub

    Private Sub miTiposEtiqueta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposEtiqueta.Click
        AbrirDialogo(New dlgConfigEtiqueta)
    End Sub

    Private Sub miFacturacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFacturacion.Click
        ' Facturación and the other document windows open as non-modal children, so several can be
        ' open at once and arranged with Cascada or Mosaico.
        AbrirForm(New frmFacturar, "Facturación")
    End Sub

    Private Sub miVencimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVencimientos.Click
        AbrirDialogo(New dlgVencimientos)
    End Sub

    Private Sub miAlbaranes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAlbaranes.Click
        AbrirForm(New frmAlbaranes, "Albaranes")
    End Sub

    Private Sub miTicketsControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTicketsControl.Click
        AbrirForm(New frmTicketsControl, "Control de Tickets y Cierres de Caja")
    End Sub

    Private Sub miMailing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMailing.Click
        AbrirDialogo(New dlgFiltroMailingClientes)
    End Sub

    Private Sub miPedidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPedidos.Click
        ' Pedidos and Entradas open as children. frmEntradas is the window whose Guardar writes
        ' entry delivery notes and stock.
        AbrirForm(New frmPedidos, "Pedido de Material:")
    End Sub

    Private Sub miEntradas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEntradas.Click
        AbrirForm(New frmEntradas, "Albaranes de entrada de Material:")
    End Sub

    Private Sub miFacturasPro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFacturasPro.Click
        AbrirForm(New frmFacturacionPro, "Facturas de Proveedores")
    End Sub

    Private Sub miVencimCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miVencimCompra.Click
        AbrirDialogo(New dlgVencimCompra)
    End Sub

    Private Sub miLstVentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstVentas.Click
        ' The listings open as children through AbrirForm, which accepts any Form, so they can
        ' stay open beside the document windows.
        AbrirForm(New dlgListadoVentas, "Listado de Ventas")
    End Sub

    Private Sub miLstBeneficios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstBeneficios.Click
        AbrirForm(New dlgListadoBeneficios, "Listado de Ventas y Beneficios")
    End Sub

    Private Sub miLstEstadistVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstEstadistVenta.Click
        AbrirForm(New dlgEstadistVenta, "Estadisticas de Venta")
    End Sub

    Private Sub miLstRecaudacion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstRecaudacion.Click
        AbrirForm(New dlgListadoTicketsRecaudacion, "Listado de Recaudación de Tickets")
    End Sub

    Private Sub miLstCierres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstCierres.Click
        AbrirForm(New dlgListadoCierres, "Listado de Cierres")
    End Sub

    Private Sub miLstResumenCierres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstResumenCierres.Click
        AbrirForm(New dlgListadoResumenCierres, "Listado Resumen de Cierres")
    End Sub

    Private Sub miLstMovimientos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstMovimientos.Click
        AbrirForm(New dlgListadoMovimientos, "Listado de Movimientos")
    End Sub

    Private Sub miLstCobros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstCobros.Click
        AbrirForm(New dlgListadoCobros, "Listado de Cobros y Pagos")
    End Sub

    Private Sub miLstFacturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstFacturas.Click
        AbrirForm(New dlgListadoFacturas, "Listado de Facturas")
    End Sub

    Private Sub miLstFactMeses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstFactMeses.Click
        ' The monthly billing view also opens as a child window, titled per year by month.
        AbrirForm(New FichaFacturacionMeses, "Facturacion Anual por Meses")
    End Sub

    Private Sub miLstIVA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstIVA.Click
        AbrirForm(New dlgListadoIVASopRep, "Listado de IVA Soportado y Repercutido")
    End Sub

    Private Sub miLstAlbaranes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstAlbaranes.Click
        AbrirForm(New dlgListadoAlbaranes, "Listado de Albaranes")
    End Sub

    Private Sub miLstEntradas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstEntradas.Click
        AbrirForm(New dlgListadoEntradas, "Listado de Albaranes de Compra")
    End Sub

    Private Sub miLstFacturasCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstFacturasCompra.Click
        AbrirForm(New dlgListadoFacturasCompra, "Listado de Facturas de Compra")
    End Sub

    Private Sub miLstFactCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstFactCompra.Click
        AbrirForm(New dlgListadoFactCompra, "Listado de Facturas de Compra por Artículo")
    End Sub

    Private Sub miLstArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstArticulos.Click
        AbrirForm(New dlgListadoArticulos, "Listado de Articulos")
    End Sub

    Private Sub miLstStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstStock.Click
        AbrirForm(New dlgListadoStock, "Listado de Stock")
    End Sub

    Private Sub miLstMinimos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstMinimos.Click
        AbrirForm(New dlgListadoMinimos, "Listado de Artículos Bajo Minimos de Stock")
    End Sub

    Private Sub miLstTarifas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLstTarifas.Click
        AbrirForm(New dlgListadoTarifas, "Listado de Tarifas")
    End Sub

    Private Sub miContabilidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miContabilidad.Click
        ' The accounting transfer window opens as a non-modal child like the listings.
        AbrirForm(New dlgContabilidad, "Transpasos a Contabilidad")
    End Sub

    Private Sub miFichador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFichador.Click
        ' Time clock, terminal communication, exports, web generation, discounts and backups open
        ' as modal dialogs.
        AbrirDialogo(New dlgControlFichador)
    End Sub

    Private Sub miComTerminales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miComTerminales.Click
        AbrirDialogo(New dlgComTerminales)
    End Sub

    Private Sub miComRemoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miComRemoto.Click
        AbrirDialogo(New dlgComRemoto)
    End Sub

    Private Sub miExpTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExpTickets.Click
        AbrirDialogo(New dlgExportacionTickets)
    End Sub

    Private Sub miExpArticulos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExpArticulos.Click
        AbrirDialogo(New dlgExportacionVentas)
    End Sub

    Private Sub miGenerarWEB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miGenerarWEB.Click
        AbrirDialogo(New dlgGenerarWEB)
    End Sub

    Private Sub miAplicarDescuentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAplicarDescuentos.Click
        AbrirDialogo(New dlgAplicarDescuentos)
    End Sub

    Private Sub miCopias_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopias.Click
        AbrirDialogo(New dlgCopiasSeguridad)
    End Sub

    Private Sub miIdTerminales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miIdTerminales.Click
        ' Terminal identities and general configuration open modally, as do the other
        ' Configuración entries below.
        AbrirDialogo(New frmTerminales)
    End Sub

    Private Sub miConfigTPV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigTPV.Click
        AbrirDialogo(New frmConfiguracion)
    End Sub

    Private Sub miTiposIvaVenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposIvaVenta.Click
        ' The tax types, withholdings, payment methods and the series tables all go through
        ' AbrirDialogo.
        AbrirDialogo(New dlgTiposIVA)
    End Sub

    Private Sub miTiposIvaCompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposIvaCompra.Click
        AbrirDialogo(New dlgTiposIVACompra)
    End Sub

    Private Sub miTiposRetenciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTiposRetenciones.Click
        AbrirDialogo(New dlgTiposRetencionesIngresos)
    End Sub

    Private Sub miFormasPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFormasPago.Click
        AbrirDialogo(New dlgFpago)
    End Sub

    Private Sub miSeriesFacProveedor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesFacProveedor.Click
        AbrirDialogo(New dlgSeriesFacProveedores)
    End Sub

    Private Sub miSeriesAlbEntrada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesAlbEntrada.Click
        AbrirDialogo(New dlgSeriesAlbEntrada)
    End Sub

    Private Sub miSeriesFacCliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesFacCliente.Click
        AbrirDialogo(New dlgSeriesFacturacion)
    End Sub

    Private Sub miSeriesAlbSalida_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesAlbSalida.Click
        AbrirDialogo(New dlgSeriesAlbaranes)
    End Sub

    Private Sub miSeriesPedidos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSeriesPedidos.Click
        AbrirDialogo(New dlgSeriesPedidos)
    End Sub

    Private Sub miAsignarSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAsignarSeries.Click
        ' Series assignment, invoice headers and printer setup are modal as well.
        AbrirDialogo(New dlgConfigSeries)
    End Sub

    Private Sub miConfigCabeceras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigCabeceras.Click
        AbrirDialogo(New dlgCabeceraFactura)
    End Sub

    Private Sub miConfigImpresoras_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConfigImpresoras.Click
        AbrirDialogo(New dlgConfigImpresoras)
    End Sub

    Private Sub miSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSalir.Click
        ' Closing the MDI container first closes every child opened through AbrirForm. A child
        ' that cancels its own closing keeps this window open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same as Form1's Ejercicio Actual: the dialog opens on the stored year, or the current one.
    ''' </summary>
    Private Sub miEjercicioActual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEjercicioActual.Click
        Dim frm As frmEjercicio
        Dim Ds As DataSet
        Ds = New DataSet
        frm = New frmEjercicio
        ConsultaSQL("SELECT * FROM Ejercicio", Ds)
        ' Preloads the year before showing the dialog: the first column of the first Ejercicio
        ' row, with the current year passed as ExtraeCampo's fallback.
        If Ds.Tables(0).Rows.Count > 0 Then
            frm.upAño.Value = ExtraeCampo(Ds.Tables(0).Rows(0).Item(0), CStr(Now.Year))
        Else
            ' An empty Ejercicio table also starts the dialog on the current year.
            frm.upAño.Value = CStr(Now.Year)
        End If
        ' Shown through AbrirDialogo, so this handler waits until the year dialog is closed.
        AbrirDialogo(frm)
    End Sub

    Private Sub miCascada_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCascada.Click
        ' Cascade arranges only the MDI children opened through AbrirForm. Modal dialogs are not
        ' children and keep their own place.
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub miMosaico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miMosaico.Click
        ' TileHorizontal stacks the children one above the other, each spanning the full client
        ' width.
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub
End Class
