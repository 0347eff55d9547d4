-- AvisosTextos_Get_List: every row of AvisosTextos.
CREATE PROCEDURE dbo.AvisosTextos_Get_List
AS
    SELECT [id], [texto]
    FROM [AvisosTextos]
GO
