-- AvisosTextos_Update: writes an AvisosTextos row.
CREATE PROCEDURE dbo.AvisosTextos_Update
    @Id int,
    @Texto nvarchar(2000)
AS
    UPDATE [AvisosTextos]
    SET [texto] = @Texto
    WHERE [id] = @Id
GO
