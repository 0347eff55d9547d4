CREATE PROCEDURE sp_IdArticulo_AnexoDelete
    @IdCatalogo varchar(20), @IdArticulo varchar(50), @IdArticulo_Anexo varchar(50)
AS
    DELETE FROM IdArticulo_Anexo WHERE IdCatalogo = @IdCatalogo AND IdArticulo = @IdArticulo AND IdArticulo_Anexo = @IdArticulo_Anexo
GO
