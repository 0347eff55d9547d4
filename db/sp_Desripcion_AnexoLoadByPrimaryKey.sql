CREATE PROCEDURE sp_Desripcion_AnexoLoadByPrimaryKey
    @IdDescripcion int
AS
    SELECT IdDescripcion, IdCatalogo, IdArticulo, Descripcion_Anexo FROM Desripcion_Anexo WHERE IdDescripcion = @IdDescripcion
GO
