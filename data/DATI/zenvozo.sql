-- DATI\zenvozo.mdb: reference archive opened by ZenvozoIO.ImpostaDB (conn). Tables: legenda,
-- catMat, catPon, materiali (by norma), ft, sdvar, carDinaMat, pareti11552 + paretiMat, Ug.
-- Values marked PLAUSIBLE are not copied from a standard: check them before relying on them.

-- Symbols of the reports (ClsProg.ScriviLegenda/ScriviClimaInt, ClsPareteTermica): IDs 1-11
-- interior climate columns, 13-21 layer table, 27-37 wall detail table. Labels are the program's
-- quantities; wording written for this archive.
CREATE TABLE legenda (ID INTEGER, Grandezza TEXT, Simbolo TEXT, "Unità di misura" TEXT,
 Font TEXT DEFAULT 'Times New Roman', Pedice TEXT DEFAULT '', Colore TEXT DEFAULT 'Black',
 Software TEXT DEFAULT 'LETO,PAN,APOLLO,IRIS,EREBO');
INSERT INTO legenda (ID, Grandezza, Simbolo, Pedice, "Unità di misura") VALUES
 (1,'Temperatura esterna','θ','e','°C'),(2,'Pressione di vapore esterna','p','e','Pa'),
 (3,'Umidità relativa esterna','φ','e','%'),(4,'Temperatura interna','θ','i','°C'),
 (5,'Pressione di vapore interna','p','i','Pa'),(6,'Umidità relativa interna','φ','i','%'),
 (7,'Pressione di saturazione minima','p','sat,min','Pa'),(8,'Temperatura superficiale minima (muffa)','θ','si,min','°C'),
 (9,'Temperatura superficiale minima (condensa)','θ','si,cond','°C'),(10,'Fattore di temperatura','f','Rsi','-'),
 (11,'Fattore di temperatura minimo','f','Rsi,min','-'),(12,'',NULL,NULL,NULL),
 (13,'Spessore','s','','m'),(14,'Massa volumica','ρ','','kg/m³'),(15,'Conduttività termica','λ','','W/mK'),
 (16,'Capacità termica specifica','c','','J/kgK'),(17,'Fattore di resistenza al vapore','μ','','-'),
 (18,'Massa superficiale','M','s','kg/m²'),(19,'Resistenza termica','R','','m²K/W'),
 (20,'Spessore d''aria equivalente','s','d','m'),(21,'Diffusività termica','a','','mm²/s'),
 (27,'Spessore','s','','m'),(28,'Massa volumica','ρ','','kg/m³'),(29,'Conduttività termica','λ','','W/mK'),
 (30,'Capacità termica specifica','c','','J/kgK'),(31,'Fattore di resistenza al vapore','μ','','-'),
 (32,'Massa superficiale','M','s','kg/m²'),(33,'Resistenza termica','R','','m²K/W'),
 (34,'Spessore d''aria equivalente','s','d','m'),(35,'Diffusività termica','a','','mm²/s'),
 (36,'Trasmittanza termica','U','','W/m²K'),(37,'Trasmittanza termica periodica','Y','ie','W/m²K');

CREATE TABLE catMat (ID INTEGER, cat TEXT, descr TEXT);
INSERT INTO catMat VALUES (1,'CLS','Calcestruzzi'),(2,'GOM','Gomme'),(3,'IMP','Impermeabilizzanti'),
 (4,'INA','Intercapedini d''aria'),(5,'INT','Intonaci e malte'),(6,'ISO','Isolanti'),(7,'LEG','Legno'),
 (8,'MET','Metalli'),(9,'MUR','Murature'),(10,'PAV','Pavimenti'),(11,'PLA','Materie plastiche'),
 (12,'RES','Materiali resilienti'),(13,'ROC','Rocce e pietre'),(14,'SOL','Solai'),(15,'TRN','Terreni'),
 (16,'VAR','Vari');

-- Bridge categories (cat = keys of ZenvozoStringhe.mappaCat).
CREATE TABLE catPon (ID INTEGER, cat TEXT, descr TEXT, bModAgg INTEGER DEFAULT 0);
INSERT INTO catPon (ID, cat, descr) VALUES (1,'A','Nodo a croce'),(2,'B','Balcone'),(3,'C','Angolo'),
 (4,'GF','Controterra'),(5,'IF','Solaio interpiano'),(6,'IW','Parete interna'),(7,'P','Pilastro'),
 (8,'PP','Piano pilotis'),(9,'R','Copertura'),(10,'S','Cambiamento di spessore o materiale'),
 (11,'SN','Struttura non omogenea'),(12,'T','Terrazza'),(13,'W','Serramento'),(14,'SB','Cassonetto');

CREATE TABLE materiali (ID INT DEFAULT 0, nr INT DEFAULT 0, cat VARCHAR DEFAULT '', descr VARCHAR DEFAULT '', spess DOUBLE DEFAULT 0, rho DOUBLE DEFAULT 0, lambda DOUBLE DEFAULT 0, c DOUBLE DEFAULT 0, mu DOUBLE DEFAULT 0, bUte TINYINT DEFAULT 0, azienda VARCHAR DEFAULT '', lambdaD DOUBLE DEFAULT 0, tipo INTEGER DEFAULT 0, Tprog DOUBLE DEFAULT 0, fT DOUBLE DEFAULT 0, W100 DOUBLE DEFAULT 0, URrif DOUBLE DEFAULT 0, Wrif DOUBLE DEFAULT 0, fw DOUBLE DEFAULT 0, URprog DOUBLE DEFAULT 0, rigDin DOUBLE DEFAULT 0, norma TEXT DEFAULT '', bDina BYTE DEFAULT 0, res DOUBLE DEFAULT 0, massaSup DOUBLE DEFAULT 0, epsEst DOUBLE DEFAULT 0.9, epsInt DOUBLE DEFAULT 0.9);
CREATE TABLE pareti11552 (IDpar INTEGER DEFAULT 0, ID INTEGER DEFAULT 0, descr TEXT DEFAULT '', orient INT DEFAULT 0, spess DOUBLE DEFAULT 0, massaSup DOUBLE DEFAULT 0, area DOUBLE DEFAULT 0, azienda TEXT DEFAULT '', nome TEXT DEFAULT '', codice TEXT DEFAULT '', alpha DOUBLE DEFAULT 0, eps DOUBLE DEFAULT 0, indCol TINYINT DEFAULT 0, bIrr TINYINT DEFAULT 0, bPig INTEGER DEFAULT 0, A INTEGER DEFAULT 0, R INTEGER DEFAULT 0, G INTEGER DEFAULT 0, B INTEGER DEFAULT 0, U DOUBLE DEFAULT 0, Yie DOUBLE DEFAULT 0, Chi DOUBLE DEFAULT 0, Rse DOUBLE DEFAULT 0, Rsi DOUBLE DEFAULT 0, bInt INTEGER DEFAULT 0, ChiInt DOUBLE DEFAULT 0, ChiEst DOUBLE DEFAULT 0, tipoDato INTEGER DEFAULT 0, bChius INTEGER DEFAULT 0, tipoInv INTEGER DEFAULT 0, posIso DOUBLE DEFAULT 0, spessIso DOUBLE DEFAULT 0, UanteOp DOUBLE DEFAULT 0, isolante TEXT DEFAULT '', indDB INTEGER DEFAULT 0, alpha1 DOUBLE DEFAULT 0, alpha2 DOUBLE DEFAULT 0);
CREATE TABLE paretiMat (ID INT DEFAULT 0, IDpar INT DEFAULT 0, nr INT DEFAULT 0, cat VARCHAR DEFAULT '', descr VARCHAR DEFAULT '', spess DOUBLE DEFAULT 0, rho DOUBLE DEFAULT 0, lambda DOUBLE DEFAULT 0, C DOUBLE DEFAULT 0, mu DOUBLE DEFAULT 0, azienda VARCHAR DEFAULT '', bUte BYTE DEFAULT 0, bDina BYTE DEFAULT 0, epsEst DOUBLE DEFAULT 0.9, epsInt DOUBLE DEFAULT 0.9, vent BYTE DEFAULT 0, areaVent DOUBLE DEFAULT 0, rigDin DOUBLE DEFAULT 0, descrMulti VARCHAR DEFAULT '', IDmat INT DEFAULT 0, colR DOUBLE DEFAULT 255, colG DOUBLE DEFAULT 255, colB DOUBLE DEFAULT 255, bAgg INTEGER DEFAULT 0, tipoUnitDich INTEGER DEFAULT 0, valUnitDich DOUBLE DEFAULT 0, b DOUBLE DEFAULT 0);
-- Materials. norma = Tag of the source radio buttons in UcParete: 10351pA (UNI 10351), 10456
-- (UNI EN ISO 10456), 10355 (UNI 10355, blocks and floors given by R and massaSup; lambda and rho
-- below are the equivalent values spess/R and massaSup/spess), 6946 (air layers), letteratura.
-- Values as recalled from those standards; rows marked (P) are PLAUSIBLE, not from a table.
INSERT INTO materiali (ID, cat, norma, descr, spess, rho, lambda, c, mu, massaSup, res, rigDin) VALUES
 (1,'INT','10351pA','Intonaco di calce e gesso',0,1400,0.70,1000,10,0,0,0),
 (2,'INT','10351pA','Malta di calce o di calce e cemento',0,1800,0.90,1000,20,0,0,0),
 (3,'INT','10351pA','Malta di cemento',0,2000,1.40,1000,25,0,0,0),
 (4,'INT','10351pA','Intonaco di gesso',0,1200,0.35,1000,10,0,0,0),
 (5,'CLS','10351pA','Calcestruzzo di inerti naturali',0,2400,1.91,1000,80,0,0,0),
 (6,'CLS','10456','Calcestruzzo armato (1% acciaio)',0,2300,2.30,1000,80,0,0,0),
 (7,'CLS','10351pA','Calcestruzzo alleggerito (P)',0,1000,0.35,1000,10,0,0,0),
 (8,'ISO','10351pA','Polistirene espanso sinterizzato (EPS)',0,20,0.040,1450,60,0,0,0),
 (9,'ISO','10351pA','Polistirene espanso estruso (XPS)',0,35,0.035,1450,150,0,0,0),
 (10,'ISO','10351pA','Poliuretano espanso in lastre',0,35,0.032,1400,60,0,0,0),
 (11,'ISO','10351pA','Lana di roccia, pannelli',0,70,0.042,1030,1,0,0,0),
 (12,'ISO','10351pA','Lana di vetro, pannelli',0,30,0.040,1030,1,0,0,0),
 (13,'ISO','10351pA','Sughero espanso',0,110,0.045,1560,10,0,0,0),
 (14,'LEG','10351pA','Abete (flusso perpendicolare alle fibre)',0,450,0.12,1600,50,0,0,0),
 (15,'LEG','10351pA','Quercia (flusso perpendicolare alle fibre)',0,850,0.22,1600,50,0,0,0),
 (16,'MET','10351pA','Acciaio',0,7800,52,450,1000000,0,0,0),
 (17,'MET','10351pA','Alluminio',0,2700,220,880,1000000,0,0,0),
 (18,'VAR','10351pA','Lastre di cartongesso',0,900,0.21,1000,10,0,0,0),
 (19,'VAR','10456','Vetro sodocalcico',0,2500,1.00,750,1000000,0,0,0),
 (20,'IMP','10351pA','Bitume (guaina)',0,1200,0.17,1000,50000,0,0,0),
 (21,'IMP','10351pA','Polietilene (barriera al vapore)',0,950,0.35,1800,100000,0,0,0),
 (22,'PLA','10351pA','Cloruro di polivinile (PVC)',0,1390,0.16,900,50000,0,0,0),
 (23,'GOM','10456','Gomma naturale',0,910,0.13,1100,10000,0,0,0),
 (24,'ROC','10351pA','Granito (P)',0,2500,3.20,1000,10000,0,0,0),
 (25,'ROC','10351pA','Pietra calcarea compatta (P)',0,2000,1.40,1000,50,0,0,0),
 (26,'ROC','10456','Pietrame e malta (muratura) (P)',0,2200,1.80,1000,50,0,0,0),
 (27,'PAV','10351pA','Piastrelle in ceramica',0,2300,1.00,840,200,0,0,0),
 (28,'PAV','10351pA','Parquet di legno',0,650,0.15,1600,50,0,0,0),
 (29,'MUR','10351pA','Mattoni pieni di laterizio',0,1800,0.72,1000,10,0,0,0),
 (30,'MUR','10355','Muratura di mattoni forati 8 cm (P)',0.08,790,0.40,1000,10,63,0.20,0),
 (31,'MUR','10355','Muratura di mattoni forati 12 cm (P)',0.12,750,0.387,1000,10,90,0.31,0),
 (32,'MUR','10355','Muratura di blocchi semipieni 25 cm (P)',0.25,1000,0.446,1000,10,250,0.56,0),
 (33,'MUR','10355','Muratura di blocchi alveolati 30 cm (P)',0.30,850,0.25,1000,10,255,1.20,0),
 (34,'MUR','10355','Muratura di blocchi di calcestruzzo 20 cm (P)',0.20,1400,0.667,1000,20,280,0.30,0),
 (35,'SOL','10355','Solaio in laterocemento 16+4 (P)',0.20,1300,0.769,1000,20,260,0.26,0),
 (36,'SOL','10355','Solaio in laterocemento 20+4 (P)',0.24,1250,0.80,1000,20,300,0.30,0),
 (37,'SOL','10355','Solaio a lastre tipo predalle 24 cm (P)',0.24,1375,0.857,1000,30,330,0.28,0),
 (38,'INA','6946','Intercapedine d''aria non ventilata 2 cm',0.02,1.2,0.111,1008,1,0,0.18,0),
 (39,'INA','6946','Intercapedine d''aria non ventilata 5 cm',0.05,1.2,0.278,1008,1,0,0.18,0),
 (40,'INA','6946','Intercapedine d''aria debolmente ventilata 5 cm',0.05,1.2,0.556,1008,1,0,0.09,0),
 (41,'TRN','10456','Argilla o limo',0,1500,1.50,2000,50,0,0,0),
 (42,'TRN','10456','Sabbia o ghiaia',0,1800,2.00,1110,50,0,0,0),
 (43,'RES','letteratura','Materassino in fibra di poliestere (P)',0.01,100,0.040,1300,5,0,0,12),
 (44,'RES','letteratura','Polietilene espanso reticolato (P)',0.005,30,0.040,1800,2000,0,0,80);

-- Moisture/temperature conversion (UNI EN ISO 10456): PLAUSIBLE factors for a few material types.
CREATE TABLE ft (ID INTEGER, IDmat INTEGER, lambda DOUBLE, ft DOUBLE, fw DOUBLE DEFAULT 0,
 tipoUmid INTEGER DEFAULT 0, W50 DOUBLE DEFAULT 0, W80 DOUBLE DEFAULT 0, W100 DOUBLE DEFAULT 0);
INSERT INTO ft (ID, IDmat, lambda, ft, fw, tipoUmid, W50, W80, W100) VALUES
 (1,1,0.030,0.0036,0,0,0,0,0),(2,1,0.040,0.0034,0,0,0,0,0),(3,2,0.030,0.0030,0,0,0,0,0),
 (4,3,0.025,0.0055,0,0,0,0,0),(5,4,0.035,0.0046,0,0,0,0,0),(6,4,0.045,0.0041,0,0,0,0,0),
 (7,5,0.10,0.0030,4,1,5,10,30),(8,6,1.0,0.0010,4,1,20,40,150);
CREATE TABLE sdvar (IDmat INTEGER DEFAULT 0, ur DOUBLE DEFAULT 0, sd DOUBLE DEFAULT 0);
CREATE TABLE carDinaMat (IDpar INTEGER DEFAULT 0, IDmat INTEGER DEFAULT 0, cat TEXT DEFAULT '',
 tipo TINYINT DEFAULT 0, tipoUM TINYINT DEFAULT 0, lambdaD DOUBLE DEFAULT 0, Ft DOUBLE DEFAULT 0,
 Fw DOUBLE DEFAULT 0, W100 DOUBLE DEFAULT 0, Wrif DOUBLE DEFAULT 0, URrif DOUBLE DEFAULT 0,
 Tprog DOUBLE DEFAULT 0, UrProg DOUBLE DEFAULT 0);

-- Typical existing structures in the manner of UNI/TR 11552 (PLAUSIBLE make-up): layers
-- (IDmat, spess) from the materials above; spess, massaSup and U are computed from the layers
-- with Rsi/Rse of UNI EN ISO 6946 (wall 0.13/0.04, roof 0.10/0.04, floor 0.17/0.04).
-- orient: >0 wall, 0 roof, -1 floor on ground/unheated space, -2 internal floor. IDpar comes
-- first: the archive grids (FrmArchOpa, FrmApriPar) take the key from column 0.
INSERT INTO pareti11552 (ID, IDpar, descr, orient, Rsi, Rse, bInt, alpha, eps, bIrr) VALUES
 (0,1,'Muratura in pietrame intonacata, 50 cm',1,0.13,0.04,0,0.6,0.9,1),
 (0,2,'Muratura in mattoni pieni intonacata, 38 cm',1,0.13,0.04,0,0.6,0.9,1),
 (0,3,'Parete a cassa vuota in mattoni forati 12+8, non isolata',1,0.13,0.04,0,0.6,0.9,1),
 (0,4,'Parete in blocchi alveolati 30 cm intonacata',1,0.13,0.04,0,0.6,0.9,1),
 (0,5,'Parete in blocchi semipieni 25 cm con cappotto EPS 8 cm',1,0.13,0.04,0,0.6,0.9,1),
 (0,6,'Copertura piana in laterocemento 20+4, non isolata',0,0.10,0.04,0,0.6,0.9,1),
 (0,7,'Copertura in laterocemento 20+4 isolata con XPS 10 cm',0,0.10,0.04,0,0.6,0.9,1),
 (0,8,'Solaio su terreno non isolato',-1,0.17,0.04,0,0.6,0.9,1),
 (0,9,'Solaio su ambiente non riscaldato in laterocemento 16+4',-1,0.17,0.17,1,0.6,0.9,1),
 (0,10,'Solaio interpiano in laterocemento 20+4',-2,0.17,0.17,1,0.6,0.9,1);
CREATE TEMP TABLE strati (IDpar INTEGER, nr INTEGER, IDmat INTEGER, spess DOUBLE);
INSERT INTO strati VALUES (1,1,1,0.02),(1,2,26,0.46),(1,3,1,0.02),
 (2,1,1,0.015),(2,2,29,0.38),(2,3,1,0.015),
 (3,1,2,0.015),(3,2,31,0.12),(3,3,39,0.05),(3,4,30,0.08),(3,5,1,0.015),
 (4,1,2,0.015),(4,2,33,0.30),(4,3,1,0.015),
 (5,1,2,0.01),(5,2,8,0.08),(5,3,32,0.25),(5,4,1,0.015),
 (6,1,20,0.004),(6,2,3,0.05),(6,3,36,0.24),(6,4,1,0.015),
 (7,1,20,0.004),(7,2,3,0.04),(7,3,9,0.10),(7,4,36,0.24),(7,5,1,0.015),
 (8,1,27,0.015),(8,2,3,0.05),(8,3,5,0.15),(8,4,42,0.20),
 (9,1,28,0.015),(9,2,3,0.05),(9,3,35,0.20),(9,4,1,0.015),
 (10,1,28,0.015),(10,2,3,0.05),(10,3,36,0.24),(10,4,1,0.015);
INSERT INTO paretiMat (ID, IDpar, nr, IDmat, cat, descr, spess, rho, lambda, C, mu)
 SELECT 0, s.IDpar, s.nr, m.ID, m.cat, m.descr, s.spess, m.rho, m.lambda, m.c, m.mu
 FROM strati s JOIN materiali m ON m.ID = s.IDmat;
UPDATE pareti11552 SET
 spess = (SELECT SUM(spess) FROM strati WHERE strati.IDpar = pareti11552.IDpar),
 massaSup = (SELECT SUM(s.spess * m.rho) FROM strati s JOIN materiali m ON m.ID = s.IDmat WHERE s.IDpar = pareti11552.IDpar),
 U = 1.0 / (Rsi + Rse + (SELECT SUM(s.spess / m.lambda) FROM strati s JOIN materiali m ON m.ID = s.IDmat WHERE s.IDpar = pareti11552.IDpar));

-- Ug of double and triple glazing (UNI EN ISO 10077-1, appendix C, prospetto C.2) as recalled;
-- nrVetri 1 (single glazing, 5.7) PLAUSIBLE. emiss: 0 uncoated, 1..4 = e <= 0.20/0.15/0.10/0.05
-- (FrmArchFin cboEmiss); spess: 1..5 = 6/8/12/16/20 mm gaps (triple: 1..3 = 6/8/12); gas columns
-- are read by position (IndGas + 4). G = g of the glazing, PLAUSIBLE (UNI/TS 11300-1 order).
CREATE TABLE Ug (ID INTEGER, nrVetri INTEGER, emiss INTEGER, spess INTEGER, aria DOUBLE,
 argon DOUBLE, kripton DOUBLE, SF6 DOUBLE, xenon DOUBLE, G DOUBLE);
INSERT INTO Ug (nrVetri, emiss, spess, aria, argon, kripton, SF6, xenon) VALUES
 (1,0,1,5.7,5.7,5.7,5.7,5.7),
 (2,0,1,3.3,3.0,2.8,3.0,2.6),(2,0,2,3.1,2.9,2.7,3.1,2.6),(2,0,3,2.8,2.7,2.6,3.1,2.6),(2,0,4,2.7,2.6,2.6,3.1,2.6),(2,0,5,2.7,2.6,2.6,3.1,2.6),
 (2,1,1,2.7,2.3,1.9,2.3,1.6),(2,1,2,2.4,2.1,1.7,2.4,1.6),(2,1,3,2.0,1.8,1.6,2.4,1.6),(2,1,4,1.8,1.6,1.6,2.5,1.6),(2,1,5,1.8,1.7,1.6,2.5,1.7),
 (2,2,1,2.6,2.3,1.8,2.2,1.5),(2,2,2,2.3,2.0,1.6,2.3,1.4),(2,2,3,1.9,1.6,1.5,2.3,1.5),(2,2,4,1.7,1.5,1.5,2.4,1.5),(2,2,5,1.7,1.5,1.5,2.4,1.5),
 (2,3,1,2.6,2.2,1.7,2.1,1.4),(2,3,2,2.2,1.9,1.4,2.2,1.3),(2,3,3,1.8,1.5,1.3,2.3,1.3),(2,3,4,1.6,1.4,1.3,2.3,1.4),(2,3,5,1.6,1.4,1.4,2.3,1.4),
 (2,4,1,2.5,2.1,1.5,2.0,1.2),(2,4,2,2.1,1.7,1.3,2.1,1.1),(2,4,3,1.7,1.3,1.1,2.1,1.2),(2,4,4,1.4,1.2,1.2,2.2,1.2),(2,4,5,1.5,1.2,1.2,2.2,1.2),
 (3,0,1,2.3,2.1,1.8,1.9,1.7),(3,0,2,2.1,1.9,1.7,1.9,1.6),(3,0,3,1.9,1.8,1.6,2.0,1.6),
 (3,1,1,1.8,1.5,1.1,1.3,0.9),(3,1,2,1.5,1.3,1.0,1.3,0.8),(3,1,3,1.2,1.0,0.8,1.3,0.8),
 (3,2,1,1.7,1.4,1.1,1.2,0.9),(3,2,2,1.5,1.2,0.9,1.2,0.8),(3,2,3,1.2,1.0,0.7,1.3,0.7),
 (3,3,1,1.7,1.3,1.0,1.1,0.8),(3,3,2,1.4,1.1,0.8,1.1,0.7),(3,3,3,1.1,0.9,0.6,1.2,0.6),
 (3,4,1,1.6,1.2,0.9,1.1,0.7),(3,4,2,1.3,1.0,0.7,1.1,0.5),(3,4,3,1.0,0.8,0.5,1.1,0.5);
UPDATE Ug SET ID = rowid, G = CASE nrVetri WHEN 1 THEN 0.85 WHEN 2 THEN (CASE emiss WHEN 0 THEN 0.75 ELSE 0.67 END)
 ELSE (CASE emiss WHEN 0 THEN 0.70 ELSE 0.50 END) END;
