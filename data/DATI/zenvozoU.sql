-- DATI\zenvozoU.db: template of the user archive (ZenvozoIO.ApriConnUte copies it into the user's
-- folder). Built as: schema.sql (walls, windows, bridges, materials, generators, emitters, ...),
-- then this file. The licence table tc starts empty (ZenvozoAttiv writes its rows).
CREATE TABLE tc (SN VARCHAR(255), PW BIGINT DEFAULT 0, minuti INT DEFAULT 0, software VARCHAR(255),
 versMa INT DEFAULT 0, versMi INT DEFAULT 0, anno INTEGER DEFAULT (0), dataAtt DATE);

-- Thermal bridge catalogue, a few per category (cat = keys of ZenvozoStringhe.categoriePonti).
-- PLAUSIBLE values in the range of the UNI EN ISO 14683 default table (psi referred to external
-- and to internal dimensions, W/mK); not copied from the standard: check before relying on them.
INSERT INTO ponti (ID, descr, cat, PsiEst, PsiInt, tipo, psi, perc) VALUES
 (1, 'Nodo a croce parete/parete, isolamento esterno continuo', 'Aa', 0.00, 0.05, 0, 0.00, 1),
 (2, 'Nodo a croce parete/solaio, senza isolamento', 'Ab', 0.10, 0.25, 0, 0.10, 1),
 (3, 'Balcone a sbalzo, soletta passante', 'B', 0.95, 0.95, 0, 0.95, 1),
 (4, 'Balcone con taglio termico', 'B', 0.30, 0.35, 0, 0.30, 1),
 (5, 'Angolo sporgente, isolamento esterno', 'Ca', -0.05, 0.15, 0, -0.05, 1),
 (6, 'Angolo sporgente, muratura non isolata', 'Ca', -0.10, 0.10, 0, -0.10, 1),
 (7, 'Angolo rientrante, isolamento esterno', 'Cb', 0.05, -0.05, 0, 0.05, 1),
 (8, 'Pavimento controterra, isolamento sotto il solaio', 'GF', 0.45, 0.60, 0, 0.45, 1),
 (9, 'Pavimento controterra non isolato', 'GF', 0.65, 0.80, 0, 0.65, 1),
 (10, 'Parete controterra', 'GWa', 0.50, 0.55, 0, 0.50, 1),
 (11, 'Solaio interpiano, isolamento esterno continuo', 'IF', 0.00, 0.10, 0, 0.00, 1),
 (12, 'Solaio interpiano con cordolo non isolato', 'IF', 0.25, 0.35, 0, 0.25, 1),
 (13, 'Solaio su ambiente non riscaldato', 'SF', 0.30, 0.40, 0, 0.30, 1),
 (14, 'Parete interna su parete esterna', 'IWb', 0.00, 0.10, 0, 0.00, 1),
 (15, 'Pilastro in c.a. non isolato', 'P', 1.10, 1.20, 0, 1.10, 1),
 (16, 'Pilastro in c.a. con isolamento esterno', 'P', 0.10, 0.15, 0, 0.10, 1),
 (17, 'Piano pilotis', 'PP', 0.60, 0.70, 0, 0.60, 1),
 (18, 'Copertura/parete, isolamento continuo', 'R', 0.05, 0.30, 0, 0.05, 1),
 (19, 'Copertura/parete con cordolo non isolato', 'R', 0.55, 0.75, 0, 0.55, 1),
 (20, 'Cambio di spessore della muratura', 'S', 0.05, 0.05, 0, 0.05, 1),
 (21, 'Terrazza con parapetto in c.a.', 'T', 0.60, 0.70, 0, 0.60, 1),
 (22, 'Struttura non omogenea verticale', 'SNw', 0.10, 0.10, 0, 0.10, 1),
 (23, 'Cassonetto non isolato', 'SB', 0.50, 0.50, 0, 0.50, 1),
 (24, 'Davanzale, serramento a filo isolamento', 'Wa', 0.10, 0.15, 0, 0.10, 1),
 (25, 'Spalla, serramento a filo interno', 'Wb', 0.15, 0.15, 0, 0.15, 1),
 (26, 'Architrave in c.a. non isolato', 'Wc', 0.40, 0.45, 0, 0.40, 1),
 (27, 'Cassonetto del serramento', 'Wd', 0.30, 0.30, 0, 0.30, 1);

-- Glass panes for the detailed window calculation (ClsVetro). Float glass: lambda 1.0 W/mK and
-- normal emissivity 0.837 (UNI EN 673 / ISO 10077); tau and rho of the coated panes PLAUSIBLE.
INSERT INTO vetri (ID, descr, spess, lambda, tau, rho, epsEst, epsInt, provDato) VALUES
 (1, 'Vetro float chiaro 4 mm', 0.004, 1.0, 0.83, 0.08, 0.837, 0.837, 'UNI'),
 (2, 'Vetro float chiaro 6 mm', 0.006, 1.0, 0.80, 0.07, 0.837, 0.837, 'UNI'),
 (3, 'Vetro basso emissivo 4 mm (faccia interna)', 0.004, 1.0, 0.60, 0.25, 0.837, 0.10, 'UNI'),
 (4, 'Vetro stratificato 33.1', 0.0068, 1.0, 0.78, 0.07, 0.837, 0.837, 'UNI');
-- the certifier's record (one row, filled in FrmDatiAttDM)
INSERT INTO certificatore DEFAULT VALUES;
