CREATE PROCEDURE sp_IdArticulo_AnexoLoadByPrimaryKey
    @IdCatalogo varchar(20), @IdArticulo varchar(50), @IdArticulo_Anexo varchar(50)
AS
    SELECT IdCatalogo, IdArticulo, IdArticulo_Anexo FROM IdArticulo_Anexo WHERE IdCatalogo = @IdCatalogo AND IdArticulo = @IdArticulo AND IdArticulo_Anexo = @IdArticulo_Anexo
GO
