-- DESPACHO_LIQUIDACIONES: the settlement lines (tax concept, obligation, amount) of each despacho.
CREATE TABLE DESPACHO_LIQUIDACIONES (
    IDN_DESPACHO varchar(20) NOT NULL,
    NRO_LINEA int NOT NULL,
    LTAXABR varchar(20) NULL,
    TIPO_OBLIGACION varchar(20) NULL,
    MONTO_CONCEPTO decimal(18, 2) NULL,
    MOTIVO_GARANTIA varchar(50) NULL,
    FECHA_VENCIMIENTO_MOTIVO datetime NULL,
    PRIMARY KEY (IDN_DESPACHO, NRO_LINEA)
)
GO
