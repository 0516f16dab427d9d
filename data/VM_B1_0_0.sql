-- MELLENIA connector catalogue (VM_B1_0_0.pbdb): Tab_VM, Tab_Lev1, Tab_Lev2, Tab_ModulMatrix.
PRAGMA user_version=1;
-- Read by VM_TreeVerwaltenClass (tree, UmschluesselungsTabelleSchrauben), VerbindungsmittelInitialisieren and ConnectorListManagement.
-- Dimensions in mm (the code divides by 10), strengths in kN and cm.
CREATE TABLE IF NOT EXISTS Tab_Lev1 (VM_Typ TEXT, VM_Grp INTEGER, VM_ID INTEGER, ZulNr TEXT, DIN1052 BOOLEAN, EC5 BOOLEAN, SIA265 BOOLEAN, D TEXT, GB TEXT);
-- DoTec/MZS plus: MELLENIA's fully threaded screw (VM_ID 681 as in Statik_VM_MELLENIA), the type the
-- Modul03, 06, 12 and 13 checks name; Modul07 and Modul14 rate it by its VM_ID.
INSERT INTO Tab_Lev1 VALUES ('DoTec/MZS plus', 5, 681, '', 1, 1, 1, 'DoTec/MZS plus Vollgewindeschraube', 'DoTec/MZS plus fully threaded screw');
CREATE TABLE IF NOT EXISTS Tab_Lev2 (Lev2 TEXT, D TEXT, GB TEXT);
-- A head form's key is its German name, the KopfformID the checks compare with "Zylinderkopf".
INSERT INTO Tab_Lev2 VALUES ('Senkkopf', 'Senkkopf', 'Countersunk head'), ('Zylinderkopf', 'Zylinderkopf', 'Cylinder head');
CREATE TABLE IF NOT EXISTS Tab_ModulMatrix (ModulID TEXT, Lev1 TEXT, Lev2 TEXT, d_1 REAL, DIN1052 BOOLEAN, EC5 BOOLEAN, SIA265 BOOLEAN);
INSERT INTO Tab_ModulMatrix SELECT m.ModulID, 'DoTec/MZS plus', v.Lev2, v.d_1, 1, 1, 1
  FROM (SELECT 'Modul03' AS ModulID UNION SELECT 'Modul06' UNION SELECT 'Modul07' UNION SELECT 'Modul14') m,
       (SELECT 'Senkkopf' AS Lev2, 8 AS d_1 UNION SELECT 'Senkkopf', 10 UNION SELECT 'Zylinderkopf', 8) v;
CREATE TABLE IF NOT EXISTS Tab_Statik (StatikID INTEGER, M_yk REAL, f_uk REAL, f_yk REAL, f_tensk REAL, f_axk REAL, f_headk REAL, ref_ROH_ax REAL, ref_ROH_head REAL, min_lef REAL, Min_lad_ZU_d REAL, a2c REAL);
INSERT INTO Tab_Statik VALUES (8, 2.0, 100, 100, 20, 1.15, 1.05, 350, 350, 0, 0, 0), (10, 3.6, 100, 100, 30, 1.05, 1.0, 350, 350, 0, 0, 0);
CREATE TABLE IF NOT EXISTS Tab_VM (Lev1 TEXT, Lev2 TEXT, d_1 REAL, d_1head REAL, d_s REAL, d_2 REAL, d_k REAL, k REAL, P REAL, l_s REAL, b REAL, bKopf REAL, t_1 REAL,
  Antrieb TEXT, ArtNr TEXT, NKL_DIN TEXT, NKL_EC TEXT, Beschichtung REAL, StatikID INTEGER, D BOOLEAN, DIN1052 BOOLEAN, EC5 BOOLEAN, SIA265 BOOLEAN);
INSERT INTO Tab_VM VALUES
  ('DoTec/MZS plus', 'Senkkopf', 8, 8, 5.8, 5.3, 15, 5, 4, 160, 150, 0, 0, 'TX40', 'DMZ08160', '110', '110', 0, 8, 1, 1, 1, 1),
  ('DoTec/MZS plus', 'Senkkopf', 8, 8, 5.8, 5.3, 15, 5, 4, 240, 230, 0, 0, 'TX40', 'DMZ08240', '110', '110', 0, 8, 1, 1, 1, 1),
  ('DoTec/MZS plus', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 200, 190, 0, 0, 'TX50', 'DMZ10200', '110', '110', 0, 10, 1, 1, 1, 1),
  ('DoTec/MZS plus', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 300, 290, 0, 0, 'TX50', 'DMZ10300', '110', '110', 0, 10, 1, 1, 1, 1),
  ('DoTec/MZS plus', 'Zylinderkopf', 8, 8, 5.8, 5.3, 10, 6, 4, 200, 190, 0, 0, 'TX40', 'DMZ08200ZK', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul07: a wood screw of the DIN 1052 group 620, which Statik_DIN1052_Abs12_8.get_R_ax_Schraube rates.
INSERT INTO Tab_Lev1 VALUES ('VG', 5, 620, '', 1, 1, 1, 'Holzschraube mit Vollgewinde', 'Fully threaded wood screw');
INSERT INTO Tab_ModulMatrix VALUES ('Modul07', 'VG', 'Senkkopf', 10, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('VG', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 300, 290, 0, 0, 'TX50', 'VG10300SK', '110', '110', 0, 10, 1, 1, 1, 1);
-- Modul14: the wood screw VG 10 (group 620), which get_R_ax_Schraube rates, for the beam reinforcement.
INSERT INTO Tab_ModulMatrix VALUES ('Modul14', 'VG', 'Senkkopf', 10, 1, 1, 1);
-- M0303_ZD: the screws of the frame corner's tension/compression plates, DoTec/MZS plus 8 countersunk.
INSERT INTO Tab_ModulMatrix VALUES ('M0303_ZD', 'DoTec/MZS plus', 'Senkkopf', 8, 1, 1, 1);
-- Modul12/Modul13: DoTec/MZS plus 10, the type the M12 and M13 checks rate; Modul13 also the cylinder head 8,
-- the only screw its check admits with a given setting depth.
INSERT INTO Tab_ModulMatrix VALUES ('Modul12', 'DoTec/MZS plus', 'Senkkopf', 10, 1, 1, 1), ('Modul13', 'DoTec/MZS plus', 'Senkkopf', 10, 1, 1, 1),
  ('Modul13', 'DoTec/MZS plus', 'Zylinderkopf', 8, 1, 1, 1);
-- Modul09: the fully threaded screw ASSY VG (approval 514, thread under the head
-- as well, bKopf = b) that M09's spacing rule and Statik_SchraubenTordetro.get_f_1k_Tordetro know.
INSERT INTO Tab_Lev1 VALUES ('ASSY VG', 5, 514, 'Z-9.1-514', 1, 1, 1, 'ASSY VG Vollgewindeschraube', 'ASSY VG fully threaded screw');
INSERT INTO Tab_ModulMatrix VALUES ('Modul09', 'ASSY VG', 'Senkkopf', 8, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('ASSY VG', 'Senkkopf', 8, 8, 5.8, 5.3, 15, 5, 4, 240, 230, 230, 0, 'TX40', 'AVG08240', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul0601: StatikM0601_Berechnung lists the connectors of 'Modul0601_FT' and rates the fifth
-- (get_R_ax, HBV30/HBV45). TypeConnector gives a MELLENIA connector its rules only for the IDs 279, 472,
-- 514, 614 and 632, so the list holds ASSY VG (514) only: 8x240, 8x280, then 10x160, 10x200 and, fifth,
-- 10x240, fully threaded (bKopf = b), as the bond length of the HBV connections counts the thread from under the head.
INSERT INTO Tab_ModulMatrix VALUES ('Modul0601_FT', 'ASSY VG', 'Senkkopf', 8, 1, 1, 1), ('Modul0601_FT', 'ASSY VG', 'Senkkopf', 10, 1, 1, 1);
INSERT INTO Tab_VM VALUES
  ('ASSY VG', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 160, 150, 150, 0, 'TX50', 'AVG10160', '110', '110', 0, 10, 1, 1, 1, 1),
  ('ASSY VG', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 200, 190, 190, 0, 'TX50', 'AVG10200', '110', '110', 0, 10, 1, 1, 1, 1),
  ('ASSY VG', 'Senkkopf', 10, 10, 7.0, 6.4, 19, 6, 5, 240, 230, 230, 0, 'TX50', 'AVG10240', '110', '110', 0, 10, 1, 1, 1, 1);
-- Modul01: a double-thread screw for on-rafter insulation (thread at the tip and under the head),
-- the type StatikM01_Berechnung rates through get_AxialSchraubenBemessungsWerteMELLENIA_Zul611.
INSERT INTO Tab_Lev1 VALUES ('DoTec MZS Duo', 5, 611, '', 1, 1, 1, 'Doppelgewindeschraube', 'Double-thread screw');
INSERT INTO Tab_ModulMatrix VALUES ('Modul01', 'DoTec MZS Duo', 'Zylinderkopf', 8, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('DoTec MZS Duo', 'Zylinderkopf', 8, 8, 5.8, 5.3, 10, 6, 4, 300, 100, 100, 0, 'TX40', 'MZSD08300', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul14a: ASSY VG 8x280 for the inclined screws of the overlapped rafter joint.
INSERT INTO Tab_ModulMatrix VALUES ('Modul14a', 'ASSY VG', 'Senkkopf', 8, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('ASSY VG', 'Senkkopf', 8, 8, 5.8, 5.3, 15, 5, 4, 280, 270, 270, 0, 'TX40', 'AVG08280', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul10: ASSY VG 8, the type whose spacings Statik_SchraubenTordetro.get_aVM_M10 knows, for the
-- reinforcement against tension perpendicular to the grain.
INSERT INTO Tab_ModulMatrix VALUES ('Modul10', 'ASSY VG', 'Senkkopf', 8, 1, 1, 1);
-- Modul05: SOLLAVO's double-threaded screw WT-T 8.2 (ID 472, head and point thread 10 cm,
-- free shank 2 cm) for the inclined screws rafter on purlin.
INSERT INTO Tab_Lev1 VALUES ('WT-T', 5, 472, 'Z-9.1-519', 1, 1, 1, 'WT-T Doppelgewindeschraube', 'WT-T double-threaded screw');
INSERT INTO Tab_ModulMatrix VALUES ('Modul05', 'WT-T', 'Senkkopf', 8.2, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('WT-T', 'Senkkopf', 8.2, 8.2, 5.8, 5.4, 10, 5, 4, 220, 100, 100, 0, 'TX40', 'WTT82220', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul15: the timber-concrete composite screw Componelle 8x280 (ID 648, the type
-- frm_Modul15 presets; cylinder head with thread in the slab), which the module 13 calculation rates.
INSERT INTO Tab_Lev1 VALUES ('Componelle', 5, 648, '', 1, 1, 1, 'Componelle HBV-Schraube', 'Componelle timber-concrete screw');
INSERT INTO Tab_ModulMatrix VALUES ('Modul15', 'Componelle', 'Zylinderkopf', 8, 1, 1, 1);
INSERT INTO Tab_VM VALUES ('Componelle', 'Zylinderkopf', 8, 8, 5.8, 5.3, 10, 6, 4, 280, 170, 100, 0, 'TX40', 'CMP08280', '110', '110', 0, 8, 1, 1, 1, 1);
-- Modul08: ASSY VG 8 (approval 514), the type whose spacings the notch reinforcement names.
INSERT INTO Tab_ModulMatrix VALUES ('Modul08', 'ASSY VG', 'Senkkopf', 8, 1, 1, 1);
-- VG 10 (group 620) is fully threaded: thread under the head as well (bKopf = b), which the M07 timber-timber
-- joint (head-side withdrawal) and the inclined M14 reinforcement (no screw without head thread) rate.
UPDATE Tab_VM SET bKopf = b WHERE Lev1 = 'VG';
-- The same screws in the older layout, read by VM_TreeInitialisieren: frm_Modul08 (every firm but TORDETRO)
-- builds its tree from the module's types (Tab_Kombi_ModulTyp, Tab_SrTyp), head forms and diameters
-- (Tab_Kombi_ModulTypDurchmesser, Tab_Kopfform) and lengths (Tab_Schrauben); the screw editor (frm_EditVM_DB)
-- lists every type with its head forms (Tab_Kombi_TypForm) and diameters and writes Tab_Schrauben. A head form
-- goes by its German name, the text the editor shows and finds the screw by. f_1k and f_2k as the tree of
-- the catalogue above reckons them (f_axk / ref_ROH_ax², f_headk / ref_ROH_head²).
CREATE TABLE IF NOT EXISTS Tab_SrTyp (SrTyp TEXT, VM_ID INTEGER, VM_Grp INTEGER, f_1k REAL, f_2k REAL, TFK_Schaft REAL, TFK_Kopf REAL, g_M REAL, Min_lad_ZU_d REAL, a2c REAL, ZulNr TEXT, D TEXT, GB TEXT);
INSERT INTO Tab_SrTyp SELECT l.VM_Typ, l.VM_ID, l.VM_Grp, s.f_axk / (s.ref_ROH_ax * s.ref_ROH_ax), s.f_headk / (s.ref_ROH_head * s.ref_ROH_head), 0, 0, 1.3, s.Min_lad_ZU_d, s.a2c, l.ZulNr, l.D, l.GB
  FROM Tab_Lev1 l JOIN Tab_Statik s ON s.StatikID = (SELECT MIN(StatikID) FROM Tab_VM WHERE Lev1 = l.VM_Typ);
CREATE TABLE IF NOT EXISTS Tab_Kombi_ModulTyp (ModulIndex TEXT, SrTyp TEXT);
INSERT INTO Tab_Kombi_ModulTyp SELECT DISTINCT ModulID, Lev1 FROM Tab_ModulMatrix WHERE ModulID = 'Modul08';
CREATE TABLE IF NOT EXISTS Tab_Kopfform (Form TEXT, D TEXT, GB TEXT);
INSERT INTO Tab_Kopfform SELECT D, D, GB FROM Tab_Lev2;
CREATE TABLE IF NOT EXISTS Tab_Kombi_TypForm (SrTyp TEXT, Kopfform TEXT, D TEXT, GB TEXT);
INSERT INTO Tab_Kombi_TypForm SELECT DISTINCT v.Lev1, l2.D, l2.D, l2.GB FROM Tab_VM v JOIN Tab_Lev2 l2 ON v.Lev2 = l2.Lev2;
CREATE TABLE IF NOT EXISTS Tab_Kombi_ModulTypDurchmesser (ModulIndex TEXT, SrTyp TEXT, Kopfform TEXT, Durchmesser REAL, M_yk REAL, f_uk REAL);
INSERT INTO Tab_Kombi_ModulTypDurchmesser SELECT m.ModulID, m.Lev1, l2.D, m.d_1, s.M_yk, s.f_uk
  FROM Tab_ModulMatrix m JOIN Tab_Lev2 l2 ON m.Lev2 = l2.Lev2
  JOIN Tab_Statik s ON s.StatikID = (SELECT MIN(StatikID) FROM Tab_VM v WHERE v.Lev1 = m.Lev1 AND v.Lev2 = m.Lev2 AND v.d_1 = m.d_1);
CREATE TABLE IF NOT EXISTS Tab_Schrauben (ArtNr TEXT, SrTyp TEXT, Kopfform TEXT, NKL TEXT, d_1 REAL, d_s REAL, d_2 REAL, d_k REAL, k REAL, P REAL, l_s REAL, b REAL, bKopf REAL, t_1 REAL, Antrieb TEXT);
INSERT INTO Tab_Schrauben SELECT v.ArtNr, v.Lev1, l2.D, v.NKL_EC, v.d_1, v.d_s, v.d_2, v.d_k, v.k, v.P, v.l_s, v.b, v.bKopf, v.t_1, v.Antrieb
  FROM Tab_VM v JOIN Tab_Lev2 l2 ON v.Lev2 = l2.Lev2;
