-- TPVStandar: the tables of the TPV, created empty (the installer adds the default rows).
-- Instalacion.vb sends this whole file as one batch, so it holds only plain statements.

CREATE TABLE ActualizacionDB (
    Version varchar(50),
    Fecha   datetime
);

CREATE TABLE Albaranes (
    Serie            varchar(50),
    CodAlbaran       varchar(50),
    AlbaranProveedor varchar(50),
    CodProveedor     varchar(50),
    Fecha            datetime,
    Observaciones    varchar(2000),
    Factura          varchar(50),
    AlbaranTerm      varchar(50),
    SerieFactura     varchar(50),
    NTemporada       varchar(50),
    Total            float,
    ValorIva         float,
    ValorRecargo     float,
    dto1             float,
    dto2             float,
    SinPedido        bit
);

CREATE TABLE AlbaranesDevolucion (
    CodAlbaran       varchar(50),
    Fecha            datetime,
    CodTransportista varchar(50),
    NTemporada       varchar(50)
);

CREATE TABLE AlbaranesDevolucionLineas (
    CodAlbaran  varchar(50),
    CodArticulo varchar(50),
    Talla       varchar(50),
    Color       varchar(50),
    Cantidad    float,
    Importe     float
);

CREATE TABLE AlbaranesLineas (
    Serie            varchar(50),
    CodAlbaran       varchar(50),
    CdLinea          int,
    CodigoBarras     varchar(50),
    Cantidad         float,
    CodArticulo      varchar(50),
    Concepto         varchar(255),
    GrupoTallas      varchar(50),
    Talla            varchar(50),
    GrupoColores     varchar(50),
    Color            varchar(50) DEFAULT '',
    CodAlmacen       varchar(50),
    UsarPeso         bit,
    Peso             float,
    CostePeso        float,
    Precio           float,
    Descuento        float,
    Importe          float,
    CodEnvase        varchar(50),
    UsarPrecios      bit,
    IndicePrecios    int,
    CodPrecio        varchar(50),
    Beneficio        float,
    PVP              float,
    CantidadSinCargo float
);

CREATE TABLE AlbaranesLineasS (
    CodAlbaran  varchar(50),
    CdLinea     int,
    CodigoRef   varchar(50),
    CodArticulo varchar(50),
    Cantidad    float,
    Concepto    varchar(255),
    CodAlmacen  varchar(50),
    Precio      float,
    Importe     float,
    GrupoTallas varchar(50),
    Talla       varchar(50),
    CodEnvase   varchar(50),
    CodPrecio   varchar(50)
);

CREATE TABLE AlbaranesS (
    Codigo        varchar(50),
    Cliente       varchar(50),
    Fecha         datetime,
    Facturado     varchar(50),
    Factura       varchar(50),
    Observaciones varchar(2000),
    Transpaso     bit,
    AlbaranTerm   varchar(50),
    ProvTerm      varchar(50),
    CodTerminal   varchar(50),
    AlmTerm       varchar(50),
    aeliminar     bit
);

CREATE TABLE Almacen (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE Almacenes (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE Articulos (
    CodArticulo        varchar(50),
    Nombre             varchar(255),
    Descripcion        varchar(255),
    CodigoFam          varchar(50),
    Observaciones      varchar(2000),
    Coste              float,
    PVP                float,
    Beneficio          float,
    Impuestos          float,
    RecargoVenta       float,
    Precio             float,
    Compuesto          bit,
    LstCompuesto       varchar(2000),
    CodigoBarras       varchar(50),
    CodigoMarca        varchar(50),
    RefFab             varchar(50),
    PVP1               float,
    PVP2               float,
    PVP3               float,
    PrecioActual       int,
    Recargo            float,
    ImpuestosR         float,
    CosteR             float,
    ConRecargo         bit,
    PrecioR            float,
    Descatalogado      bit,
    PedirCantidad      bit,
    PedirPrecio        bit,
    PedirDescripcion   bit,
    Detalle            varchar(2000),
    GrupoTallas        varchar(50),
    UsarTallas         bit,
    GrupoColores       varchar(50),
    CFondoBoton        int,
    CTextoBoton        int,
    UsarEnvases        bit,
    ACocina            bit,
    IAE                varchar(50),
    RutaEtiq           varchar(255),
    TipoEtiq           varchar(50),
    PasarAWeb          bit,
    FechaAlta          datetime,
    FechaBaja          datetime,
    CostePeso          float,
    Peso               float,
    UsarPeso           bit,
    AlInicioWeb        bit,
    EstrellaWeb        bit,
    PrecioWeb          float,
    UsarPrecios        bit,
    Servicio           bit,
    Noche              bit,
    CodigoDepartamento varchar(50),
    CodigoSeccion      varchar(50),
    CodigoTemporada    varchar(50),
    Coleccion          varchar(50),
    Diseño             varchar(50),
    Familia            varchar(50),
    Seccion            varchar(50),
    GrupoArticulo      varchar(50),
    Tipo               varchar(50),
    Sexo               varchar(50),
    TipoIvaVenta       float,
    Regalar            bit,
    CantidadRegalar    float
);

CREATE TABLE ArticulosTratamientos (
    cdTratamiento varchar(50),
    Cantidad      float,
    cdArticulo    varchar(50),
    Cobrar        bit
);

CREATE TABLE BaremosGastosWeb (
    Codigo   varchar(50),
    CodGasto varchar(50),
    Desde    float,
    Hasta    float,
    Precio   float
);

CREATE TABLE CabTicket (
    NTicket           varchar(50),
    Total             float,
    Cambio            float,
    Entrega           float,
    Pago              int,
    Tarjeta           varchar(50),
    Fecha_Hora        datetime,
    Cliente           varchar(50),
    Detallado         bit,
    Contabilizado     bit,
    Vendedor          varchar(50),
    CodMesa           varchar(50),
    NomMesa           varchar(255),
    MesasGrupo        varchar(50),
    CodCajon          varchar(50),
    Estado            varchar(50),
    Factura           varchar(50),
    Cobrado           float,
    Pendiente         float,
    FechaCobro        datetime,
    Descuento         float,
    TotalSinDescuento float,
    NTicketOriginal   varchar(50),
    Puntos            float,
    Modificado        bit,
    TotalDescuento    float,
    PB                float
);

CREATE TABLE CabTicketActual (
    NTicket    varchar(50),
    Total      float,
    Cambio     float,
    Entrega    float,
    Pago       int,
    Tarjeta    varchar(50),
    Fecha_Hora datetime,
    Cliente    varchar(50),
    Detallado  bit,
    Vendedor   varchar(50),
    CodMesa    varchar(50),
    NomMesa    varchar(255)
);

CREATE TABLE CabTicketAparc (
    NTicket      varchar(50),
    Total        float,
    Cambio       float,
    Entrega      float,
    Pago         int,
    Tarjeta      varchar(50),
    Fecha_Hora   datetime,
    Cliente      varchar(50),
    NTratamiento varchar(50),
    Detallado    bit,
    Vendedor     varchar(50),
    CodMesa      varchar(50),
    NomMesa      varchar(255)
);

CREATE TABLE CierresB (
    NCierre           varchar(50),
    Efectivo          float,
    Coste             float,
    Porcentaje        float,
    TotalDescontado   float,
    TotalMenosSalidas float
);

CREATE TABLE CitasAgenda (
    ID       int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Fecha    datetime,
    FechaFin datetime,
    NCliente varchar(50),
    NUsuario varchar(50),
    Concepto varchar(2000),
    Visitado bit
);

CREATE TABLE Clientes (
    NCliente              varchar(50),
    Nombre                varchar(255),
    Codigo                varchar(50),
    Direccion             varchar(255),
    CPostal               varchar(50),
    CIF                   varchar(50),
    Poblacion             varchar(255),
    Provincia             varchar(255),
    Pais                  varchar(255),
    Telefono              varchar(50),
    Fax                   varchar(50),
    Email                 varchar(255),
    Web                   varchar(255),
    DireccionE            varchar(255),
    PoblacionE            varchar(255),
    ProvinciaE            varchar(255),
    PaisE                 varchar(255),
    FPago                 int,
    CPago                 varchar(50),
    Entidad               varchar(50),
    Oficina               varchar(50),
    DC                    varchar(50),
    Cuenta                varchar(50),
    ObsCliente            varchar(2000),
    Descuento             bit,
    cdTratamiento         varchar(50),
    ComentarioTratamiento varchar(2000),
    TarifaDefecto         int,
    NPais                 varchar(50),
    NProvincia            varchar(50),
    NPoblacion            varchar(50),
    FechaNacimiento       datetime,
    Puntos                float,
    FechaUltimosPuntos    datetime
);

CREATE TABLE CodigosBarras (
    CodArticulo  varchar(50),
    CodigoBarras varchar(50)
);

CREATE TABLE CodigosBarrasT (
    CodArticulo  varchar(50),
    GrupoTallas  varchar(50),
    Talla        varchar(50),
    CodBarras    varchar(50),
    GrupoColores varchar(50),
    Color        varchar(50),
    Manual       bit
);

CREATE TABLE CodPropio (
    Habilitar        bit,
    Prefijo          bit,
    TextoPrefijo     varchar(50),
    Familia          bit,
    Marca            bit,
    CodArticulo      bit,
    NumIndependiente bit
);

CREATE TABLE Colecciones (
    Codigo    varchar(50),
    Coleccion varchar(255)
);

CREATE TABLE Colores (
    Codigo       varchar(50),
    GrupoColores varchar(50),
    Descripcion  varchar(255)
);

CREATE TABLE ColoresPropiosArticulo (
    CodArticulo varchar(50),
    Color       varchar(50),
    Nombre      varchar(255)
);

CREATE TABLE ConfigSeries (
    SerieTPV       varchar(50),
    SerieAlbaranes varchar(50)
);

CREATE TABLE Configuracion (
    ActualizarPrecios   bit,
    ActuTermRemoto      bit,
    Servidor            varchar(255),
    BaseDatos           varchar(255),
    Usuario             varchar(255),
    Pass                varchar(255),
    IAE                 bit,
    ActuTermFichero     bit,
    UniNomArt           bit,
    UniDescArt          bit,
    UniRefFab           bit,
    BeneficioDef        bit,
    Beneficio           float,
    FacPro1Iva          bit,
    FicharJornada       bit,
    FicharCambio        bit,
    BloqTPVFichador     int,
    NombreArtFac        int,
    IntroRefFabEntradas bit,
    DescuentoCascada    bit,
    DescargaManual      bit,
    ProveedorDefTPV     varchar(50),
    Imagen              varbinary(max)
);

CREATE TABLE ConfPuntosPorCantidad (
    Puntos              float,
    Cantidad            float,
    DescontarPorcentaje float,
    PuntosPorcentaje    float,
    MaximoPorcentaje    float,
    DescontarCantidad   float,
    PuntosCantidad      float,
    MaximoCantidad      float,
    UsarPorPorcentaje   bit,
    MinTicket           float,
    Caducidad           bit,
    MesesCaducidad      int
);

CREATE TABLE ContactosClientes (
    NCliente    varchar(50),
    NContacto   varchar(50),
    Contacto    varchar(255),
    Cargo       varchar(255),
    Telefono    varchar(50),
    EMail       varchar(255),
    ObsContacto varchar(2000)
);

CREATE TABLE ContactosProveedores (
    NProveedor  varchar(50),
    NContacto   varchar(50),
    Contacto    varchar(255),
    Cargo       varchar(255),
    Telefono    varchar(50),
    Email       varchar(255),
    ObsContacto varchar(2000)
);

CREATE TABLE Decimales (
    DecimVenta  int,
    DecimCompra int
);

CREATE TABLE Departamentos (
    Codigo       varchar(50),
    Departamento varchar(255)
);

CREATE TABLE DetalleEtiquetas (
    Codigo      varchar(50),
    Indice      int,
    Campo       varchar(50),
    Nombre      varchar(255),
    PosX        int,
    PosY        int,
    Fuente      varchar(255),
    TextoPrevio varchar(255)
);

CREATE TABLE DetalleFacturas (
    Codigo      varchar(50),
    Indice      int,
    CodigoRef   varchar(50),
    Cantidad    float,
    Concepto    varchar(255),
    Precio      float,
    Descuento   float,
    Importe     float,
    TipoIva     float,
    Recargo     float,
    Total       float,
    CodArticulo varchar(50),
    CodAlmacen  varchar(50),
    GrupoTallas varchar(50),
    Talla       varchar(50),
    CodEnvase   varchar(50),
    CodPrecio   varchar(50),
    Color       varchar(50)
);

CREATE TABLE DetalleFacturasPro (
    Serie         varchar(50),
    Codigo        varchar(50),
    Indice        int,
    CodigoBarras  varchar(50),
    Cantidad      float,
    Concepto      varchar(255),
    PrecioUNI     float,
    Descuento1    float,
    Descuento2    float,
    TipoIVA       float,
    TipoRecargo   float,
    Total         float,
    CodArticulo   varchar(50),
    GrupoTallas   varchar(50),
    Talla         varchar(50),
    CodAlmacen    varchar(50),
    SerieAlbaran  varchar(50),
    CodAlbaran    varchar(50),
    CodEnvase     varchar(50),
    UsarPrecios   bit,
    IndicePrecios int,
    CodPrecio     varchar(50),
    Beneficio     float,
    PVP           float,
    UsarPeso      bit,
    Peso          float,
    CostePeso     float
);

CREATE TABLE detalleLista (
    CdArticulo varchar(50),
    GTalla     varchar(50),
    Talla      varchar(50),
    GColor     varchar(50),
    Color      varchar(50),
    Vendido    bit
);

CREATE TABLE DetallePesos (
    CodArticulo varchar(50),
    Indice      int,
    Peso        float
);

CREATE TABLE Diseños (
    Codigo varchar(50),
    Diseño varchar(255)
);

CREATE TABLE Documentacion (
    NCliente        varchar(50),
    NDocumento      int,
    NombreDocumento varchar(255),
    Descripcion     varchar(255),
    Documento       varbinary(max),
    Extension       varchar(50)
);

CREATE TABLE Ejercicio (
    Año int
);

CREATE TABLE EntregasCuenta (
    Codigo varchar(50)
);

CREATE TABLE Envases (
    CodArticulo varchar(50),
    CodEnvase   varchar(50),
    Descripcion varchar(255)
);

CREATE TABLE Etiquetas (
    Codigo      varchar(50),
    Nombre      varchar(255),
    Papel       varchar(255),
    MargenY     float,
    MargenX     float,
    EtiquetaY   float,
    EtiquetaX   float,
    Filas       int,
    Columnas    int,
    SeparacionY float,
    SeparacionX float,
    Fuente      varchar(255)
);

CREATE TABLE Facturas (
    Codigo           varchar(50),
    Cliente          varchar(50),
    Fecha            datetime,
    FPago            int,
    Forma_Pago       varchar(255),
    Entidad          varchar(50),
    Oficina          varchar(50),
    DC               varchar(50),
    Cuenta           varchar(50),
    Cobrada          varchar(50),
    Observaciones    varchar(2000),
    FacRectificada   varchar(50),
    FacRectificativa varchar(50),
    BaseImponible    float,
    IVA              float,
    Recargo          float,
    CuotaIVA         float,
    TipoRetension    float,
    CuotaRetension   float,
    Total            float,
    Descuento        float,
    ConDescuento     bit,
    Contabilizado    bit
);

CREATE TABLE FacturasPro (
    Serie         varchar(50),
    Codigo        varchar(50),
    Fecha         datetime,
    FPago         int,
    Forma_Pago    varchar(255),
    Proveedor     varchar(50),
    Factura       varchar(50),
    Importe       float,
    CuotaIVA      float,
    Total         float,
    CuotaRecargo  float,
    ValorIva      float,
    ValorRecargo  float,
    Cobrada       varchar(50),
    Contabilizado bit
);

CREATE TABLE Familias (
    Codigo      varchar(50),
    Familia     varchar(255),
    MostrarTPV  bit,
    CFondoBoton int,
    CTextoBoton int,
    PasarAWeb   bit
);

CREATE TABLE Fichajes (
    Usuario  varchar(50),
    FechaIni datetime,
    FechaFin datetime
);

CREATE TABLE FormasPago (
    CPago       varchar(50),
    Descripcion varchar(255),
    Tipo        int,
    Dias        varchar(255),
    DPago       varchar(50)
);

CREATE TABLE FormasPagoWeb (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE FotografiasClientes (
    NCliente    varchar(50),
    NFotografia int,
    Descripcion varchar(255),
    Fecha       datetime,
    Imagen      varbinary(max)
);

CREATE TABLE GastosEnvioWeb (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE GruposColores (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE GruposTallas (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE HistorialClientes (
    NCliente     varchar(50),
    NLinea       int,
    NTicket      varchar(50),
    Fecha        datetime,
    Concepto     varchar(255),
    Comentario   varchar(2000),
    NTratamiento varchar(50),
    CodArticulo  varchar(50),
    Cantidad     float,
    PVPHistorial float
);

CREATE TABLE ImagenesArt (
    CodArticulo varchar(50),
    Imagen      varbinary(max)
);

CREATE TABLE ImagenesFam (
    CodFamilia varchar(50),
    Imagen     varbinary(max)
);

CREATE TABLE ImagenesMarca (
    CodMarca varchar(50),
    Imagen   varbinary(max)
);

CREATE TABLE lstTerminales (
    NTerminal   varchar(50),
    DireccionIP varchar(50),
    Descripcion varchar(255),
    ProvTerm    varchar(50)
);

CREATE TABLE Marcas (
    Codigo      varchar(50),
    Marca       varchar(255),
    MostrarTPV  bit,
    CFondoBoton int,
    CTextoBoton int,
    PasarAWeb   bit
);

CREATE TABLE Mesas (
    CodMesa        varchar(50),
    SALA           varchar(50),
    Nombre         varchar(255),
    CodAgrupacion  varchar(50),
    NomAgrupacion  varchar(255),
    CodCamarero    varchar(50),
    NomCamarero    varchar(255),
    Predeterminada bit,
    PVP            int,
    Rotada         bit,
    X              int,
    Y              int,
    Ancho          int,
    Alto           int,
    Tipo           varchar(50),
    Ocupada        bit
);

CREATE TABLE Movimientos (
    Fila          int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Operacion     varchar(50),
    Ticket        varchar(50),
    Concepto      varchar(255),
    Fecha         datetime,
    CodVendedor   varchar(50),
    Saldo         float,
    CodTerminal   varchar(50),
    Caja          varchar(50),
    CodCajon      varchar(50),
    Estado        varchar(50),
    Cobrado       float,
    Pendiente     float,
    Contabilizado bit,
    Pago          int,
    Tarjeta       varchar(50)
);

CREATE TABLE Muros (
    CdMuro   varchar(50),
    Sala     varchar(50),
    TipoMuro varchar(50),
    Rotada   bit,
    X        int,
    Y        int,
    Ancho    int,
    Alto     int,
    Color    varchar(50)
);

CREATE TABLE NombresPrecios (
    PVP  varchar(255),
    PVP1 varchar(255),
    PVP2 varchar(255),
    PVP3 varchar(255)
);

CREATE TABLE Paises (
    Codigo varchar(50),
    Nombre varchar(255)
);

CREATE TABLE Pas (
    Contraseña varchar(255)
);

CREATE TABLE Pedidos (
    Serie         varchar(50),
    CodPedido     varchar(50),
    CodProveedor  varchar(50),
    Fecha         datetime,
    Observaciones varchar(2000),
    Total         float,
    ValorIva      float,
    ValorRecargo  float,
    NTemporada    varchar(50)
);

CREATE TABLE PedidosLineas (
    Serie         varchar(50),
    CodPedido     varchar(50),
    CdLinea       int,
    CodigoBarras  varchar(50),
    Cantidad      float,
    CodArticulo   varchar(50),
    Concepto      varchar(255),
    GrupoTallas   varchar(50),
    Talla         varchar(50),
    CodAlmacen    varchar(50),
    UsarPeso      bit,
    Peso          float,
    CostePeso     float,
    Precio        float,
    Descuento     float,
    Importe       float,
    CodEnvase     varchar(50),
    UsarPrecios   bit,
    IndicePrecios int,
    CodPrecio     varchar(50),
    Beneficio     float,
    PVP           float,
    Color         varchar(50) DEFAULT ''
);

CREATE TABLE Poblaciones (
    Codigo     varchar(50),
    CPostal    varchar(50),
    NPais      varchar(50),
    NProvincia varchar(50),
    Nombre     varchar(255)
);

CREATE TABLE PreciosArticulos (
    CodArticulo     varchar(50),
    Indice          int,
    NProveedor      varchar(50),
    CodPropio       varchar(50),
    PVP3            float,
    PVP2            float,
    PVP1            float,
    PVP             float,
    TipoIvaVenta    float,
    RecargoVenta    float,
    BaseImpVenta    float,
    Beneficio       float,
    BeneficioPor    float,
    PrecioIvaCompra float,
    TipoIvaCompra   float,
    RecargoCompra   float,
    BaseImpCompra   float,
    CosteGramo      float,
    Peso            float,
    UsarPeso        bit
);

CREATE TABLE PreciosEnvases (
    CodArticulo     varchar(50),
    CodEnvase       varchar(50),
    PVP3            float,
    PVP2            float,
    PVP1            float,
    PVP             float,
    TipoIvaVenta    float,
    RecargoVenta    float,
    BaseImpVenta    float,
    Beneficio       float,
    BeneficioPor    float,
    PrecioIvaCompra float,
    TipoIvaCompra   float,
    RecargoCompra   float,
    BaseImpCompra   float
);

CREATE TABLE Proveedores (
    NProveedor   varchar(50),
    CIF          varchar(50),
    Nombre       varchar(255),
    Direccion    varchar(255),
    CPostal      varchar(50),
    Poblacion    varchar(255),
    Provincia    varchar(255),
    Pais         varchar(255),
    Telefono     varchar(50),
    Fax          varchar(50),
    Email        varchar(255),
    Web          varchar(255),
    ObsProveedor varchar(2000),
    Condiciones  varchar(2000),
    SubCuenta    varchar(50),
    FPago        int,
    CPago        varchar(50)
);

CREATE TABLE ProveedoresArt (
    CodArticulo varchar(50),
    NProveedor  varchar(50)
);

CREATE TABLE Provincias (
    Codigo varchar(50),
    NPais  varchar(50),
    Nombre varchar(255)
);

CREATE TABLE PubliVisor (
    Indice int,
    Linea1 varchar(255),
    Linea2 varchar(255)
);

CREATE TABLE Salas (
    CdSala      varchar(50),
    Nombre      varchar(255),
    Predefinida bit
);

CREATE TABLE Secciones (
    Codigo  varchar(50),
    Seccion varchar(255)
);

CREATE TABLE SeriesAlbaranes (
    Serie varchar(50),
    IsVis bit
);

CREATE TABLE SeriesAlbEntrada (
    Serie varchar(50),
    IsVis bit
);

CREATE TABLE SeriesFacProveedor (
    Serie varchar(50),
    IsVis bit
);

CREATE TABLE SeriesFacturacion (
    Serie varchar(50),
    IsVis bit
);

CREATE TABLE SeriesPedidos (
    Serie varchar(50),
    IsVis bit
);

CREATE TABLE Stock (
    CodArticulo  varchar(50),
    CodAlmacen   varchar(50),
    Cantidad     float,
    CantidadAnt  float,
    CantidadMin  float,
    GrupoTallas  varchar(50),
    Talla        varchar(50),
    CodEnvase    varchar(50),
    GrupoColores varchar(50),
    Color        varchar(50),
    CodTerminal  varchar(50)
);

CREATE TABLE Subcuentas (
    SubEmitidas            varchar(50),
    SubRecibidas           varchar(50),
    Digitos                int,
    SubTicketE             varchar(50),
    SubTicketT             varchar(50),
    TipoContabilidad       varchar(50),
    SubCierres             varchar(50),
    TipoContabilidadGastos varchar(50)
);

CREATE TABLE Tallas (
    Codigo      varchar(50),
    GrupoTallas varchar(50),
    Descripcion varchar(255),
    Orden       int
);

CREATE TABLE Temporadas (
    Codigo    varchar(50),
    Temporada varchar(255)
);

CREATE TABLE Terminal (
    Codigo      varchar(50),
    Descripcion varchar(255)
);

CREATE TABLE Tickets (
    NTicket        varchar(50),
    Indice         varchar(50),
    Cantidad       float,
    Concepto       varchar(255),
    PVP            float,
    PVPDescuento   float,
    BaseImp        float,
    CuotaIva       float,
    ValorIva       float,
    ValorRecargo   float,
    CodArticulo    varchar(50),
    CodAlmacen     varchar(50),
    Cobrar         bit,
    GrupoTallas    varchar(50),
    Talla          varchar(50),
    GrupoColores   varchar(50),
    Color          varchar(50) DEFAULT '',
    CodEnvase      varchar(50),
    EnCocina       bit,
    CodPrecio      varchar(50),
    PrecioOriginal float,
    PB             float
);

CREATE TABLE TicketsActual (
    NTicket     varchar(50),
    Indice      varchar(50),
    Cantidad    float,
    Concepto    varchar(255),
    PVP         float,
    CodArticulo varchar(50),
    CodAlmacen  varchar(50),
    GrupoTallas varchar(50),
    Talla       varchar(50),
    CodEnvase   varchar(50),
    Cobrar      bit,
    EnCocina    bit
);

CREATE TABLE TicketsAparc (
    NTicket        varchar(50),
    Indice         varchar(50),
    Cantidad       float,
    Concepto       varchar(255),
    PVP            float,
    CodArticulo    varchar(50),
    CodAlmacen     varchar(50),
    GrupoTallas    varchar(50),
    Talla          varchar(50),
    CodEnvase      varchar(50),
    CodPrecio      varchar(50),
    Cobrar         bit,
    EnCocina       bit,
    Impuestos      float,
    PrecioOriginal float,
    RecargoVenta   float
);

CREATE TABLE TiposIVA (
    Codigo      varchar(50),
    Descripcion varchar(255),
    Valor       float,
    Defecto     bit,
    Recargo     float,
    Subcuenta   varchar(50)
);

CREATE TABLE TiposIVACompras (
    Codigo           varchar(50),
    Descripcion      varchar(255),
    Valor            float,
    Defecto          bit,
    Recargo          float,
    Subcuenta        varchar(50),
    SubcuentaRecargo varchar(50)
);

CREATE TABLE TiposRetensionIngresos (
    Codigo      varchar(50),
    Descripcion varchar(255),
    Valor       float,
    Defecto     bit,
    Subcuenta   varchar(50)
);

CREATE TABLE Transportistas (
    NTransportista varchar(50),
    CIF            varchar(50),
    Nombre         varchar(255),
    Direccion      varchar(255),
    CPostal        varchar(50),
    Poblacion      varchar(255),
    Provincia      varchar(255),
    Pais           varchar(255),
    Telefono       varchar(50),
    Fax            varchar(50),
    Email          varchar(255),
    Web            varchar(255),
    ObsProveedor   varchar(2000)
);

CREATE TABLE Tratamientos (
    cdTratamiento varchar(50),
    Descripcion   varchar(255),
    Nombre        varchar(255)
);

CREATE TABLE Usuarios (
    Codigo        varchar(50),
    Nombre        varchar(255),
    DNI           varchar(50),
    Domicilio     varchar(255),
    Poblacion     varchar(255),
    Provincia     varchar(255),
    CodPostal     varchar(50),
    Telefono      varchar(50),
    Observaciones varchar(2000),
    Departamento  varchar(255),
    Defecto       bit,
    Tarjeta       varchar(50),
    Color         int
);

CREATE TABLE VencimCompra (
    Serie            varchar(50),
    NFactura         varchar(50),
    Indice           int,
    Fecha            datetime,
    FPago            int,
    CPago            varchar(50),
    Total            float,
    Cobrado          bit,
    FechaCobro       datetime,
    FechaNegociacion datetime
);

CREATE TABLE Vencimientos (
    NFactura         varchar(50),
    Indice           int,
    Fecha            datetime,
    FPago            int,
    CPago            varchar(50),
    Total            float,
    Cobrado          bit,
    FechaCobro       datetime,
    FechaNegociacion datetime
);
