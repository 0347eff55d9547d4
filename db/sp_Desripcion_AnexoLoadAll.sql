CREATE PROCEDURE sp_Desripcion_AnexoLoadAll
AS
    SELECT IdDescripcion, IdCatalogo, IdArticulo, Descripcion_Anexo FROM Desripcion_Anexo ORDER BY IdDescripcion
GO
