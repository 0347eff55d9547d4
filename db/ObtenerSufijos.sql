-- The suffixes of a tariff position.
CREATE PROCEDURE ObtenerSufijos
    @Posicion varchar(20)
AS
    SELECT SUFIJO, DETALLE FROM sufijos WHERE posicion = @Posicion ORDER BY SUFIJO
GO
