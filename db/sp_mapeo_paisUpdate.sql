CREATE PROCEDURE sp_mapeo_paisUpdate
    @idPais varchar(10), @Pais_Externo varchar(100)
AS
    UPDATE mapeo_pais SET idPais = @idPais WHERE Pais_Externo = @Pais_Externo
GO
