-- AvisosTextos_GetById: the AvisosTextos row of an id.
CREATE PROCEDURE dbo.AvisosTextos_GetById
    @Id int
AS
    SELECT [id], [texto]
    FROM [AvisosTextos]
    WHERE [id] = @Id
GO
