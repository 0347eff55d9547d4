CREATE PROCEDURE sp_PAISInsert
    @id varchar(10), @descripcion varchar(100) = NULL
AS
    IF EXISTS (SELECT 1 FROM PAIS WHERE id = @id) RETURN 1
    INSERT INTO PAIS (id, descripcion) VALUES (@id, @descripcion)
    RETURN 0
GO
