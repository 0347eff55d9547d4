CREATE PROCEDURE sp_PAISLoadByPrimaryKey
    @id varchar(10)
AS
    SELECT id, descripcion FROM PAIS WHERE id = @id
GO
