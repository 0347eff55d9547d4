CREATE TABLE [dbo].[TablaSistema] (
    [Propiedad] VARCHAR(100) NOT NULL PRIMARY KEY,
    [Valor] VARCHAR(500) NULL
)
GO
