CREATE PROCEDURE sp_Desripcion_AnexodeleteALL
    @idcatalogo varchar(20), @idarticulo varchar(50)
AS
    DELETE FROM Desripcion_Anexo WHERE IdCatalogo = @idcatalogo AND IdArticulo = @idarticulo
GO
