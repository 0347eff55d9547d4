-- Example data: two catalogues with their articles, two notice texts and three avisos.
INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('CAT1', 'Informatica'), ('CAT2', 'Ferreteria')
INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion) VALUES ('CAT1', 'NB-14', '8471.30.12', 'Notebook 14'), ('CAT1', 'NB-15', '8471.30.12', 'Notebook 15'), ('CAT1', 'TEL-5', '8517.12.31', 'Telefono movil'), ('CAT2', 'TOR-6', '7318.15.00', 'Tornillo M6')
INSERT INTO AvisosTextos (texto) VALUES (N'Requiere licencia no automatica'), (N'Controlar certificado de origen')
INSERT INTO Avisos (catalogo, articulo, ncm, paisorigen, idAvisosTextos) VALUES ('CAT1', 'NB-14', '8471.30.12', 'CN', 1), ('CAT1', 'TEL-5', '8517.12.31', 'VN', 2), ('CAT2', 'TOR-6', '7318.15.00', 'BR', 2)
