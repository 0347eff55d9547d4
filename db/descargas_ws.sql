CREATE TABLE [dbo].[descargas_ws] (
    [interno] VARCHAR(20) NOT NULL,
    [IDProducto] VARCHAR(50) NULL,
    [CantidadProducto] REAL NULL,
    [idext] INT NULL,
    [dit] VARCHAR(30) NULL,
    [item] VARCHAR(10) NULL,
    [subitem] VARCHAR(10) NULL,
    [ncm] VARCHAR(20) NULL,
    [ncm_Producto] VARCHAR(20) NULL,
    [expctit] VARCHAR(30) NULL,
    [cantidad] REAL NULL,
    [factorponderacion] REAL NULL,
    [cif] REAL NULL,
    [totalFob_Producto] DECIMAL(18, 2) NULL,
    [unidadDeclarada_Producto] VARCHAR(10) NULL,
    [estado_Producto] VARCHAR(10) NULL,
    [origen_Producto] VARCHAR(10) NULL,
    [marca_Producto] VARCHAR(50) NULL,
    [sufijo_Producto] VARCHAR(500) NULL
)
GO
