-- catalogo_Get_List: every row of catalogo.
CREATE PROCEDURE dbo.catalogo_Get_List
AS
    SELECT [idcatalogo], [descripcion], [sufijoAA]
    FROM [catalogo]
GO
