-- AvisosTextos_GetPaged: one page of the AvisosTextos rows a WHERE text selects, then their count.
CREATE PROCEDURE dbo.AvisosTextos_GetPaged
    @WhereClause nvarchar(2000),
    @OrderBy nvarchar(2000),
    @PageIndex int,
    @PageSize int
AS
    DECLARE @Where nvarchar(max)
    SET @Where = CASE WHEN LEN(ISNULL(@WhereClause, N'')) > 0 THEN N' WHERE ' + @WhereClause ELSE N'' END
    DECLARE @Sql nvarchar(max)
    SET @Sql = N'SELECT [id], [texto] FROM [AvisosTextos]' + @Where
        + N' ORDER BY ' + ISNULL(NULLIF(@OrderBy, N''), N'[id]')
        + N' OFFSET ' + CAST(@PageIndex * @PageSize AS nvarchar(20)) + N' ROWS FETCH NEXT ' + CAST(@PageSize AS nvarchar(20)) + N' ROWS ONLY'
    EXEC (@Sql)
    SET @Sql = N'SELECT COUNT(*) FROM [AvisosTextos]' + @Where
    EXEC (@Sql)
GO
