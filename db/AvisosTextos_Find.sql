-- AvisosTextos_Find: the AvisosTextos rows whose given columns match (all of them, or any with @SearchUsingOR).
CREATE PROCEDURE dbo.AvisosTextos_Find
    @SearchUsingOR bit = NULL,
    @Id int = NULL,
    @Texto nvarchar(2000) = NULL
AS
    SELECT [id], [texto]
    FROM [AvisosTextos]
    WHERE (@SearchUsingOR = 1 AND ([id] = @Id OR [texto] = @Texto))
       OR (ISNULL(@SearchUsingOR, 0) = 0
        AND (@Id IS NULL OR [id] = @Id)
        AND (@Texto IS NULL OR [texto] = @Texto))
GO
