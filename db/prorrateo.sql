-- prorrateo: the expenses of each folder (interno) spread over its items.
CREATE TABLE prorrateo (
    interno varchar(20) NOT NULL,
    concepto varchar(50) NULL,
    importe decimal(18, 2) NULL
)
GO
