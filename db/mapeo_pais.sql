-- mapeo_pais: country names as other systems write them, mapped to the PAIS id.
CREATE TABLE mapeo_pais (
    idPais varchar(10) NOT NULL,
    Pais_Externo varchar(100) NOT NULL,
    PRIMARY KEY (idPais, Pais_Externo)
)
GO
