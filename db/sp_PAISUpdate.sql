CREATE PROCEDURE sp_PAISUpdate
    @id varchar(10), @descripcion varchar(100) = NULL
AS
    UPDATE PAIS SET descripcion = @descripcion WHERE id = @id
GO
