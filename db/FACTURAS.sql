-- Invoices of each folder (interno).
CREATE TABLE FACTURAS (
    interno varchar(20) NOT NULL,
    factura varchar(50) NULL
)
GO
