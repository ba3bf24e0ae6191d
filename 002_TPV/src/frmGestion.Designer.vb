<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGestion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuGestion As System.Windows.Forms.MainMenu
    Friend WithEvents miArchivos As System.Windows.Forms.MenuItem
    Friend WithEvents miClientes As System.Windows.Forms.MenuItem
    Friend WithEvents miProveedores As System.Windows.Forms.MenuItem
    Friend WithEvents miTransportistas As System.Windows.Forms.MenuItem
    Friend WithEvents miVendedores As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents miFamilias As System.Windows.Forms.MenuItem
    Friend WithEvents miMarcas As System.Windows.Forms.MenuItem
    Friend WithEvents miSecciones As System.Windows.Forms.MenuItem
    Friend WithEvents miDepartamentos As System.Windows.Forms.MenuItem
    Friend WithEvents miColecciones As System.Windows.Forms.MenuItem
    Friend WithEvents miDiseños As System.Windows.Forms.MenuItem
    Friend WithEvents miGruposTallas As System.Windows.Forms.MenuItem
    Friend WithEvents miGruposColores As System.Windows.Forms.MenuItem
    Friend WithEvents miTratamientos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents miAlmacenes As System.Windows.Forms.MenuItem
    Friend WithEvents miPaises As System.Windows.Forms.MenuItem
    Friend WithEvents miProvincias As System.Windows.Forms.MenuItem
    Friend WithEvents miPoblaciones As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposEtiqueta As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents miSalir As System.Windows.Forms.MenuItem
    Friend WithEvents miVentas As System.Windows.Forms.MenuItem
    Friend WithEvents miFacturacion As System.Windows.Forms.MenuItem
    Friend WithEvents miVencimientos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents miAlbaranes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents miTicketsControl As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents miMailing As System.Windows.Forms.MenuItem
    Friend WithEvents miCompras As System.Windows.Forms.MenuItem
    Friend WithEvents miPedidos As System.Windows.Forms.MenuItem
    Friend WithEvents miEntradas As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents miFacturasPro As System.Windows.Forms.MenuItem
    Friend WithEvents miVencimCompra As System.Windows.Forms.MenuItem
    Friend WithEvents miListados As System.Windows.Forms.MenuItem
    Friend WithEvents miLstVentas As System.Windows.Forms.MenuItem
    Friend WithEvents miLstBeneficios As System.Windows.Forms.MenuItem
    Friend WithEvents miLstEstadistVenta As System.Windows.Forms.MenuItem
    Friend WithEvents miLstRecaudacion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents miLstCierres As System.Windows.Forms.MenuItem
    Friend WithEvents miLstResumenCierres As System.Windows.Forms.MenuItem
    Friend WithEvents miLstMovimientos As System.Windows.Forms.MenuItem
    Friend WithEvents miLstCobros As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents miLstFacturas As System.Windows.Forms.MenuItem
    Friend WithEvents miLstFactMeses As System.Windows.Forms.MenuItem
    Friend WithEvents miLstIVA As System.Windows.Forms.MenuItem
    Friend WithEvents miLstAlbaranes As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents miLstEntradas As System.Windows.Forms.MenuItem
    Friend WithEvents miLstFacturasCompra As System.Windows.Forms.MenuItem
    Friend WithEvents miLstFactCompra As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents miLstArticulos As System.Windows.Forms.MenuItem
    Friend WithEvents miLstStock As System.Windows.Forms.MenuItem
    Friend WithEvents miLstMinimos As System.Windows.Forms.MenuItem
    Friend WithEvents miLstTarifas As System.Windows.Forms.MenuItem
    Friend WithEvents miUtilidades As System.Windows.Forms.MenuItem
    Friend WithEvents miContabilidad As System.Windows.Forms.MenuItem
    Friend WithEvents miFichador As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents miComTerminales As System.Windows.Forms.MenuItem
    Friend WithEvents miComRemoto As System.Windows.Forms.MenuItem
    Friend WithEvents miExpTickets As System.Windows.Forms.MenuItem
    Friend WithEvents miExpArticulos As System.Windows.Forms.MenuItem
    Friend WithEvents miGenerarWEB As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents miAplicarDescuentos As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents miCopias As System.Windows.Forms.MenuItem
    Friend WithEvents miConfiguracion As System.Windows.Forms.MenuItem
    Friend WithEvents miIdTerminales As System.Windows.Forms.MenuItem
    Friend WithEvents miEjercicioActual As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigTPV As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposIvaVenta As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposIvaCompra As System.Windows.Forms.MenuItem
    Friend WithEvents miTiposRetenciones As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents miFormasPago As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesFacProveedor As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesAlbEntrada As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesFacCliente As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesAlbSalida As System.Windows.Forms.MenuItem
    Friend WithEvents miSeriesPedidos As System.Windows.Forms.MenuItem
    Friend WithEvents miAsignarSeries As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigCabeceras As System.Windows.Forms.MenuItem
    Friend WithEvents miConfigImpresoras As System.Windows.Forms.MenuItem
    Friend WithEvents miVentanas As System.Windows.Forms.MenuItem
    Friend WithEvents miCascada As System.Windows.Forms.MenuItem
    Friend WithEvents miMosaico As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnuGestion = New System.Windows.Forms.MainMenu(Me.components)
        Me.miArchivos = New System.Windows.Forms.MenuItem
        Me.miClientes = New System.Windows.Forms.MenuItem
        Me.miProveedores = New System.Windows.Forms.MenuItem
        Me.miTransportistas = New System.Windows.Forms.MenuItem
        Me.miVendedores = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.miFamilias = New System.Windows.Forms.MenuItem
        Me.miMarcas = New System.Windows.Forms.MenuItem
        Me.miSecciones = New System.Windows.Forms.MenuItem
        Me.miDepartamentos = New System.Windows.Forms.MenuItem
        Me.miColecciones = New System.Windows.Forms.MenuItem
        Me.miDiseños = New System.Windows.Forms.MenuItem
        Me.miGruposTallas = New System.Windows.Forms.MenuItem
        Me.miGruposColores = New System.Windows.Forms.MenuItem
        Me.miTratamientos = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miAlmacenes = New System.Windows.Forms.MenuItem
        Me.miPaises = New System.Windows.Forms.MenuItem
        Me.miProvincias = New System.Windows.Forms.MenuItem
        Me.miPoblaciones = New System.Windows.Forms.MenuItem
        Me.miTiposEtiqueta = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.miSalir = New System.Windows.Forms.MenuItem
        Me.miVentas = New System.Windows.Forms.MenuItem
        Me.miFacturacion = New System.Windows.Forms.MenuItem
        Me.miVencimientos = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.miAlbaranes = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.miTicketsControl = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miMailing = New System.Windows.Forms.MenuItem
        Me.miCompras = New System.Windows.Forms.MenuItem
        Me.miPedidos = New System.Windows.Forms.MenuItem
        Me.miEntradas = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.miFacturasPro = New System.Windows.Forms.MenuItem
        Me.miVencimCompra = New System.Windows.Forms.MenuItem
        Me.miListados = New System.Windows.Forms.MenuItem
        Me.miLstVentas = New System.Windows.Forms.MenuItem
        Me.miLstBeneficios = New System.Windows.Forms.MenuItem
        Me.miLstEstadistVenta = New System.Windows.Forms.MenuItem
        Me.miLstRecaudacion = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.miLstCierres = New System.Windows.Forms.MenuItem
        Me.miLstResumenCierres = New System.Windows.Forms.MenuItem
        Me.miLstMovimientos = New System.Windows.Forms.MenuItem
        Me.miLstCobros = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.miLstFacturas = New System.Windows.Forms.MenuItem
        Me.miLstFactMeses = New System.Windows.Forms.MenuItem
        Me.miLstIVA = New System.Windows.Forms.MenuItem
        Me.miLstAlbaranes = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.miLstEntradas = New System.Windows.Forms.MenuItem
        Me.miLstFacturasCompra = New System.Windows.Forms.MenuItem
        Me.miLstFactCompra = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.miLstArticulos = New System.Windows.Forms.MenuItem
        Me.miLstStock = New System.Windows.Forms.MenuItem
        Me.miLstMinimos = New System.Windows.Forms.MenuItem
        Me.miLstTarifas = New System.Windows.Forms.MenuItem
        Me.miUtilidades = New System.Windows.Forms.MenuItem
        Me.miContabilidad = New System.Windows.Forms.MenuItem
        Me.miFichador = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.miComTerminales = New System.Windows.Forms.MenuItem
        Me.miComRemoto = New System.Windows.Forms.MenuItem
        Me.miExpTickets = New System.Windows.Forms.MenuItem
        Me.miExpArticulos = New System.Windows.Forms.MenuItem
        Me.miGenerarWEB = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.miAplicarDescuentos = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.miCopias = New System.Windows.Forms.MenuItem
        Me.miConfiguracion = New System.Windows.Forms.MenuItem
        Me.miIdTerminales = New System.Windows.Forms.MenuItem
        Me.miEjercicioActual = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.miConfigTPV = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.miTiposIvaVenta = New System.Windows.Forms.MenuItem
        Me.miTiposIvaCompra = New System.Windows.Forms.MenuItem
        Me.miTiposRetenciones = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.miFormasPago = New System.Windows.Forms.MenuItem
        Me.MenuItem18 = New System.Windows.Forms.MenuItem
        Me.miSeriesFacProveedor = New System.Windows.Forms.MenuItem
        Me.miSeriesAlbEntrada = New System.Windows.Forms.MenuItem
        Me.miSeriesFacCliente = New System.Windows.Forms.MenuItem
        Me.miSeriesAlbSalida = New System.Windows.Forms.MenuItem
        Me.miSeriesPedidos = New System.Windows.Forms.MenuItem
        Me.miAsignarSeries = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.miConfigCabeceras = New System.Windows.Forms.MenuItem
        Me.miConfigImpresoras = New System.Windows.Forms.MenuItem
        Me.miVentanas = New System.Windows.Forms.MenuItem
        Me.miCascada = New System.Windows.Forms.MenuItem
        Me.miMosaico = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'mnuGestion
        '
        Me.mnuGestion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miArchivos, Me.miVentas, Me.miCompras, Me.miListados, Me.miUtilidades, Me.miConfiguracion, Me.miVentanas})
        '
        'miArchivos
        '
        Me.miArchivos.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miClientes, Me.miProveedores, Me.miTransportistas, Me.miVendedores, Me.MenuItem1, Me.miFamilias, Me.miMarcas, Me.miSecciones, Me.miDepartamentos, Me.miColecciones, Me.miDiseños, Me.miGruposTallas, Me.miGruposColores, Me.miTratamientos, Me.MenuItem2, Me.miAlmacenes, Me.miPaises, Me.miProvincias, Me.miPoblaciones, Me.miTiposEtiqueta, Me.MenuItem3, Me.miSalir})
        Me.miArchivos.Text = "&Archivos"
        Me.miClientes.Text = "Clientes"
        Me.miProveedores.Text = "Proveedores"
        Me.miTransportistas.Text = "Transportistas"
        Me.miVendedores.Text = "Vendedores"
        Me.MenuItem1.Text = "-"
        Me.miFamilias.Text = "Familias"
        Me.miMarcas.Text = "Marcas"
        Me.miSecciones.Text = "Secciones"
        Me.miDepartamentos.Text = "Departamentos"
        Me.miColecciones.Text = "Colecciones"
        Me.miDiseños.Text = "Diseños"
        Me.miGruposTallas.Text = "Grupos de Tallas"
        Me.miGruposColores.Text = "Grupos de Colores"
        Me.miTratamientos.Text = "Tratamientos"
        Me.MenuItem2.Text = "-"
        Me.miAlmacenes.Text = "Almacenes"
        Me.miPaises.Text = "Países"
        Me.miProvincias.Text = "Provincias"
        Me.miPoblaciones.Text = "Poblaciones"
        Me.miTiposEtiqueta.Text = "Tipos de Etiqueta"
        Me.MenuItem3.Text = "-"
        Me.miSalir.Text = "&Salir"
        '
        'miVentas
        '
        Me.miVentas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miFacturacion, Me.miVencimientos, Me.MenuItem4, Me.miAlbaranes, Me.MenuItem5, Me.miTicketsControl, Me.MenuItem6, Me.miMailing})
        Me.miVentas.Text = "&Ventas"
        Me.miFacturacion.Text = "Facturación"
        Me.miVencimientos.Text = "Vencimientos"
        Me.MenuItem4.Text = "-"
        Me.miAlbaranes.Text = "Albaranes"
        Me.MenuItem5.Text = "-"
        Me.miTicketsControl.Text = "Control de Tickets y Cierres de Caja"
        Me.MenuItem6.Text = "-"
        Me.miMailing.Text = "Mailing Clientes"
        '
        'miCompras
        '
        Me.miCompras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miPedidos, Me.miEntradas, Me.MenuItem7, Me.miFacturasPro, Me.miVencimCompra})
        Me.miCompras.Text = "&Compras"
        Me.miPedidos.Text = "Pedidos de Material"
        Me.miEntradas.Text = "Albaranes de Entrada"
        Me.MenuItem7.Text = "-"
        Me.miFacturasPro.Text = "Facturas de Proveedores"
        Me.miVencimCompra.Text = "Vencimientos en Facturas de Compra"
        '
        'miListados
        '
        Me.miListados.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miLstVentas, Me.miLstBeneficios, Me.miLstEstadistVenta, Me.miLstRecaudacion, Me.MenuItem8, Me.miLstCierres, Me.miLstResumenCierres, Me.miLstMovimientos, Me.miLstCobros, Me.MenuItem9, Me.miLstFacturas, Me.miLstFactMeses, Me.miLstIVA, Me.miLstAlbaranes, Me.MenuItem10, Me.miLstEntradas, Me.miLstFacturasCompra, Me.miLstFactCompra, Me.MenuItem11, Me.miLstArticulos, Me.miLstStock, Me.miLstMinimos, Me.miLstTarifas})
        Me.miListados.Text = "&Listados"
        Me.miLstVentas.Text = "Ventas"
        Me.miLstBeneficios.Text = "Ventas y Beneficios"
        Me.miLstEstadistVenta.Text = "Estadísticas de Venta"
        Me.miLstRecaudacion.Text = "Recaudación de Tickets"
        Me.MenuItem8.Text = "-"
        Me.miLstCierres.Text = "Cierres"
        Me.miLstResumenCierres.Text = "Resumen de Cierres"
        Me.miLstMovimientos.Text = "Movimientos"
        Me.miLstCobros.Text = "Cobros y Pagos"
        Me.MenuItem9.Text = "-"
        Me.miLstFacturas.Text = "Facturas"
        Me.miLstFactMeses.Text = "Facturación Anual por Meses"
        Me.miLstIVA.Text = "IVA Soportado y Repercutido"
        Me.miLstAlbaranes.Text = "Albaranes"
        Me.MenuItem10.Text = "-"
        Me.miLstEntradas.Text = "Albaranes de Compra"
        Me.miLstFacturasCompra.Text = "Facturas de Compra"
        Me.miLstFactCompra.Text = "Facturas de Compra por Artículo"
        Me.MenuItem11.Text = "-"
        Me.miLstArticulos.Text = "Artículos"
        Me.miLstStock.Text = "Stock"
        Me.miLstMinimos.Text = "Artículos Bajo Mínimos de Stock"
        Me.miLstTarifas.Text = "Tarifas"
        '
        'miUtilidades
        '
        Me.miUtilidades.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miContabilidad, Me.miFichador, Me.MenuItem12, Me.miComTerminales, Me.miComRemoto, Me.miExpTickets, Me.miExpArticulos, Me.miGenerarWEB, Me.MenuItem13, Me.miAplicarDescuentos, Me.MenuItem14, Me.miCopias})
        Me.miUtilidades.Text = "&Utilidades"
        Me.miContabilidad.Text = "Traspaso a Contabilidad"
        Me.miFichador.Text = "Control del Fichador"
        Me.MenuItem12.Text = "-"
        Me.miComTerminales.Text = "Comunicación con Terminales"
        Me.miComRemoto.Text = "Comunicación con Servidor Remoto"
        Me.miExpTickets.Text = "Exportación de Tickets"
        Me.miExpArticulos.Text = "Exportación de Artículos"
        Me.miGenerarWEB.Text = "Generar WEB"
        Me.MenuItem13.Text = "-"
        Me.miAplicarDescuentos.Text = "Aplicar Descuentos a Artículos"
        Me.MenuItem14.Text = "-"
        Me.miCopias.Text = "Copias de Seguridad"
        '
        'miConfiguracion
        '
        Me.miConfiguracion.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miIdTerminales, Me.miEjercicioActual, Me.MenuItem15, Me.miConfigTPV, Me.MenuItem16, Me.miTiposIvaVenta, Me.miTiposIvaCompra, Me.miTiposRetenciones, Me.MenuItem17, Me.miFormasPago, Me.MenuItem18, Me.miSeriesFacProveedor, Me.miSeriesAlbEntrada, Me.miSeriesFacCliente, Me.miSeriesAlbSalida, Me.miSeriesPedidos, Me.miAsignarSeries, Me.MenuItem19, Me.miConfigCabeceras, Me.miConfigImpresoras})
        Me.miConfiguracion.Text = "C&onfiguración"
        Me.miIdTerminales.Text = "Identificacion Terminales"
        Me.miEjercicioActual.Text = "Ejercicio Actual"
        Me.MenuItem15.Text = "-"
        Me.miConfigTPV.Text = "Configuracion General del TPV"
        Me.MenuItem16.Text = "-"
        Me.miTiposIvaVenta.Text = "Tipos de IVA (Ventas)"
        Me.miTiposIvaCompra.Text = "Tipos de IVA (Compras)"
        Me.miTiposRetenciones.Text = "Tipos de Retenciones en Ingresos"
        Me.MenuItem17.Text = "-"
        Me.miFormasPago.Text = "Configurar Formas de Pago"
        Me.MenuItem18.Text = "-"
        Me.miSeriesFacProveedor.Text = "Series de Facturación  de Proveedores"
        Me.miSeriesAlbEntrada.Text = "Series de Albaranes de Entrada"
        Me.miSeriesFacCliente.Text = "Series de Facturacion a Clientes"
        Me.miSeriesAlbSalida.Text = "Series de Albaranes de Salida"
        Me.miSeriesPedidos.Text = "Series de Pedidos"
        Me.miAsignarSeries.Text = "Asignar Series de Facturación"
        Me.MenuItem19.Text = "-"
        Me.miConfigCabeceras.Text = "Configurar Cabecera en Documentos de Venta"
        Me.miConfigImpresoras.Text = "Configurar Impresoras"
        '
        'miVentanas
        '
        Me.miVentanas.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miCascada, Me.miMosaico})
        Me.miVentanas.MdiList = True
        Me.miVentanas.Text = "V&entanas"
        Me.miCascada.Text = "Cascada"
        Me.miMosaico.Text = "Mosaico"
        '
        'frmGestion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 553)
        Me.IsMdiContainer = True
        Me.Menu = Me.mnuGestion
        Me.Name = "frmGestion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestión"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
End Class
