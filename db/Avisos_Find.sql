-- Avisos_Find: the Avisos rows whose given columns match (all of them, or any with @SearchUsingOR).
CREATE PROCEDURE dbo.Avisos_Find
    @SearchUsingOR bit = NULL,
    @Id int = NULL,
    @Catalogo varchar(20) = NULL,
    @Articulo varchar(80) = NULL,
    @Ncm varchar(15) = NULL,
    @Paisorigen varchar(5) = NULL,
    @IdAvisosTextos int = NULL
AS
    SELECT [id], [catalogo], [articulo], [ncm], [paisorigen], [idAvisosTextos]
    FROM [Avisos]
    WHERE (@SearchUsingOR = 1 AND ([id] = @Id OR [catalogo] = @Catalogo OR [articulo] = @Articulo OR [ncm] = @Ncm OR [paisorigen] = @Paisorigen OR [idAvisosTextos] = @IdAvisosTextos))
       OR (ISNULL(@SearchUsingOR, 0) = 0
        AND (@Id IS NULL OR [id] = @Id)
        AND (@Catalogo IS NULL OR [catalogo] = @Catalogo)
        AND (@Articulo IS NULL OR [articulo] = @Articulo)
        AND (@Ncm IS NULL OR [ncm] = @Ncm)
        AND (@Paisorigen IS NULL OR [paisorigen] = @Paisorigen)
        AND (@IdAvisosTextos IS NULL OR [idAvisosTextos] = @IdAvisosTextos))
GO
