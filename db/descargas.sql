-- descargas: the cancellations (discharges) each folder (interno) makes against earlier entries.
CREATE TABLE descargas (
    interno varchar(20) NOT NULL,
    dit varchar(30) NULL,
    item varchar(10) NULL,
    cantidad float NULL
)
GO
