-- AdjuntosCatarticulos: files attached to an article of a catalogue.
CREATE TABLE AdjuntosCatarticulos (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IdCatalogo varchar(20) NOT NULL,
    IDARTICULO varchar(50) NOT NULL,
    ArchivoNombre varchar(255) NULL,
    Descripcion varchar(255) NULL,
    ArchivoBinario varbinary(max) NULL
)
GO
