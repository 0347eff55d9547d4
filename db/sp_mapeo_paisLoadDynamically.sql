CREATE PROCEDURE sp_mapeo_paisLoadDynamically
    @idPais varchar(10) = NULL, @Pais_Externo varchar(100) = NULL
AS
    SELECT idPais, Pais_Externo FROM mapeo_pais
    WHERE (@idPais IS NULL OR idPais = @idPais) AND (@Pais_Externo IS NULL OR Pais_Externo = @Pais_Externo)
GO
