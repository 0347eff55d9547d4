-- catarticulos_GetByIdCatalogoIdarticulo: the catarticulos rows of IdCatalogo, Idarticulo.
CREATE PROCEDURE dbo.catarticulos_GetByIdCatalogoIdarticulo
    @IdCatalogo varchar(20),
    @Idarticulo varchar(50)
AS
    SELECT [IdCatalogo], [IDARTICULO], [ncm], [IdUnidad], [Cantidad], [Preciounitario], [Estadistica], [valorrelacionestadistica], [IdPais], [EstadoMerc], [Sufijos], [descripcion], [Biendeuso], [codprorrateo], [insumostemp], [insumosacons], [cancelaciones], [cancCantidad], [cancnroitem], [cancnrosubitem], [deresp], [valorderesp], [lapi], [KGNETO], [FOB], [ITFILLER], [otros], [codigoean], [ArtKgUnitario], [ONCCACategoria], [ONCCACortes], [usuario], [fecha], [estado], [idpaisproc], [naladisa], [Descripcion_Maria], [observacion1], [observacion2], [observacion3], [observacion4], [observacion5], [observacion6], [observacion7], [observacion8], [observacion9]
    FROM [catarticulos]
    WHERE [IdCatalogo] = @IdCatalogo AND [IDARTICULO] = @Idarticulo
GO
