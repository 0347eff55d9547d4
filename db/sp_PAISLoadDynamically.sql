CREATE PROCEDURE sp_PAISLoadDynamically
    @id varchar(10) = NULL, @descripcion varchar(100) = NULL
AS
    SELECT id, descripcion FROM PAIS
    WHERE (@id IS NULL OR id = @id) AND (@descripcion IS NULL OR descripcion = @descripcion)
GO
