-- AvisosTextos: the full texts of the notices and alerts.
CREATE TABLE AvisosTextos (
    id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    texto nvarchar(2000) NULL
)
GO
