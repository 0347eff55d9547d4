CREATE PROCEDURE sp_mapeo_paisLoadAll
AS
    SELECT idPais, Pais_Externo FROM mapeo_pais ORDER BY Pais_Externo
GO
