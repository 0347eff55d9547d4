-- Updates the columns a bulk edit touches.
CREATE PROCEDURE sp_catarticulosUpdateEspecial
    @IdCatalogo varchar(20) = NULL,
    @IDARTICULO varchar(50) = NULL,
    @ncm varchar(20) = NULL,
    @IdUnidad varchar(10) = NULL,
    @Preciounitario float = NULL,
    @IdPais varchar(10) = NULL,
    @Sufijos varchar(max) = NULL,
    @descripcion varchar(max) = NULL,
    @otros varchar(max) = NULL,
    @ArtKgUnitario float = NULL,
    @usuario varchar(50) = NULL,
    @fecha datetime = NULL,
    @naladisa varchar(20) = NULL,
    @Descripcion_Maria varchar(max) = NULL,
    @observacion1 varchar(max) = NULL,
    @observacion2 varchar(max) = NULL,
    @observacion3 varchar(max) = NULL,
    @observacion4 varchar(max) = NULL,
    @observacion5 varchar(max) = NULL,
    @observacion6 varchar(max) = NULL,
    @observacion7 varchar(max) = NULL,
    @observacion8 varchar(max) = NULL,
    @observacion9 varchar(max) = NULL
AS
    UPDATE catarticulos SET ncm = @ncm, IdUnidad = @IdUnidad, Preciounitario = @Preciounitario, IdPais = @IdPais, Sufijos = @Sufijos, descripcion = @descripcion, otros = @otros, ArtKgUnitario = @ArtKgUnitario, usuario = @usuario, fecha = @fecha, naladisa = @naladisa, Descripcion_Maria = @Descripcion_Maria, observacion1 = @observacion1, observacion2 = @observacion2, observacion3 = @observacion3, observacion4 = @observacion4, observacion5 = @observacion5, observacion6 = @observacion6, observacion7 = @observacion7, observacion8 = @observacion8, observacion9 = @observacion9
    WHERE IdCatalogo = @IdCatalogo AND IDARTICULO = @IDARTICULO
GO
