-- catarticulos_Get_List: every row of catarticulos.
CREATE PROCEDURE dbo.catarticulos_Get_List
AS
    SELECT [IdCatalogo], [IDARTICULO], [ncm], [IdUnidad], [Cantidad], [Preciounitario], [Estadistica], [valorrelacionestadistica], [IdPais], [EstadoMerc], [Sufijos], [descripcion], [Biendeuso], [codprorrateo], [insumostemp], [insumosacons], [cancelaciones], [cancCantidad], [cancnroitem], [cancnrosubitem], [deresp], [valorderesp], [lapi], [KGNETO], [FOB], [ITFILLER], [otros], [codigoean], [ArtKgUnitario], [ONCCACategoria], [ONCCACortes], [usuario], [fecha], [estado], [idpaisproc], [naladisa], [Descripcion_Maria], [observacion1], [observacion2], [observacion3], [observacion4], [observacion5], [observacion6], [observacion7], [observacion8], [observacion9]
    FROM [catarticulos]
GO
