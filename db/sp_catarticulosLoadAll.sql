CREATE PROCEDURE sp_catarticulosLoadAll
AS
    SELECT * FROM catarticulos ORDER BY IdCatalogo, IDARTICULO
GO
