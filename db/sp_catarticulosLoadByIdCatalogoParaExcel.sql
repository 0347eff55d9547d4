-- The articles of a catalogue with the first annex code and annex description of each.
CREATE PROCEDURE sp_catarticulosLoadByIdCatalogoParaExcel
    @IdCatalogo varchar(20)
AS
    SELECT c.*,
        (SELECT MIN(a.IdArticulo_Anexo) FROM IdArticulo_Anexo a WHERE a.IdCatalogo = c.IdCatalogo AND a.IdArticulo = c.IDARTICULO) AS idarticulo_anexo,
        (SELECT MIN(d.Descripcion_Anexo) FROM Desripcion_Anexo d WHERE d.IdCatalogo = c.IdCatalogo AND d.IdArticulo = c.IDARTICULO) AS descripcion_anexo
    FROM catarticulos c
    WHERE c.IdCatalogo = @IdCatalogo
    ORDER BY c.IDARTICULO
GO
