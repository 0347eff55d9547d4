CREATE PROCEDURE sp_catalogoUpdate
    @idcatalogo varchar(20), @descripcion varchar(100) = NULL, @sufijoAA varchar(10) = NULL
AS
    UPDATE catalogo SET descripcion = @descripcion, sufijoAA = @sufijoAA WHERE idcatalogo = @idcatalogo
GO
