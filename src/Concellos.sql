-- Concellos.accdb: the municipalities of Galicia and their Sergas health area (1 Santiago,
-- 2 Ferrol, 3 A Coruña, 4 Pontevedra, 5 Vigo, 6 Lugo, 7 Ourense). Module1.ActualizarConcellos
-- copies this table into Ortopedias.accdb. The build runs this script with sqlite3 into a file
-- of the Access engine stand-in (stubs/AccessEngine): a SQLite database whose declared column
-- types are Access types (VARCHAR(n) Text, TINYINT Byte).
CREATE TABLE Concellos (concello VARCHAR(100), codigoarea TINYINT);
INSERT INTO Concellos (concello, codigoarea) VALUES
 ('SANTIAGO DE COMPOSTELA', 1), ('A BAÑA', 1), ('AMES', 1), ('TEO', 1), ('NEGREIRA', 1), ('ARZÚA', 1), ('PADRÓN', 1),
 ('FERROL', 2), ('NARÓN', 2), ('NEDA', 2), ('FENE', 2), ('PONTEDEUME', 2), ('AS PONTES DE GARCÍA RODRÍGUEZ', 2), ('ORTIGUEIRA', 2),
 ('A CORUÑA', 3), ('ARTEIXO', 3), ('CULLEREDO', 3), ('OLEIROS', 3), ('CAMBRE', 3), ('BETANZOS', 3), ('CARBALLO', 3),
 ('PONTEVEDRA', 4), ('MARÍN', 4), ('SANXENXO', 4), ('POIO', 4), ('VILAGARCÍA DE AROUSA', 4), ('CAMBADOS', 4),
 ('VIGO', 5), ('REDONDELA', 5), ('CANGAS', 5), ('MOAÑA', 5), ('O PORRIÑO', 5), ('TUI', 5), ('BAIONA', 5),
 ('LUGO', 6), ('MONFORTE DE LEMOS', 6), ('VILALBA', 6), ('SARRIA', 6), ('CHANTADA', 6), ('VIVEIRO', 6),
 ('OURENSE', 7), ('VERÍN', 7), ('O BARCO DE VALDEORRAS', 7), ('O CARBALLIÑO', 7), ('XINZO DE LIMIA', 7), ('CELANOVA', 7);
