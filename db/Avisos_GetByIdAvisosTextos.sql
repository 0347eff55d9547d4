-- Avisos_GetByIdAvisosTextos: the Avisos rows of IdAvisosTextos.
CREATE PROCEDURE dbo.Avisos_GetByIdAvisosTextos
    @IdAvisosTextos int
AS
    SELECT [id], [catalogo], [articulo], [ncm], [paisorigen], [idAvisosTextos]
    FROM [Avisos]
    WHERE [idAvisosTextos] = @IdAvisosTextos
GO
