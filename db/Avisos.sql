-- Avisos: the notices, each for an article of a catalogue (or an NCM and origin country), pointing at its text.
CREATE TABLE Avisos (
    id int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    catalogo varchar(20) NULL,
    articulo varchar(80) NULL,
    ncm varchar(15) NULL,
    paisorigen varchar(5) NULL,
    idAvisosTextos int NULL
)
GO
