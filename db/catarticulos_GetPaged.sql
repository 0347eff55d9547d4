-- catarticulos_GetPaged: one page of the catarticulos rows a WHERE text selects, then their count.
CREATE PROCEDURE dbo.catarticulos_GetPaged
    @WhereClause nvarchar(2000),
    @OrderBy nvarchar(2000),
    @PageIndex int,
    @PageSize int
AS
    DECLARE @Where nvarchar(max)
    SET @Where = CASE WHEN LEN(ISNULL(@WhereClause, N'')) > 0 THEN N' WHERE ' + @WhereClause ELSE N'' END
    DECLARE @Sql nvarchar(max)
    SET @Sql = N'SELECT [IdCatalogo], [IDARTICULO], [ncm], [IdUnidad], [Cantidad], [Preciounitario], [Estadistica], [valorrelacionestadistica], [IdPais], [EstadoMerc], [Sufijos], [descripcion], [Biendeuso], [codprorrateo], [insumostemp], [insumosacons], [cancelaciones], [cancCantidad], [cancnroitem], [cancnrosubitem], [deresp], [valorderesp], [lapi], [KGNETO], [FOB], [ITFILLER], [otros], [codigoean], [ArtKgUnitario], [ONCCACategoria], [ONCCACortes], [usuario], [fecha], [estado], [idpaisproc], [naladisa], [Descripcion_Maria], [observacion1], [observacion2], [observacion3], [observacion4], [observacion5], [observacion6], [observacion7], [observacion8], [observacion9] FROM [catarticulos]' + @Where
        + N' ORDER BY ' + ISNULL(NULLIF(@OrderBy, N''), N'[IdCatalogo], [IDARTICULO]')
        + N' OFFSET ' + CAST(@PageIndex * @PageSize AS nvarchar(20)) + N' ROWS FETCH NEXT ' + CAST(@PageSize AS nvarchar(20)) + N' ROWS ONLY'
    EXEC (@Sql)
    SET @Sql = N'SELECT COUNT(*) FROM [catarticulos]' + @Where
    EXEC (@Sql)
GO
