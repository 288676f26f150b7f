-- DATI\datiOrari.mdb: hourly year (8760 rows) per province read by ClsClimaOra (WHERE sigla=?
-- ORDER BY mese, giorno, ora). NOT measured data: generated from the monthly data of
-- datiClimatici.mdb (built first, in the same folder): temperature = monthly mean + ph shape x
-- monthly range; vapour pressure and wind = monthly values; the day's irradiation = monthly mean
-- day spread over the hours (Collares-Pereira & Rabl for global, Liu & Jordan for diffuse).
ATTACH 'datiClimatici.mdb' AS c;
CREATE TABLE datiOrari (sigla TEXT, mese INTEGER, giorno INTEGER, ora INTEGER, temp DOUBLE,
 Urel DOUBLE, press DOUBLE, vVent DOUBLE, radTot DOUBLE, radDif DOUBLE, radDir DOUBLE);
CREATE TEMP TABLE mm AS
 SELECT p.ID, p.sigla, p.vento, radians(p.latGr + p.latPr / 60.0) AS phi, m.mese,
  (SELECT CASE m.mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5 WHEN 6 THEN m6
   WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END FROM c.temperN t WHERE t.ID = p.ID) AS te,
  (SELECT CASE m.mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5 WHEN 6 THEN m6
   WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END FROM c.pressioniN t WHERE t.ID = p.ID) AS pv,
  (SELECT CASE m.mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5 WHEN 6 THEN m6
   WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END FROM c.deltaT t WHERE t.ID = p.ID) AS dt,
  (SELECT CASE m.mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5 WHEN 6 THEN m6
   WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END FROM c.irrMeseN t WHERE t.ID = p.ID AND orient = 0) AS h,
  (SELECT CASE m.mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5 WHEN 6 THEN m6
   WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END FROM c.irrMeseN t WHERE t.ID = p.ID AND orient = 6) AS hd
 FROM c.prov p JOIN (WITH RECURSIVE m(mese) AS (SELECT 1 UNION ALL SELECT mese + 1 FROM m WHERE mese < 12) SELECT mese FROM m) m;
CREATE TEMP TABLE hh AS
 WITH RECURSIVE d(n) AS (SELECT 0 UNION ALL SELECT n + 1 FROM d WHERE n < 364),
  h(ora) AS (SELECT 1 UNION ALL SELECT ora + 1 FROM h WHERE ora < 24)
 SELECT n + 1 AS n, CAST(strftime('%m', '2023-01-01', '+' || n || ' days') AS INTEGER) AS mese,
  CAST(strftime('%d', '2023-01-01', '+' || n || ' days') AS INTEGER) AS giorno, ora,
  radians(23.45 * sin(2 * pi() * (284 + n + 1) / 365.0)) AS dec, radians(15 * (ora - 12.5)) AS w FROM d JOIN h;
CREATE TEMP TABLE gg AS
 SELECT mm.*, hh.n, hh.giorno, hh.ora, hh.w, acos(-tan(mm.phi) * tan(hh.dec)) AS ws
 FROM mm JOIN hh USING (mese);
INSERT INTO datiOrari
 SELECT sigla, mese, giorno, ora,
  round(te + dt * (SELECT CASE mese WHEN 1 THEN m1 WHEN 2 THEN m2 WHEN 3 THEN m3 WHEN 4 THEN m4 WHEN 5 THEN m5
   WHEN 6 THEN m6 WHEN 7 THEN m7 WHEN 8 THEN m8 WHEN 9 THEN m9 WHEN 10 THEN m10 WHEN 11 THEN m11 ELSE m12 END
   FROM c.ph WHERE c.ph.ora = gg.ora), 2),
  round(100 * pv / (610.5 * exp(17.269 * te / (237.3 + te))), 1), round(pv, 1), vento,
  round(CASE WHEN abs(w) < ws THEN 1000 * h * pi() / 24 * (0.409 + 0.5016 * sin(ws - radians(60))
   + (0.6609 - 0.4767 * sin(ws - radians(60))) * cos(w)) * (cos(w) - cos(ws)) / (sin(ws) - ws * cos(ws)) ELSE 0 END, 1),
  round(CASE WHEN abs(w) < ws THEN 1000 * hd * pi() / 24 * (cos(w) - cos(ws)) / (sin(ws) - ws * cos(ws)) ELSE 0 END, 1),
  0
 FROM gg ORDER BY ID, n, ora;
UPDATE datiOrari SET radDir = max(0, radTot - radDif), radDif = min(radDif, radTot);
DETACH c;
