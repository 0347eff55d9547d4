CREATE PROCEDURE sp_getFactura_Basico
    @carpeta varchar(20)
AS
    SELECT factura FROM FACTURAS WHERE interno = @carpeta
GO
