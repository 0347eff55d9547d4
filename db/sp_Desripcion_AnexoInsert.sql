CREATE PROCEDURE sp_Desripcion_AnexoInsert
    @IdDescripcion int OUTPUT, @IdCatalogo varchar(20), @IdArticulo varchar(50), @Descripcion_Anexo varchar(max) = NULL
AS
    INSERT INTO Desripcion_Anexo (IdCatalogo, IdArticulo, Descripcion_Anexo) VALUES (@IdCatalogo, @IdArticulo, @Descripcion_Anexo)
    SET @IdDescripcion = SCOPE_IDENTITY()
    RETURN 0
GO
