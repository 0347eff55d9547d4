-- The agents of one type, by name.
CREATE PROCEDURE sp_AgentesBusqueda
    @TipoAgente int
AS
    SELECT Generadorid, Nombre, Direccion, Ciudad, Provincia, Telefonos, Otros_Datos
    FROM agentes WHERE TipoAgente = @TipoAgente ORDER BY Nombre
GO
