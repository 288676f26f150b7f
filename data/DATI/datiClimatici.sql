-- DATI\datiClimatici.mdb: climate data read by ClsClima (ConnCli), FrmClima and ClsCondSup.
-- Six provinces, each with its chief town and one more municipality.
-- Facts: ISTAT and cadastral codes, altitude, latitude/longitude, heating degree-days (DPR 412/93)
-- and design temperatures (UNI 5364) of the chief towns. Monthly mean temperatures: UNI 10349
-- values as recalled (check against the standard). PLAUSIBLE, not from a standard: global
-- horizontal irradiation, relative humidity, wind, daily ranges, Tmax/DeltaT, delta, the degree-
-- days and coordinates of the second municipalities. Derived by the formulas below (solar
-- geometry, Erbs diffuse fraction, isotropic sky, ASHRAE clear sky): irradiation on the vertical
-- orientations, omegaS, IrrOra, the shading factors Fhor/Fov/Ffin/Fdiff and fshwith; these
-- stand in for the standard's tables (UNI 10349, UNI/TS 11300-1) and are approximations.
-- The same monthly data fill the UNI 10349:1994 tables (temper, pressioni, irrMese: MJ/m2,
-- beam on the horizontal in row 0) and the UNI 10349:2016 ones (temperN, pressioniN, irrMeseN:
-- kWh/m2, global in row 0). Rows of irrMese: orient 0 horizontal, 1 S, 2 SE, 3 E, 4 NE, 5 N,
-- 6 diffuse horizontal, 7 O, 8 SO (ClsClima.LeggiIrr).

CREATE TABLE prov (ID INTEGER, sigla TEXT, prov TEXT, reg TEXT, alt DOUBLE, quota DOUBLE,
 delta DOUBLE, GG DOUBLE, GGn DOUBLE, latGr INTEGER, latPr INTEGER, latSec INTEGER, longGr INTEGER,
 longPr INTEGER, longSec INTEGER, Tprog DOUBLE, irradianza DOUBLE, vento DOUBLE, ventoN DOUBLE,
 ZR TEXT, Tmax DOUBLE, DeltaT DOUBLE);
INSERT INTO prov (ID, sigla, prov, reg, alt, quota, delta, GG, latGr, latPr, latSec, longGr, longPr,
 longSec, Tprog, vento, ventoN, ZR, Tmax, DeltaT) VALUES
 (1,'TO','TORINO','PIEMONTE',239,239,178,2617,45,4,0,7,41,0,-8,1.0,1.0,'A',31,11),
 (2,'MI','MILANO','LOMBARDIA',122,122,178,2404,45,28,0,9,11,0,-5,1.2,1.2,'A',32,12),
 (3,'BO','BOLOGNA','EMILIA-ROMAGNA',54,54,178,2259,44,30,0,11,21,0,-5,1.6,1.6,'A',33,12),
 (4,'RM','ROMA','LAZIO',20,20,200,1415,41,54,0,12,29,0,0,2.4,2.4,'A',31,11),
 (5,'NA','NAPOLI','CAMPANIA',17,17,200,1034,40,51,0,14,15,0,2,2.6,2.6,'A',32,10),
 (6,'PA','PALERMO','SICILIA',14,14,200,751,38,7,0,13,22,0,5,3.3,3.3,'A',33,8);

CREATE TABLE comuni (ID INTEGER, istat TEXT, sigla TEXT, comune TEXT, catasto TEXT, alt DOUBLE,
 latGr INTEGER, latPr INTEGER, latSec INTEGER, longGr INTEGER, longPr INTEGER, longSec INTEGER,
 GG DOUBLE, GGn DOUBLE);
INSERT INTO comuni VALUES
 (1,'001272','TO','Torino','L219',239,45,4,0,7,41,0,2617,0),
 (2,'001156','TO','Moncalieri','F335',260,45,0,0,7,41,0,2650,0),
 (3,'015146','MI','Milano','F205',122,45,28,0,9,11,0,2404,0),
 (4,'015209','MI','Sesto San Giovanni','I690',140,45,32,0,9,14,0,2420,0),
 (5,'037006','BO','Bologna','A944',54,44,30,0,11,21,0,2259,0),
 (6,'037032','BO','Imola','E289',47,44,21,0,11,43,0,2220,0),
 (7,'058091','RM','Roma','H501',20,41,54,0,12,29,0,1415,0),
 (8,'058104','RM','Tivoli','L182',225,41,58,0,12,48,0,1850,0),
 (9,'063049','NA','Napoli','F839',17,40,51,0,14,15,0,1034,0),
 (10,'063060','NA','Pozzuoli','G964',28,40,49,0,14,7,0,1100,0),
 (11,'082053','PA','Palermo','G273',14,38,7,0,13,22,0,751,0),
 (12,'082049','PA','Monreale','F377',310,38,5,0,13,17,0,1300,0);

-- Neighbouring provinces offered as reference province (FrmClima).
CREATE TABLE confProv (sigla TEXT, siglaConf TEXT);
INSERT INTO confProv VALUES ('TO','TO'),('TO','MI'),('MI','MI'),('MI','TO'),('MI','BO'),('BO','BO'),
 ('BO','MI'),('RM','RM'),('RM','NA'),('NA','NA'),('NA','RM'),('PA','PA'),('PA','NA');

-- Monthly inputs: te (degC, UNI 10349), h = global horizontal (kWh/m2 per day, PLAUSIBLE),
-- rh (%, PLAUSIBLE), dt = daily temperature range (degC, PLAUSIBLE).
CREATE TEMP TABLE pm (ID INTEGER, mese INTEGER, te DOUBLE, h DOUBLE, rh DOUBLE, dt DOUBLE);
CREATE TEMP TABLE series (ID INTEGER, kind TEXT, v TEXT);
INSERT INTO series VALUES
 (1,'te','0.4 3.2 8.2 12.5 16.7 21.1 23.3 22.5 18.8 12.5 6.6 1.9'),
 (2,'te','1.7 4.2 9.2 14.0 17.9 22.5 25.1 24.1 20.4 14.0 7.9 3.1'),
 (3,'te','2.1 4.6 9.4 14.2 18.2 22.9 25.4 24.9 21.2 14.9 8.7 3.6'),
 (4,'te','7.6 9.0 11.6 14.5 18.3 22.8 25.6 25.4 22.4 17.6 12.5 8.8'),
 (5,'te','10.0 10.6 12.6 15.1 19.0 22.9 25.6 25.6 23.1 18.9 14.6 11.6'),
 (6,'te','11.1 11.6 13.2 15.5 18.9 22.6 25.4 25.5 23.6 19.9 15.9 12.6'),
 (1,'h','1.6 2.5 3.8 4.8 5.7 6.3 6.5 5.6 4.3 2.8 1.7 1.3'),
 (2,'h','1.3 2.2 3.5 4.6 5.6 6.2 6.3 5.3 4.0 2.5 1.4 1.1'),
 (3,'h','1.5 2.4 3.7 4.9 6.0 6.7 6.9 5.9 4.5 2.9 1.7 1.3'),
 (4,'h','2.1 2.9 4.2 5.4 6.5 7.2 7.4 6.5 5.0 3.5 2.3 1.8'),
 (5,'h','2.2 3.0 4.3 5.5 6.6 7.3 7.4 6.6 5.1 3.6 2.4 1.9'),
 (6,'h','2.5 3.3 4.6 5.8 6.8 7.4 7.5 6.7 5.3 3.9 2.8 2.2');
WITH RECURSIVE sp(ID, kind, mese, rest, val) AS (
  SELECT ID, kind, 0, v || ' ', NULL FROM series
  UNION ALL
  SELECT ID, kind, mese + 1, substr(rest, instr(rest, ' ') + 1), substr(rest, 1, instr(rest, ' ') - 1)
  FROM sp WHERE rest <> '')
INSERT INTO pm (ID, mese, te, h)
 SELECT a.ID, a.mese, CAST(a.val AS REAL), CAST(b.val AS REAL)
 FROM sp a JOIN sp b ON b.ID = a.ID AND b.mese = a.mese AND b.kind = 'h'
 WHERE a.kind = 'te' AND a.mese > 0;
UPDATE pm SET
 rh = CASE WHEN ID <= 3 THEN 85 - 19 * sin(pi() * (mese - 1) / 11.0) ELSE 76 - 10 * sin(pi() * (mese - 1) / 11.0) END,
 dt = CASE WHEN ID <= 3 THEN 7 + 5 * sin(pi() * (mese - 1) / 11.0) ELSE 7 + 3 * sin(pi() * (mese - 1) / 11.0) END;

-- Mean day of each month (Klein), days in month, solar declination (rad).
CREATE TEMP TABLE md (mese INTEGER, n INTEGER, gg INTEGER, dec DOUBLE);
INSERT INTO md (mese, n, gg) VALUES (1,17,31),(2,47,28),(3,75,31),(4,105,30),(5,135,31),(6,162,30),
 (7,198,31),(8,228,31),(9,258,30),(10,288,31),(11,318,30),(12,344,31);
UPDATE md SET dec = radians(23.45 * sin(2 * pi() * (284 + n) / 365.0));
-- Orientation index of the program (ZenvozoStringhe.Sorient) and surface azimuth (S = 0, E < 0).
CREATE TEMP TABLE ori (k INTEGER, gam DOUBLE);
INSERT INTO ori VALUES (1,0),(2,-45),(3,-90),(4,-135),(5,180),(6,135),(7,90),(8,45);
-- Hour angles every 3.75 degrees.
CREATE TEMP TABLE stp (w DOUBLE);
WITH RECURSIVE s(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM s WHERE i < 95)
INSERT INTO stp SELECT radians(-178.125 + 3.75 * i) FROM s;

-- Per province and month: latitude, sunset angle, extraterrestrial H0, diffuse share (Erbs).
CREATE TEMP TABLE pd AS
 SELECT p.ID, m.mese, m.gg, m.dec, pm.h, radians(p.latGr + p.latPr / 60.0) AS phi,
  acos(-tan(radians(p.latGr + p.latPr / 60.0)) * tan(m.dec)) AS ws, m.n
 FROM prov p JOIN md m JOIN pm ON pm.ID = p.ID AND pm.mese = m.mese;
ALTER TABLE pd ADD COLUMN kt DOUBLE;
ALTER TABLE pd ADD COLUMN hd DOUBLE;
UPDATE pd SET kt = h / (24 / pi() * 1.367 * (1 + 0.033 * cos(2 * pi() * n / 365.0))
 * (cos(phi) * cos(dec) * sin(ws) + ws * sin(phi) * sin(dec)));
UPDATE pd SET hd = h * CASE WHEN ws <= radians(81.4)
 THEN 1.391 - 3.560 * kt + 4.189 * kt * kt - 2.137 * kt * kt * kt
 ELSE 1.311 - 3.022 * kt + 3.427 * kt * kt - 1.821 * kt * kt * kt END;
-- Daily irradiation on the vertical orientations (kWh/m2): beam x Rb + isotropic diffuse +
-- ground reflection (albedo 0.2); Rb by integration over the mean day.
CREATE TEMP TABLE pv AS
 SELECT d.ID, d.mese, o.k, (d.h - d.hd) * SUM(max(0, -sin(d.dec) * cos(d.phi) * cos(radians(o.gam))
  + cos(d.dec) * sin(d.phi) * cos(radians(o.gam)) * cos(s.w) + cos(d.dec) * sin(radians(o.gam)) * sin(s.w)))
  / SUM(cos(d.phi) * cos(d.dec) * cos(s.w) + sin(d.phi) * sin(d.dec)) + 0.5 * d.hd + 0.1 * d.h AS hv
 FROM pd d JOIN ori o JOIN stp s WHERE abs(s.w) < d.ws GROUP BY d.ID, d.mese, o.k;

UPDATE prov SET irradianza = (SELECT max(h) * 1000 / 24 FROM pm WHERE pm.ID = prov.ID),
 GGn = (SELECT SUM(max(20 - te, 0) * gg) FROM pm JOIN md USING (mese) WHERE pm.ID = prov.ID AND mese IN (1,2,3,4,10,11,12));
UPDATE comuni SET GGn = (SELECT GGn FROM prov WHERE prov.sigla = comuni.sigla) + GG - (SELECT GG FROM prov WHERE prov.sigla = comuni.sigla);

-- Monthly tables: ID, months 1..12 and a 14th column (annual mean); LeggiTempPress reads the
-- pressure of a joined row from column 14 + month.
CREATE TABLE temperN (ID INTEGER, m1 DOUBLE, m2 DOUBLE, m3 DOUBLE, m4 DOUBLE, m5 DOUBLE, m6 DOUBLE,
 m7 DOUBLE, m8 DOUBLE, m9 DOUBLE, m10 DOUBLE, m11 DOUBLE, m12 DOUBLE, media DOUBLE);
INSERT INTO temperN SELECT ID, sum(te * (mese = 1)), sum(te * (mese = 2)), sum(te * (mese = 3)),
 sum(te * (mese = 4)), sum(te * (mese = 5)), sum(te * (mese = 6)), sum(te * (mese = 7)),
 sum(te * (mese = 8)), sum(te * (mese = 9)), sum(te * (mese = 10)), sum(te * (mese = 11)),
 sum(te * (mese = 12)), avg(te) FROM pm GROUP BY ID;
-- Partial vapour pressure (Pa) = rh x saturation pressure (UNI EN ISO 13788).
CREATE TEMP TABLE pp AS SELECT ID, mese, rh / 100 * 610.5 * exp(17.269 * te / (237.3 + te)) AS p FROM pm;
CREATE TABLE pressioniN AS SELECT ID, sum(p * (mese = 1)) AS m1, sum(p * (mese = 2)) AS m2,
 sum(p * (mese = 3)) AS m3, sum(p * (mese = 4)) AS m4, sum(p * (mese = 5)) AS m5, sum(p * (mese = 6)) AS m6,
 sum(p * (mese = 7)) AS m7, sum(p * (mese = 8)) AS m8, sum(p * (mese = 9)) AS m9, sum(p * (mese = 10)) AS m10,
 sum(p * (mese = 11)) AS m11, sum(p * (mese = 12)) AS m12, avg(p) AS media FROM pp GROUP BY ID;
CREATE TABLE temper AS SELECT * FROM temperN;
CREATE TABLE pressioni AS SELECT * FROM pressioniN;

-- Irradiation by orientation: 2016 tables in kWh/m2 per day (row 0 global horizontal), 1994
-- tables in MJ/m2 per day (row 0 beam horizontal).
CREATE TEMP TABLE pi9 AS
 SELECT ID, mese, 0 AS orient, h AS v, h - hd AS v94 FROM pd
 UNION ALL SELECT ID, mese, 6, hd, hd FROM pd
 UNION ALL SELECT ID, mese, k, hv, hv FROM pv WHERE k <> 6;
CREATE TABLE irrMeseN AS SELECT ID, orient, sum(v * (mese = 1)) AS m1, sum(v * (mese = 2)) AS m2,
 sum(v * (mese = 3)) AS m3, sum(v * (mese = 4)) AS m4, sum(v * (mese = 5)) AS m5, sum(v * (mese = 6)) AS m6,
 sum(v * (mese = 7)) AS m7, sum(v * (mese = 8)) AS m8, sum(v * (mese = 9)) AS m9, sum(v * (mese = 10)) AS m10,
 sum(v * (mese = 11)) AS m11, sum(v * (mese = 12)) AS m12 FROM pi9 GROUP BY ID, orient ORDER BY ID, orient;
CREATE TABLE irrMese AS SELECT ID, orient, sum(3.6 * v94 * (mese = 1)) AS m1, sum(3.6 * v94 * (mese = 2)) AS m2,
 sum(3.6 * v94 * (mese = 3)) AS m3, sum(3.6 * v94 * (mese = 4)) AS m4, sum(3.6 * v94 * (mese = 5)) AS m5,
 sum(3.6 * v94 * (mese = 6)) AS m6, sum(3.6 * v94 * (mese = 7)) AS m7, sum(3.6 * v94 * (mese = 8)) AS m8,
 sum(3.6 * v94 * (mese = 9)) AS m9, sum(3.6 * v94 * (mese = 10)) AS m10, sum(3.6 * v94 * (mese = 11)) AS m11,
 sum(3.6 * v94 * (mese = 12)) AS m12 FROM pi9 GROUP BY ID, orient ORDER BY ID, orient;

-- Daily temperature range by month (ID, sigla, months): ClsClima.SelSigla reads column m + 1.
CREATE TABLE deltaT AS SELECT pm.ID, prov.sigla, sum(dt * (mese = 1)) AS m1, sum(dt * (mese = 2)) AS m2,
 sum(dt * (mese = 3)) AS m3, sum(dt * (mese = 4)) AS m4, sum(dt * (mese = 5)) AS m5, sum(dt * (mese = 6)) AS m6,
 sum(dt * (mese = 7)) AS m7, sum(dt * (mese = 8)) AS m8, sum(dt * (mese = 9)) AS m9, sum(dt * (mese = 10)) AS m10,
 sum(dt * (mese = 11)) AS m11, sum(dt * (mese = 12)) AS m12 FROM pm JOIN prov USING (ID) GROUP BY pm.ID;

-- Hourly shape of the daily temperature swing: T = Te + ph x deltaT (maximum at 15, minimum at 3).
CREATE TABLE ph (ora INTEGER, m1 DOUBLE, m2 DOUBLE, m3 DOUBLE, m4 DOUBLE, m5 DOUBLE, m6 DOUBLE,
 m7 DOUBLE, m8 DOUBLE, m9 DOUBLE, m10 DOUBLE, m11 DOUBLE, m12 DOUBLE);
WITH RECURSIVE h(o) AS (SELECT 1 UNION ALL SELECT o + 1 FROM h WHERE o < 24),
 v(o, x) AS (SELECT o, round(0.5 * cos(2 * pi() * (o - 15) / 24.0), 4) FROM h)
INSERT INTO ph SELECT o, x, x, x, x, x, x, x, x, x, x, x, x FROM v;

-- Sunset hour angle (degrees) by whole latitude 37..47 and month.
CREATE TABLE omegaS (lat INTEGER, m1 DOUBLE, m2 DOUBLE, m3 DOUBLE, m4 DOUBLE, m5 DOUBLE, m6 DOUBLE,
 m7 DOUBLE, m8 DOUBLE, m9 DOUBLE, m10 DOUBLE, m11 DOUBLE, m12 DOUBLE);
WITH RECURSIVE l(lat) AS (SELECT 37 UNION ALL SELECT lat + 1 FROM l WHERE lat < 47),
 w(lat, mese, ws) AS (SELECT lat, mese, degrees(acos(-tan(radians(lat)) * tan(dec))) FROM l JOIN md)
INSERT INTO omegaS SELECT lat, sum(ws * (mese = 1)), sum(ws * (mese = 2)), sum(ws * (mese = 3)),
 sum(ws * (mese = 4)), sum(ws * (mese = 5)), sum(ws * (mese = 6)), sum(ws * (mese = 7)), sum(ws * (mese = 8)),
 sum(ws * (mese = 9)), sum(ws * (mese = 10)), sum(ws * (mese = 11)), sum(ws * (mese = 12)) FROM w GROUP BY lat;

-- Hourly clear-sky irradiance (W/m2) of 21 July, ASHRAE model (A 1085, B 0.207, C 0.136),
-- albedo 0.2, for latitudes 38..46: columns o0 horizontal, o1..o8 as the orientations above.
CREATE TEMP TABLE hs AS
 WITH RECURSIVE l(lat) AS (SELECT 38 UNION ALL SELECT lat + 2 FROM l WHERE lat < 46),
  h(ora) AS (SELECT 1 UNION ALL SELECT ora + 1 FROM h WHERE ora < 24)
 SELECT lat, ora, radians(lat) AS phi, radians(20.44) AS dec, radians(15 * (ora - 12)) AS w FROM l JOIN h;
CREATE TEMP TABLE hs2 AS SELECT *, max(0, cos(phi) * cos(dec) * cos(w) + sin(phi) * sin(dec)) AS cz FROM hs;
CREATE TEMP TABLE hs3 AS SELECT *, CASE WHEN cz > 0.01 THEN 1085 * exp(-0.207 / cz) ELSE 0 END AS ibn FROM hs2;
CREATE TABLE IrrOra (latit INTEGER, ora INTEGER, o0 DOUBLE, o1 DOUBLE, o2 DOUBLE, o3 DOUBLE, o4 DOUBLE,
 o5 DOUBLE, o6 DOUBLE, o7 DOUBLE, o8 DOUBLE);
INSERT INTO IrrOra SELECT lat, ora, ibn * cz + 0.136 * ibn,
 sum((k = 1) * v), sum((k = 2) * v), sum((k = 3) * v), sum((k = 4) * v), sum((k = 5) * v),
 sum((k = 6) * v), sum((k = 7) * v), sum((k = 8) * v)
 FROM (SELECT lat, ora, ibn, cz, o.k, ibn * max(0, -sin(dec) * cos(phi) * cos(radians(o.gam))
  + cos(dec) * sin(phi) * cos(radians(o.gam)) * cos(w) + cos(dec) * sin(radians(o.gam)) * sin(w))
  + 0.5 * 0.136 * ibn + 0.1 * (ibn * cz + 0.136 * ibn) AS v FROM hs3 JOIN ori o)
 GROUP BY lat, ora ORDER BY lat, ora;

-- Shading factors by latitude 36..44, month and obstruction angle index (ClsClima.CalcolaOmbre):
-- Fhor horizon 0/10/20/30/40 deg, Fov overhang and Ffin side fins 0/30/45/60 deg. Beam share
-- 0.6 with the beam reaching the window over the mean day, diffuse share 0.4 times Fdiff.
CREATE TABLE Fdiff (ID INTEGER, tipo INTEGER, angolo INTEGER, F DOUBLE);
INSERT INTO Fdiff (tipo, angolo, F) VALUES (0,0,1),(0,1,round(1 - sin(radians(10)), 3)),
 (0,2,round(1 - sin(radians(20)), 3)),(0,3,round(1 - sin(radians(30)), 3)),(0,4,round(1 - sin(radians(40)), 3)),
 (1,0,1),(1,1,round(1 - 30 / 180.0, 3)),(1,2,0.75),(1,3,round(1 - 60 / 180.0, 3)),
 (2,0,1),(2,1,round(1 - 30 / 180.0, 3)),(2,2,0.75),(2,3,round(1 - 60 / 180.0, 3));
UPDATE Fdiff SET ID = rowid;
CREATE TEMP TABLE ang (tipo INTEGER, nome TEXT, angolo INTEGER, a DOUBLE);
INSERT INTO ang VALUES (0,'Fhor',0,0),(0,'Fhor',1,10),(0,'Fhor',2,20),(0,'Fhor',3,30),(0,'Fhor',4,40),
 (1,'Fov',0,0),(1,'Fov',1,30),(1,'Fov',2,45),(1,'Fov',3,60),(2,'Ffin',0,0),(2,'Ffin',1,30),(2,'Ffin',2,45),(2,'Ffin',3,60);
CREATE TEMP TABLE sg AS
 WITH RECURSIVE l(lat) AS (SELECT 36 UNION ALL SELECT lat + 2 FROM l WHERE lat < 44)
 SELECT l.lat, m.mese, s.w, radians(l.lat) AS phi, m.dec,
  cos(radians(l.lat)) * cos(m.dec) * cos(s.w) + sin(radians(l.lat)) * sin(m.dec) AS cz
 FROM l JOIN md m JOIN stp s;
DELETE FROM sg WHERE cz <= 0;
CREATE TEMP TABLE sg2 AS SELECT lat, mese, o.k, degrees(asin(cz)) AS alt,
 -sin(dec) * cos(phi) * cos(radians(o.gam)) + cos(dec) * sin(phi) * cos(radians(o.gam)) * cos(w)
  + cos(dec) * sin(radians(o.gam)) * sin(w) AS ct,
 degrees(atan2(sin(w) * cos(dec) * cos(phi), cz * sin(phi) - sin(dec))) - o.gam AS dg
 FROM sg JOIN ori o;
-- Horizontal offset of the sun from the surface normal, wrapped into -180..180 degrees.
UPDATE sg2 SET dg = dg - 360 * round(dg / 360.0);
CREATE TEMP TABLE fs AS
 SELECT g.lat, g.mese, g.k, a.tipo, a.nome, a.angolo,
  CASE WHEN sum(max(g.ct, 0)) = 0 THEN f.F ELSE 0.6 * sum(max(g.ct, 0) * (CASE a.tipo
   WHEN 0 THEN g.alt >= a.a
   WHEN 1 THEN degrees(atan(tan(radians(g.alt)) / max(cos(radians(g.dg)), 0.001))) <= 90 - a.a
   ELSE abs(g.dg) <= 90 - a.a END)) / sum(max(g.ct, 0)) + 0.4 * f.F END AS v
 FROM sg2 g JOIN ang a JOIN Fdiff f ON f.tipo = a.tipo AND f.angolo = a.angolo
 GROUP BY g.lat, g.mese, g.k, a.tipo, a.angolo;
CREATE TABLE Fhor (ID INTEGER, lat INTEGER, mese INTEGER, angolo INTEGER, o1 DOUBLE, o2 DOUBLE,
 o3 DOUBLE, o4 DOUBLE, o5 DOUBLE, o6 DOUBLE, o7 DOUBLE, o8 DOUBLE);
CREATE TABLE Fov AS SELECT * FROM Fhor;
CREATE TABLE Ffin AS SELECT * FROM Fhor;
INSERT INTO Fhor (lat, mese, angolo, o1, o2, o3, o4, o5, o6, o7, o8) SELECT lat, mese, angolo,
 round(sum(v * (k = 1)), 3), round(sum(v * (k = 2)), 3), round(sum(v * (k = 3)), 3), round(sum(v * (k = 4)), 3),
 round(sum(v * (k = 5)), 3), round(sum(v * (k = 6)), 3), round(sum(v * (k = 7)), 3), round(sum(v * (k = 8)), 3)
 FROM fs WHERE tipo = 0 GROUP BY lat, mese, angolo;
INSERT INTO Fov (lat, mese, angolo, o1, o2, o3, o4, o5, o6, o7, o8) SELECT lat, mese, angolo,
 round(sum(v * (k = 1)), 3), round(sum(v * (k = 2)), 3), round(sum(v * (k = 3)), 3), round(sum(v * (k = 4)), 3),
 round(sum(v * (k = 5)), 3), round(sum(v * (k = 6)), 3), round(sum(v * (k = 7)), 3), round(sum(v * (k = 8)), 3)
 FROM fs WHERE tipo = 1 GROUP BY lat, mese, angolo;
INSERT INTO Ffin (lat, mese, angolo, o1, o2, o3, o4, o5, o6, o7, o8) SELECT lat, mese, angolo,
 round(sum(v * (k = 1)), 3), round(sum(v * (k = 2)), 3), round(sum(v * (k = 3)), 3), round(sum(v * (k = 4)), 3),
 round(sum(v * (k = 5)), 3), round(sum(v * (k = 6)), 3), round(sum(v * (k = 7)), 3), round(sum(v * (k = 8)), 3)
 FROM fs WHERE tipo = 2 GROUP BY lat, mese, angolo;
UPDATE Fhor SET ID = rowid; UPDATE Fov SET ID = rowid; UPDATE Ffin SET ID = rowid;

-- Fraction of time with the solar shading in use (mese, orientations 1..8), PLAUSIBLE: grows
-- from 0 at 1 kWh/m2 per day to 1 at 5 kWh/m2 per day on the orientation (Roma irradiation).
CREATE TABLE fshwith (mese INTEGER, o1 DOUBLE, o2 DOUBLE, o3 DOUBLE, o4 DOUBLE, o5 DOUBLE, o6 DOUBLE,
 o7 DOUBLE, o8 DOUBLE);
INSERT INTO fshwith SELECT mese, sum(f * (k = 1)), sum(f * (k = 2)), sum(f * (k = 3)), sum(f * (k = 4)),
 sum(f * (k = 5)), sum(f * (k = 6)), sum(f * (k = 7)), sum(f * (k = 8))
 FROM (SELECT mese, k, round(min(1, max(0, (hv - 1) / 4.0)), 2) AS f FROM pv WHERE ID = 4)
 GROUP BY mese ORDER BY mese;

-- Monthly temperatures of the municipalities of South Tyrol (ClsCondSup): none shipped.
CREATE TABLE comuniBZ (ID INTEGER, istat TEXT, comune TEXT, alt DOUBLE, m1 DOUBLE, m2 DOUBLE,
 m3 DOUBLE, m4 DOUBLE, m5 DOUBLE, m6 DOUBLE, m7 DOUBLE, m8 DOUBLE, m9 DOUBLE, m10 DOUBLE, m11 DOUBLE,
 m12 DOUBLE);
