-- Adds a catalogue; returns 1 when its id exists.
CREATE PROCEDURE sp_catalogoInsert
    @idcatalogo varchar(20), @descripcion varchar(100) = NULL, @sufijoAA varchar(10) = NULL
AS
    IF EXISTS (SELECT 1 FROM catalogo WHERE idcatalogo = @idcatalogo) RETURN 1
    INSERT INTO catalogo (idcatalogo, descripcion, sufijoAA) VALUES (@idcatalogo, @descripcion, @sufijoAA)
    RETURN 0
GO
