CREATE PROCEDURE sp_mapeo_paisDelete
    @idPais varchar(10), @Pais_Externo varchar(100)
AS
    DELETE FROM mapeo_pais WHERE idPais = @idPais AND Pais_Externo = @Pais_Externo
GO
