CREATE PROCEDURE sp_IdArticulo_AnexoUpdate
    @IdCatalogo varchar(20), @IdArticulo varchar(50), @IdArticulo_Anexo varchar(50)
AS
    -- The row is its key: there is nothing else to change.
    SELECT IdCatalogo, IdArticulo, IdArticulo_Anexo FROM IdArticulo_Anexo WHERE IdCatalogo = @IdCatalogo AND IdArticulo = @IdArticulo AND IdArticulo_Anexo = @IdArticulo_Anexo
GO
