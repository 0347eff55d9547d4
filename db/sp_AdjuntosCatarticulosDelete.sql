CREATE PROCEDURE sp_AdjuntosCatarticulosDelete
    @ID int
AS
    DELETE FROM AdjuntosCatarticulos WHERE ID = @ID
GO
