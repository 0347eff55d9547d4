CREATE PROCEDURE sp_IdArticulo_AnexoInsert
    @IdCatalogo varchar(20), @IdArticulo varchar(50), @IdArticulo_Anexo varchar(50)
AS
    IF EXISTS (SELECT 1 FROM IdArticulo_Anexo WHERE IdCatalogo = @IdCatalogo AND IdArticulo = @IdArticulo AND IdArticulo_Anexo = @IdArticulo_Anexo) RETURN 1
    INSERT INTO IdArticulo_Anexo (IdCatalogo, IdArticulo, IdArticulo_Anexo) VALUES (@IdCatalogo, @IdArticulo, @IdArticulo_Anexo)
    RETURN 0
GO
