-- catalogo_GetByIdcatalogo: the catalogo rows of Idcatalogo.
CREATE PROCEDURE dbo.catalogo_GetByIdcatalogo
    @Idcatalogo varchar(20)
AS
    SELECT [idcatalogo], [descripcion], [sufijoAA]
    FROM [catalogo]
    WHERE [idcatalogo] = @Idcatalogo
GO
