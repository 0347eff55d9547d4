CREATE PROCEDURE sp_mapeo_paisInsert
    @idPais varchar(10), @Pais_Externo varchar(100)
AS
    IF EXISTS (SELECT 1 FROM mapeo_pais WHERE idPais = @idPais AND Pais_Externo = @Pais_Externo) RETURN 1
    INSERT INTO mapeo_pais (idPais, Pais_Externo) VALUES (@idPais, @Pais_Externo)
    RETURN 0
GO
