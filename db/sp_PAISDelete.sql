CREATE PROCEDURE sp_PAISDelete
    @id varchar(10)
AS
    DELETE FROM PAIS WHERE id = @id
GO
