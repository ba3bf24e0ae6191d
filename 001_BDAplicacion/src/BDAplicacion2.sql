-- TPVStandar2: archived invoices and sales delivery notes. Each table has the same columns,
-- in the same order and with the same types, as its twin in TPVStandar, because the program
-- moves rows between them with INSERT INTO ... SELECT *.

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
