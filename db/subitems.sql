-- subitems: the goods items of each folder (interno), with the catalogue article and its NCM.
CREATE TABLE subitems (
    id int IDENTITY(1, 1) NOT NULL PRIMARY KEY,
    interno varchar(20) NOT NULL,
    idarticulo varchar(50) NULL,
    ncm varchar(20) NULL
)
GO
