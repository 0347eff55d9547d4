-- Avisos_Get_List: every row of Avisos.
CREATE PROCEDURE dbo.Avisos_Get_List
AS
    SELECT [id], [catalogo], [articulo], [ncm], [paisorigen], [idAvisosTextos]
    FROM [Avisos]
GO
