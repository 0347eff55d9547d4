CREATE PROCEDURE sp_catalogoLoadDynamically
    @idcatalogo varchar(20) = NULL, @descripcion varchar(100) = NULL, @sufijoAA varchar(10) = NULL
AS
    SELECT idcatalogo, descripcion, sufijoAA FROM catalogo
    WHERE (@idcatalogo IS NULL OR idcatalogo = @idcatalogo)
      AND (@descripcion IS NULL OR descripcion = @descripcion)
      AND (@sufijoAA IS NULL OR sufijoAA = @sufijoAA)
GO
