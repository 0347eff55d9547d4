-- Bulk load: updates the article when the catalogue has it, else adds it.
CREATE PROCEDURE ActualizarArticulo_CargaMasiva
    @IdCatalogo varchar(20), @IdArticulo varchar(50), @Descripcion varchar(max) = NULL, @Descripcion_Maria varchar(max) = NULL,
    @NCM varchar(20) = NULL, @IdPais varchar(10) = NULL, @KgUnitario float = NULL, @Usuario varchar(50) = NULL, @fecha datetime = NULL,
    @EstadoMercaderia varchar(10) = NULL, @sufijos varchar(max) = NULL, @IdUnidad varchar(10) = NULL,
    @observacion1 varchar(max) = NULL, @observacion2 varchar(max) = NULL, @observacion3 varchar(max) = NULL,
    @observacion4 varchar(max) = NULL, @observacion5 varchar(max) = NULL, @observacion6 varchar(max) = NULL,
    @observacion7 varchar(max) = NULL, @observacion8 varchar(max) = NULL, @observacion9 varchar(max) = NULL,
    @estado varchar(10) = NULL
AS
    IF EXISTS (SELECT 1 FROM catarticulos WHERE IdCatalogo = @IdCatalogo AND IDARTICULO = @IdArticulo)
        UPDATE catarticulos SET descripcion = @Descripcion, Descripcion_Maria = @Descripcion_Maria, ncm = @NCM, IdPais = @IdPais,
            ArtKgUnitario = @KgUnitario, usuario = @Usuario, fecha = @fecha, EstadoMerc = @EstadoMercaderia, Sufijos = @sufijos,
            IdUnidad = @IdUnidad, observacion1 = @observacion1, observacion2 = @observacion2, observacion3 = @observacion3,
            observacion4 = @observacion4, observacion5 = @observacion5, observacion6 = @observacion6, observacion7 = @observacion7,
            observacion8 = @observacion8, observacion9 = @observacion9, estado = @estado
        WHERE IdCatalogo = @IdCatalogo AND IDARTICULO = @IdArticulo
    ELSE
        INSERT INTO catarticulos (IdCatalogo, IDARTICULO, descripcion, Descripcion_Maria, ncm, IdPais, ArtKgUnitario, usuario, fecha, EstadoMerc,
            Sufijos, IdUnidad, observacion1, observacion2, observacion3, observacion4, observacion5, observacion6, observacion7, observacion8, observacion9, estado)
        VALUES (@IdCatalogo, @IdArticulo, @Descripcion, @Descripcion_Maria, @NCM, @IdPais, @KgUnitario, @Usuario, @fecha, @EstadoMercaderia,
            @sufijos, @IdUnidad, @observacion1, @observacion2, @observacion3, @observacion4, @observacion5, @observacion6, @observacion7, @observacion8, @observacion9, @estado)
GO
