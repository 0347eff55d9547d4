-- Avisos_Delete: removes an Avisos row.
CREATE PROCEDURE dbo.Avisos_Delete
    @Id int
AS
    DELETE FROM [Avisos]
    WHERE [id] = @Id
GO
