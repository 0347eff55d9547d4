-- IdArticulo_Anexo: other article codes an article of a catalogue is known by.
CREATE TABLE IdArticulo_Anexo (
    IdCatalogo varchar(20) NOT NULL,
    IdArticulo varchar(50) NOT NULL,
    IdArticulo_Anexo varchar(50) NOT NULL,
    PRIMARY KEY (IdCatalogo, IdArticulo, IdArticulo_Anexo)
)
GO
