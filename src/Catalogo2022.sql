-- Catalogo2022.accdb: the Sergas orthoprosthetic catalogue, a few articles of each family
-- (1 SILLAS, 2 PRÓTESIS, 3 ESPECIALES, 4 ORTESIS, 5 IMPLANTES COCLEARES, 6 PRESOTERAPIA), with the
-- columns MDIGestion.ImportarCatalogo reads. The article code is codigosubgrupo & codigotipogrupo
-- without spaces. The build runs this script with sqlite3 into a file of the Access engine
-- stand-in (stubs/AccessEngine): a SQLite database whose declared column types are Access types
-- (VARCHAR(n) Text, LONGTEXT Memo, DOUBLE, LONG, SMALLINT Integer).
CREATE TABLE Catalogo (
  codigoarticulo VARCHAR(20), codigosubgrupo VARCHAR(10), codigotipogrupo VARCHAR(10),
  codigofamilia SMALLINT, articulo VARCHAR(255), descripcion LONGTEXT, adaptacion VARCHAR(50),
  aportesergas DOUBLE, aporteusuario DOUBLE, duracion LONG,
  lateralidad VARCHAR(10), productoprincipal VARCHAR(10), prescriptor VARCHAR(10),
  necesitaprotocolo VARCHAR(10), comisioncentral VARCHAR(10), verificacionadaptacion VARCHAR(10),
  admiteaccesorios VARCHAR(10), prescribircomorecambio VARCHAR(10),
  precioantiguo LONGTEXT, codigoCCAA VARCHAR(20), codigoantiguo VARCHAR(20), tecidoplano VARCHAR(10));
INSERT INTO Catalogo VALUES
 ('SRM010A', 'SRM 010', 'A', 1, 'SILLA DE RUEDAS MANUAL NO AUTOPROPULSABLE PLEGABLE', 'Silla de ruedas manual plegable para traslado por acompañante', 'BÁSICA', 293.6, 0, 36, 'NO', 'SI', 'RHB', 'NO', 'NO', 'NO', 'SI', 'NO', NULL, 'GA1201', 'SR001', NULL),
 ('SRM020A', 'SRM 020', 'A', 1, 'SILLA DE RUEDAS MANUAL AUTOPROPULSABLE LIGERA', 'Silla de ruedas autopropulsable de aluminio, respaldo abatible', 'BÁSICA', 514.2, 30, 36, 'NO', 'SI', 'RHB', 'NO', 'NO', 'SI', 'SI', 'NO', NULL, 'GA1202', 'SR002', NULL),
 ('PMS010B', 'PMS 010', 'B', 2, 'PRÓTESIS PARCIAL DE MANO ESTÉTICA', 'Prótesis parcial de mano de silicona a medida', 'ADAPTACIÓN ESPECÍFICA', 1250.0, 0, 24, 'SI', 'SI', 'TRA', 'SI', 'NO', 'SI', 'NO', 'NO', '1.100,00 €', 'GA2201', 'PM001', NULL),
 ('PMI020A', 'PMI 020', 'A', 2, 'ENCAJE TIBIAL DE CONTACTO TOTAL', 'Encaje para prótesis tibial con liner de silicona', 'ADAPTACIÓN ESPECÍFICA', 2130.5, 0, 24, 'SI', 'NO', 'RHB', 'SI', 'NO', 'SI', 'SI', 'SI', NULL, 'GA2202', 'PI002', NULL),
 ('EPE010A', 'EPE 010', 'A', 3, 'CALZADO ORTOPÉDICO PARA GRANDES DEFORMIDADES', 'Par de zapatos a medida para pie con grandes deformidades', 'ELABORACIÓN A MEDIDA', 482.0, 30, 12, 'NO', 'SI', 'TRA', 'NO', 'NO', 'SI', 'NO', 'NO', NULL, 'GA3201', 'EP001', NULL),
 ('OTC000A', 'OTC 000', 'A', 4, 'SOPORTE LUMBOSACRO ELÁSTICO', 'Faja lumbosacra de tejido elástico con flejes posteriores', 'BÁSICA', 45.08, 0, 12, 'NO', 'SI', 'RHB', 'NO', 'NO', 'NO', 'NO', 'NO', NULL, 'GA4201', 'OT001', 'NO'),
 ('OTC010B', 'OTC 010', 'B', 4, 'CORSÉ DE TEJIDO PLANO LUMBOSACRO', 'Corsé lumbosacro de tejido no elástico con ballenas', 'BÁSICA', 68.4, 0, 12, 'NO', 'SI', 'RHB', 'NO', 'NO', 'NO', 'NO', 'NO', NULL, 'GA4202', 'OT002', 'SI'),
 ('OMI020A', 'OMI 020', 'A', 4, 'ORTESIS DE RODILLA ARTICULADA', 'Rodillera articulada con control de flexoextensión', 'COMPONENTE', 155.3, NULL, NULL, 'SI', 'SI', 'TRA', 'NO', 'NO', 'NO', 'NO', 'NO', NULL, 'GA4203', 'OM003', NULL),
 ('IAC010A', 'IAC 010', 'A', 5, 'PROCESADOR DE IMPLANTE COCLEAR', 'Renovación del procesador externo del implante coclear', 'COMPONENTE', 6750.0, 0, 84, 'SI', 'SI', 'ORL', 'SI', 'SI', 'SI', 'NO', 'SI', NULL, 'GA5201', 'IC001', NULL),
 ('PRE010A', 'PRE 010', 'A', 6, 'PRENDA DE PRESOTERAPIA PARA BRAZO A MEDIDA', 'Manga de presoterapia a medida, compresión clase II', 'ELABORACIÓN A MEDIDA', 120.75, 0, 6, 'SI', 'SI', 'RHB', 'NO', 'NO', 'SI', 'NO', 'NO', NULL, 'GA6201', 'PR001', NULL);
