-- DATI\leto.mdb: LETO's reference tables, opened as modIO.connLeto. Several are read by column
-- position (fCorrCogen, etaE, etaRg, isolTubi): keep the column order.
-- Source of the values: isolTubi is DPR 412/93 allegato B. The others follow the structure of
-- UNI/TS 11300-2/-3/-4 (generation, emission, regulation, distribution efficiencies) and
-- UNI/TS 11300-1 (heat capacity), but their numbers are PLAUSIBLE values written for this
-- archive, not copied from the standards: check them against the standards before use.

-- Categories and types shown in the plant forms (FrmImpElem, FrmImpRegolazione, modLeto).
CREATE TABLE genCat (IDcat INTEGER, descr TEXT, bServizio INTEGER);
INSERT INTO genCat VALUES (1,'Caldaie',2),(2,'Pompe di calore',2),(3,'Generatori a biomassa',2),
 (4,'Cogeneratori',2),(5,'Teleriscaldamento',2),(6,'Solare termico',2),(7,'Emissione diretta',0),
 (-1,'Scaldacqua',1),(2,'Macchine frigorifere',3),(5,'Teleraffrescamento',3);
CREATE TABLE emissCat (IDcat INTEGER, cat TEXT, descr TEXT, bServizio INTEGER);
INSERT INTO emissCat VALUES (1,'RAD','Radiatori',0),(2,'VCV','Ventilconvettori',0),(3,'TCV','Termoconvettori',0),
 (4,'BOC','Bocchette e generatori ad aria calda',0),(5,'PAN','Pannelli radianti',0),
 (6,'IRR','Riscaldatori ad infrarossi',0),(7,'GAC','Generatori ad aria calda pensili',0),
 (8,'AER','Aerotermi ad acqua',0),(9,'STR','Strisce radianti',0),
 (1,'VCV','Ventilconvettori idronici',3),(2,'ESP','Terminali ad espansione diretta',3),(3,'ARM','Armadi autonomi',3),
 (4,'BOC','Bocchette in sistemi ad aria canalizzata',3),(5,'PAN','Pannelli radianti',3);
CREATE TABLE emissTipo (IDtipo INTEGER, IDcat INTEGER, descr TEXT, bRaffr INTEGER DEFAULT 0,
 bRisc0 INTEGER DEFAULT 0, bRisc1 INTEGER DEFAULT 0);
INSERT INTO emissTipo VALUES (1,1,'su parete esterna non isolata',0,1,1),(2,1,'su parete esterna isolata',0,1,1),
 (3,1,'su parete interna',0,1,1),(1,5,'annegati a pavimento',1,1,0),(2,5,'annegati a soffitto',1,1,0),
 (3,5,'a parete',0,1,0),(4,5,'a pavimento isolati (locali alti)',0,0,1),(5,5,'a pavimento annegati (locali alti)',0,0,1),
 (1,7,'a basamento o pensile',0,0,1),(2,7,'pensile a condensazione',0,0,1);
CREATE TABLE regCat (ID INTEGER, bServizio INTEGER, descr TEXT);
INSERT INTO regCat VALUES (0,0,'Manuale (solo termostato di caldaia)'),(1,0,'Solo climatica (sonda esterna)'),
 (2,0,'Solo di zona'),(3,0,'Solo per singolo ambiente'),(4,0,'Di zona e climatica'),
 (5,0,'Per singolo ambiente e climatica'),(1,3,'Centralizzata'),(2,3,'Di zona'),(3,3,'Per singolo ambiente');
CREATE TABLE regTipo (ID INTEGER, bServizio INTEGER, descr TEXT);
INSERT INTO regTipo VALUES (1,0,'On-off'),(2,0,'Proporzionale, banda 2 °C'),(3,0,'Proporzionale, banda 1 °C'),
 (4,0,'Proporzionale, banda 0,5 °C'),(5,0,'PI o PID'),(1,3,'On-off'),(2,3,'Proporzionale'),(3,3,'PI o PID');

-- Regulation efficiency (ClsRegolazione, heating): reg = regCat.ID, car = regTipo.ID, columns
-- e1..e3 by emission type (1 low inertia, 2 embedded panels decoupled, 3 not decoupled).
CREATE TABLE etaRg (ID INTEGER, reg INTEGER, car INTEGER, e1 DOUBLE, e2 DOUBLE, e3 DOUBLE);
INSERT INTO etaRg (reg, car, e1, e2, e3) VALUES (1,0,0.92,0.90,0.88),
 (2,1,0.93,0.91,0.87),(2,2,0.94,0.92,0.88),(2,3,0.98,0.96,0.92),(2,4,0.99,0.98,0.94),(2,5,0.995,0.99,0.97),
 (3,1,0.94,0.92,0.88),(3,2,0.96,0.94,0.90),(3,3,0.98,0.97,0.93),(3,4,0.99,0.98,0.95),(3,5,0.995,0.99,0.98),
 (4,1,0.96,0.95,0.93),(4,2,0.96,0.95,0.93),(4,3,0.97,0.96,0.94),(4,4,0.98,0.97,0.95),(4,5,0.995,0.99,0.98),
 (5,1,0.97,0.96,0.94),(5,2,0.97,0.96,0.94),(5,3,0.98,0.97,0.95),(5,4,0.99,0.98,0.96),(5,5,0.995,0.995,0.99);
UPDATE etaRg SET ID = rowid;

-- Emission efficiency (ClsEmissione.CalcEta): ID = terminal + 100 x height band (0: up to 4 m,
-- 1: 6 m, 2: 10 m, 3: 14 m, the value in alt); e0 (load band not set) = e1; e1..e3 by annual
-- load per volume (< 4, 4-10, > 10 W/m3). Terminals: modLeto.StermEmiss.
CREATE TABLE etaE (ID INTEGER, alt DOUBLE, e0 DOUBLE, e1 DOUBLE, e2 DOUBLE, e3 DOUBLE);
CREATE TEMP TABLE te (t INTEGER, a DOUBLE, b DOUBLE, c DOUBLE, k DOUBLE);
INSERT INTO te VALUES (1,0.93,0.91,0.89,0.02),(2,0.95,0.94,0.92,0.02),(3,0.96,0.95,0.92,0.02),
 (4,0.96,0.95,0.94,0.02),(5,0.94,0.93,0.92,0.02),(6,0.94,0.92,0.90,0.02),(7,0.99,0.98,0.97,0.02),
 (8,0.97,0.95,0.93,0.02),(9,0.97,0.95,0.93,0.005),(10,0.99,0.98,0.97,0.005),(11,0.99,0.98,0.97,0.005),
 (12,0.99,0.98,0.97,0.005);
INSERT INTO etaE SELECT te.t + 100 * x.n, x.h, te.a - te.k * x.n, te.a - te.k * x.n, te.b - te.k * x.n, te.c - te.k * x.n
 FROM te JOIN (SELECT 0 AS n, 4 AS h UNION ALL SELECT 1, 6 UNION ALL SELECT 2, 10 UNION ALL SELECT 3, 14) x;

-- Distribution efficiency, simplified method (ClsCircuito): tipo and posiz as in
-- FrmImpRiscDistrW, piani only for tipo 4; columns A..E = insulation classes.
CREATE TABLE etaD (ID INTEGER, tipo INTEGER, posiz INTEGER, piani INTEGER, A DOUBLE, B DOUBLE,
 C DOUBLE, D DOUBLE, E DOUBLE);
WITH t(tipo, posiz, piani, base) AS (VALUES (1,1,0,0.990),(1,2,0,0.970),(1,3,0,0.980),(2,1,0,0.980),
 (2,2,0,0.960),(2,3,0,0.970),(3,1,0,0.970),(3,2,0,0.950),(3,3,0,0.960)
 UNION ALL SELECT 4, p.posiz, n.piani, 0.900 + 0.02 * p.posiz + 0.005 * n.piani
 FROM (SELECT 1 AS posiz UNION ALL SELECT 2 UNION ALL SELECT 3) p
 JOIN (SELECT 1 AS piani UNION ALL SELECT 2 UNION ALL SELECT 3 UNION ALL SELECT 4) n)
INSERT INTO etaD (tipo, posiz, piani, A, B, C, D, E) SELECT tipo, posiz, piani, base, base - 0.01,
 base - 0.02, base - 0.04, base - 0.06 FROM t;
UPDATE etaD SET ID = rowid;

-- Minimum insulation thickness of pipes, DPR 412/93 allegato B (mm there, metres here): lambda of
-- the insulation (W/mK) by outer pipe diameter < 20, 20-39, 40-59, 60-79, 80-99, >= 100 mm.
CREATE TABLE isolTubi (ID INTEGER, lambda DOUBLE, d20 DOUBLE, d40 DOUBLE, d60 DOUBLE, d80 DOUBLE,
 d100 DOUBLE, d100p DOUBLE);
INSERT INTO isolTubi VALUES (1,0.030,0.013,0.019,0.026,0.033,0.037,0.040),(2,0.032,0.014,0.021,0.029,0.036,0.040,0.044),
 (3,0.034,0.015,0.023,0.031,0.039,0.044,0.048),(4,0.036,0.017,0.025,0.034,0.043,0.047,0.052),
 (5,0.038,0.018,0.028,0.037,0.046,0.051,0.056),(6,0.040,0.020,0.030,0.040,0.050,0.055,0.060),
 (7,0.042,0.022,0.032,0.043,0.054,0.059,0.064),(8,0.044,0.024,0.035,0.046,0.058,0.063,0.069),
 (9,0.046,0.026,0.038,0.050,0.062,0.068,0.074),(10,0.048,0.028,0.041,0.054,0.066,0.072,0.079),
 (11,0.050,0.030,0.044,0.058,0.071,0.077,0.084);

-- Areal heat capacity of the zone (ClsZona.CalcCsup, kJ/m2K) by internal walls, insulation
-- (1 inside, 2 outside with outer wall type parEst), floor covering and number of storeys.
CREATE TABLE C (ID INTEGER, int INTEGER, iso INTEGER, parEst INTEGER, pav INTEGER, piani INTEGER, C DOUBLE);
WITH RECURSIVE a(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM a WHERE i < 3)
INSERT INTO C (int, iso, parEst, pav, piani, C)
 SELECT i.i, 1, 0, v.i, p.i, 45 + 20 * i.i + 10 * v.i + 10 * p.i FROM a i JOIN a v JOIN a p
 UNION ALL SELECT i.i, 2, e.i, v.i, p.i, 55 + 20 * i.i + 15 * e.i + 10 * v.i + 10 * p.i FROM a i JOIN a e JOIN a v JOIN a p;
UPDATE C SET ID = rowid;

-- Generation efficiency by precalculated values (ClsCaldaia.CalcEta): tipo = cboGener1 index + 1,
-- etaGn = (base + corrections) / 100 for every combination of the factors the query uses.
CREATE TABLE etaGn (ID INTEGER, tipo INTEGER, F1 DOUBLE DEFAULT 0, F2 INTEGER DEFAULT 0,
 F3 INTEGER DEFAULT 0, F4 INTEGER DEFAULT 0, F5 INTEGER DEFAULT 0, F6 INTEGER DEFAULT 0,
 F7 INTEGER DEFAULT 0, DT INTEGER DEFAULT 0, etaGn DOUBLE);
CREATE TEMP TABLE b01 (v INTEGER); INSERT INTO b01 VALUES (0),(1);
CREATE TEMP TABLE f1s (v DOUBLE, c DOUBLE); INSERT INTO f1s VALUES (1,0),(2,-2),(4,-6);
CREATE TEMP TABLE f1m (v DOUBLE, c DOUBLE); INSERT INTO f1m VALUES (1,0),(1.25,-1),(1.5,-2);
INSERT INTO etaGn (tipo, F1, F2, F3, F4, etaGn)
 SELECT t.tipo, f1.v, f2.v, f3.v, f4.v, (t.base + f1.c - 9 * f2.v - 2 * f3.v - 2 * f4.v) / 100.0
 FROM (SELECT 1 AS tipo, 86 AS base UNION ALL SELECT 2, 88 UNION ALL SELECT 3, 90) t
 JOIN f1s f1 JOIN b01 f2 JOIN b01 f3 JOIN b01 f4;
INSERT INTO etaGn (tipo, F1, F2, F4, etaGn)
 SELECT 4, f1.v, f2.v, f4.v, (93 + f1.c - 3 * f2.v - 1 * f4.v) / 100.0 FROM f1s f1 JOIN b01 f2 JOIN b01 f4;
INSERT INTO etaGn (tipo, F1, F2, F4, F5, F6, etaGn)
 SELECT t.tipo, f1.v, f2.v, f4.v, f5.v, f6.v, (t.base + f1.c - 1 * f2.v - 1 * f4.v - 2 * f5.v - 2 * f6.v) / 100.0
 FROM (SELECT 5 AS tipo, 86 AS base UNION ALL SELECT 6, 88 UNION ALL SELECT 7, 90) t
 JOIN f1m f1 JOIN b01 f2 JOIN b01 f4 JOIN b01 f5 JOIN b01 f6;
INSERT INTO etaGn (tipo, DT, F2, F5, F7, etaGn)
 SELECT 8, d.v, f2.v, f5.v, f7.v, (104 - d.c - 1 * f2.v - 1 * f5.v - f7.c) / 100.0
 FROM (SELECT 1 AS v, 0 AS c UNION ALL SELECT 2, 1 UNION ALL SELECT 3, 2) d JOIN b01 f2 JOIN b01 f5
 JOIN (SELECT 0 AS v, 0 AS c UNION ALL SELECT 1, 3 UNION ALL SELECT 2, 5 UNION ALL SELECT 3, 7) f7;
INSERT INTO etaGn (tipo, F2, etaGn)
 SELECT t.tipo, f2.v, (t.base - 3 * f2.v) / 100.0 FROM (SELECT 9 AS tipo, 90 AS base UNION ALL SELECT 10, 93
 UNION ALL SELECT 11, 100) t JOIN b01 f2;
INSERT INTO etaGn (tipo, etaGn) VALUES (12, 1.0);
UPDATE etaGn SET ID = rowid;

-- Biomass generators (ClsBiomasse.CalcEta): DeltaEta in percentage points added to etaBase.
CREATE TABLE etaGnBM (ID INTEGER, tipo INTEGER, F1 DOUBLE DEFAULT 0, F2 INTEGER DEFAULT 0,
 F3 INTEGER DEFAULT 0, F4 INTEGER DEFAULT 0, F5 INTEGER DEFAULT 0, F6 INTEGER DEFAULT 0,
 F7 INTEGER DEFAULT 0, DeltaEta DOUBLE);
CREATE TEMP TABLE f1b (v DOUBLE, c DOUBLE); INSERT INTO f1b VALUES (1,0),(1.5,-2),(2,-4);
INSERT INTO etaGnBM (tipo, F1, F3, DeltaEta)
 SELECT t.v, f1.v, f3.v, f1.c - 2 * f3.v FROM (SELECT 1 AS v UNION ALL SELECT 5) t JOIN f1s f1 JOIN b01 f3;
INSERT INTO etaGnBM (tipo, F1, F2, F3, F4, DeltaEta)
 SELECT 2, f1.v, f2.v, f3.v, f4.v, f1.c - 5 * f2.v - 2 * f3.v - 2 * f4.v FROM f1s f1 JOIN b01 f2 JOIN b01 f3 JOIN b01 f4;
INSERT INTO etaGnBM (tipo, F1, F2, F4, F5, F6, DeltaEta)
 SELECT 3, f1.v, f2.v, f4.v, f5.v, f6.v, f1.c - 5 * f2.v - 2 * f4.v - 2 * f5.v - 2 * f6.v
 FROM f1b f1 JOIN b01 f2 JOIN b01 f4 JOIN b01 f5 JOIN b01 f6;
INSERT INTO etaGnBM (tipo, F1, F2, F5, F6, F7, DeltaEta)
 SELECT 4, f1.v, f2.v, f5.v, f6.v, f7.v, f1.c - 5 * f2.v - 2 * f5.v - 2 * f6.v - f7.v
 FROM f1b f1 JOIN b01 f2 JOIN b01 f5 JOIN b01 f6 JOIN (SELECT 0 AS v UNION ALL SELECT 1 UNION ALL SELECT 2 UNION ALL SELECT 3) f7;
INSERT INTO etaGnBM (tipo, F1, DeltaEta) SELECT 6, v, c FROM f1b;
UPDATE etaGnBM SET ID = rowid;

-- Part-load corrections of Stirling cogenerators (ClsCogeneratore): tipo 'ter', 'el', 'p'; row
-- = load factor fc 0..1, columns c0..c10 = load factor of the previous hour 0..1.
CREATE TABLE fCorrCogen (tipo TEXT, fc DOUBLE, c0 DOUBLE, c1 DOUBLE, c2 DOUBLE, c3 DOUBLE, c4 DOUBLE,
 c5 DOUBLE, c6 DOUBLE, c7 DOUBLE, c8 DOUBLE, c9 DOUBLE, c10 DOUBLE);
WITH RECURSIVE i(n) AS (SELECT 0 UNION ALL SELECT n + 1 FROM i WHERE n < 10),
 t(tipo, a, b) AS (VALUES ('ter', 0.15, 0.05), ('el', 0.25, 0.08), ('p', 0.10, 0.03))
INSERT INTO fCorrCogen SELECT tipo, n / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 0) / 10.0,
 1 - a * (1 - n / 10.0) - b * abs(n - 1) / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 2) / 10.0,
 1 - a * (1 - n / 10.0) - b * abs(n - 3) / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 4) / 10.0,
 1 - a * (1 - n / 10.0) - b * abs(n - 5) / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 6) / 10.0,
 1 - a * (1 - n / 10.0) - b * abs(n - 7) / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 8) / 10.0,
 1 - a * (1 - n / 10.0) - b * abs(n - 9) / 10.0, 1 - a * (1 - n / 10.0) - b * abs(n - 10) / 10.0
 FROM t JOIN i ORDER BY tipo, n;

-- Chiller EER correction eta1 (ClsPompaC.CalcEta1): indOut 1 air-side (Tout 16..22), 2 chilled
-- water (Tout 4..10); FC 0.25..1; columns by source temperature Tin (air or water).
CREATE TEMP TABLE eo (indOut INTEGER, Tout DOUBLE, ref DOUBLE);
INSERT INTO eo VALUES (1,16,19),(1,18,19),(1,19,19),(1,20,19),(1,22,19),(2,4,7),(2,5,7),(2,6,7),(2,7,7),
 (2,8,7),(2,9,7),(2,10,7);
CREATE TEMP TABLE efc (FC DOUBLE); INSERT INTO efc VALUES (0.25),(0.5),(0.75),(1);
CREATE TEMP TABLE eb AS SELECT indOut, FC, Tout, (0.9 + 0.4 * FC - 0.3 * FC * FC) * (1 + 0.03 * (Tout - ref)) AS k
 FROM eo JOIN efc;
CREATE TABLE eta1aria (ID INTEGER, indOut INTEGER, FC DOUBLE, Tout DOUBLE, etaTin15 DOUBLE,
 etaTin20 DOUBLE, etaTin25 DOUBLE, etaTin30 DOUBLE, etaTin35 DOUBLE, etaTin40 DOUBLE, etaTin45 DOUBLE);
INSERT INTO eta1aria (indOut, FC, Tout, etaTin15, etaTin20, etaTin25, etaTin30, etaTin35, etaTin40, etaTin45)
 SELECT indOut, FC, Tout, round(k * 1.5, 3), round(k * 1.375, 3), round(k * 1.25, 3), round(k * 1.125, 3),
 round(k, 3), round(k * 0.875, 3), round(k * 0.75, 3) FROM eb;
CREATE TABLE eta1acqua (ID INTEGER, indOut INTEGER, FC DOUBLE, Tout DOUBLE, etaTin18 DOUBLE,
 etaTin22 DOUBLE, etaTin26 DOUBLE, etaTin30 DOUBLE, etaTin32 DOUBLE);
INSERT INTO eta1acqua (indOut, FC, Tout, etaTin18, etaTin22, etaTin26, etaTin30, etaTin32)
 SELECT indOut, FC, Tout, round(k * 1.3, 3), round(k * 1.2, 3), round(k * 1.1, 3), round(k, 3),
 round(k * 0.95, 3) FROM eb;
UPDATE eta1aria SET ID = rowid; UPDATE eta1acqua SET ID = rowid;
