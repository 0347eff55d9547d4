CREATE PROCEDURE sp_mapeo_paisLoadByPrimaryKey
    @idPais varchar(10), @Pais_Externo varchar(100)
AS
    SELECT idPais, Pais_Externo FROM mapeo_pais WHERE idPais = @idPais AND Pais_Externo = @Pais_Externo
GO
