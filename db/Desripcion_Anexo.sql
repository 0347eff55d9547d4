-- Desripcion_Anexo: annex descriptions of an article of a catalogue.
CREATE TABLE Desripcion_Anexo (
    IdDescripcion int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IdCatalogo varchar(20) NOT NULL,
    IdArticulo varchar(50) NOT NULL,
    Descripcion_Anexo varchar(max) NULL
)
GO
