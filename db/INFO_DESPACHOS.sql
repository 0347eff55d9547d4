-- INFO_DESPACHOS: the despachos history (read through the CACHE entity's connection).
CREATE TABLE INFO_DESPACHOS (
    DESPACHO varchar(20) NOT NULL PRIMARY KEY,
    DESTINACION varchar(10) NULL,
    IDENTIFICADOR_PROPIO varchar(20) NULL,
    COMPRADOR_VENDEDOR varchar(100) NULL,
    CUIT_IMPO_EXPO varchar(20) NULL,
    DIVISA_FOB varchar(5) NULL,
    MONTO_FOB decimal(18, 2) NULL,
    PESO_BRUTO_BULTOS decimal(18, 2) NULL,
    FECHA_OFICIALIZACION datetime NULL,
    ESTADO_DESPACHO varchar(50) NULL,
    RESPONSABLE varchar(50) NULL,
    NOTAS varchar(max) NULL,
    Identificador_Externo varchar(50) NULL
)
GO
