-- catalogo_Find: the catalogo rows whose given columns match (all of them, or any with @SearchUsingOR).
CREATE PROCEDURE dbo.catalogo_Find
    @SearchUsingOR bit = NULL,
    @Idcatalogo varchar(20) = NULL,
    @Descripcion varchar(100) = NULL,
    @SufijoAa varchar(10) = NULL
AS
    SELECT [idcatalogo], [descripcion], [sufijoAA]
    FROM [catalogo]
    WHERE (@SearchUsingOR = 1 AND ([idcatalogo] = @Idcatalogo OR [descripcion] = @Descripcion OR [sufijoAA] = @SufijoAa))
       OR (ISNULL(@SearchUsingOR, 0) = 0
        AND (@Idcatalogo IS NULL OR [idcatalogo] = @Idcatalogo)
        AND (@Descripcion IS NULL OR [descripcion] = @Descripcion)
        AND (@SufijoAa IS NULL OR [sufijoAA] = @SufijoAa))
GO
