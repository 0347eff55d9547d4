-- Example data: three positions of the nomenclator and a catalogue (CAT1) whose articles use two of them.
INSERT INTO ncm ([001], [002], [003], [004], dii, die, dee, te, re, ri, ganancias) VALUES ('8471', '30', '.12', 'Maquinas automaticas para tratamiento de datos, portatiles', 0, 16, 0, 3, 2.5, 2.5, 0)
INSERT INTO ncm ([001], [002], [003], [004], dii, die, dee, te, re, ri, ganancias) VALUES ('8471', '41', '.10', 'Las demas maquinas automaticas para tratamiento de datos', 0, 16, 0, 3, 2.5, 2.5, 0)
INSERT INTO ncm ([001], [002], [003], [004], dii, die, dee, te, re, ri, ganancias) VALUES ('8517', '12', '.31', 'Telefonos moviles', 0, 20, 0, 3, 3, 3, 6)
INSERT INTO catalogo (idcatalogo, descripcion) VALUES ('CAT1', 'Catalogo de ejemplo')
INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion, tieneLNA, anexoLNA) VALUES ('CAT1', 'NB-14', '8471.30.12', 'Notebook 14', 0, NULL)
INSERT INTO catarticulos (IdCatalogo, IDARTICULO, ncm, descripcion, tieneLNA, anexoLNA) VALUES ('CAT1', 'TEL-5', '8517.12.31', 'Telefono movil', 1, 'Anexo II')
