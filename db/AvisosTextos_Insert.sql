-- AvisosTextos_Insert: adds an AvisosTextos row; @Id returns its new id.
CREATE PROCEDURE dbo.AvisosTextos_Insert
    @Id int OUTPUT,
    @Texto nvarchar(2000)
AS
    INSERT INTO [AvisosTextos] ([texto])
    VALUES (@Texto)
    SET @Id = SCOPE_IDENTITY()
GO
