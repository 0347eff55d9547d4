CREATE PROCEDURE sp_Desripcion_AnexoUpdate
    @IdDescripcion int, @IdCatalogo varchar(20) = NULL, @IdArticulo varchar(50) = NULL, @Descripcion_Anexo varchar(max) = NULL
AS
    UPDATE Desripcion_Anexo SET Descripcion_Anexo = @Descripcion_Anexo WHERE IdDescripcion = @IdDescripcion
GO
