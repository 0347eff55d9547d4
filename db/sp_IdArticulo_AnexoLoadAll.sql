CREATE PROCEDURE sp_IdArticulo_AnexoLoadAll
AS
    SELECT IdCatalogo, IdArticulo, IdArticulo_Anexo FROM IdArticulo_Anexo ORDER BY IdCatalogo, IdArticulo, IdArticulo_Anexo
GO
