CREATE PROCEDURE sp_catalogoLoadAll
AS
    SELECT idcatalogo, descripcion, sufijoAA FROM catalogo ORDER BY idcatalogo
GO
