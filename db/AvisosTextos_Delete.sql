-- AvisosTextos_Delete: removes an AvisosTextos row.
CREATE PROCEDURE dbo.AvisosTextos_Delete
    @Id int
AS
    DELETE FROM [AvisosTextos]
    WHERE [id] = @Id
GO
