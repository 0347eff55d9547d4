CREATE PROCEDURE sp_Desripcion_AnexoDelete
    @IdDescripcion int
AS
    DELETE FROM Desripcion_Anexo WHERE IdDescripcion = @IdDescripcion
GO
