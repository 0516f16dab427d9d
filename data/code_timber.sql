-- Timber-code database (DB_Name code_timber in Tab_Code_TIMBER): sections and materials of the codes.
PRAGMA user_version=1;
-- Timber classes of DIN 1052:2008 (Tab. F.5, F.9) for the DIN tables (MatTabKennung DIN, KennungNAD DIN);
-- strengths and moduli in N/mm² (the code divides by 10 to kN/cm²), Roh_k in kg/m³.
CREATE TABLE IF NOT EXISTS FestigkeitenTeil1DIN (IndexNr INT, IndexMatGrp INT, MaxNKL INT, Teil2 BOOLEAN, tMin DOUBLE, tMax DOUBLE, FKL_D TEXT, FKL_GB TEXT, FKL_I TEXT, FKL_F TEXT, FKL_NL TEXT, FKL_DK TEXT, FKL_E TEXT, FKL_R TEXT, f_mk DOUBLE, f_mzk DOUBLE, f_t0k DOUBLE, f_t90k DOUBLE, f_c0k DOUBLE, f_c90k DOUBLE, f_vk DOUBLE, E_0mean DOUBLE, E_005 DOUBLE, E_90mean DOUBLE, G_mean DOUBLE, Roh_k DOUBLE);
CREATE TABLE IF NOT EXISTS FestigkeitenTeil2DIN (IndexNr INT, IndexMatGrp INT, MaxNKL INT, Teil2 BOOLEAN, tMin DOUBLE, tMax DOUBLE, FKL_D TEXT, FKL_GB TEXT, FKL_I TEXT, FKL_F TEXT, FKL_NL TEXT, FKL_DK TEXT, FKL_E TEXT, FKL_R TEXT, f_mk DOUBLE, f_mzk DOUBLE, f_t0k DOUBLE, f_t90k DOUBLE, f_c0k DOUBLE, f_c90k DOUBLE, f_vk DOUBLE, E_0mean DOUBLE, E_005 DOUBLE, E_90mean DOUBLE, G_mean DOUBLE, Roh_k DOUBLE);
INSERT INTO FestigkeitenTeil1DIN VALUES
 (1,0,3,0,NULL,NULL,'C24','C24','C24','C24','C24','C24','C24','C24',24,24,14,0.4,21,2.5,2.0,11000,7400,370,690,350),
 (2,0,3,0,NULL,NULL,'C30','C30','C30','C30','C30','C30','C30','C30',30,30,18,0.4,23,2.7,2.0,12000,8000,400,750,380),
 (3,1,3,0,NULL,NULL,'C24','C24','C24','C24','C24','C24','C24','C24',24,24,14,0.4,21,2.5,2.0,11000,7400,370,690,350),
 (4,3,3,0,NULL,NULL,'GL24h','GL24h','GL24h','GL24h','GL24h','GL24h','GL24h','GL24h',24,24,16.5,0.5,24,2.7,2.5,11600,9400,390,720,380),
 (5,4,3,0,NULL,NULL,'GL24c','GL24c','GL24c','GL24c','GL24c','GL24c','GL24c','GL24c',24,24,14,0.35,21,2.4,2.2,11600,9400,320,590,350),
 (7,12,3,0,NULL,NULL,'C24','C24','C24','C24','C24','C24','C24','C24',24,24,14,0.4,21,2.5,2.0,11000,7400,370,690,350),
 (6,15,3,0,NULL,NULL,'GL28h','GL28h','GL28h','GL28h','GL28h','GL28h','GL28h','GL28h',28,28,19.5,0.5,26.5,3.0,2.5,12600,10200,420,780,410);
CREATE TABLE IF NOT EXISTS MaterialKlassenDIN (IndexMatGrp INT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, IndexTabM1 INT, IndexTabM2 INT, Spaltgefahr BOOLEAN, HWS BOOLEAN, "Default" INT, GAMMA_M_DIN DOUBLE);
INSERT INTO MaterialKlassenDIN VALUES
 (0,'Nadelholz (Fichte, Tanne)','Softwood (spruce, fir)','Softwood (spruce, fir)','Softwood (spruce, fir)','Softwood (spruce, fir)','Softwood (spruce, fir)','Softwood (spruce, fir)','Softwood (spruce, fir)',1,1,1,0,1,1.3),
 (1,'Kiefer','Pine','Pine','Pine','Pine','Pine','Pine','Pine',1,1,1,0,3,1.3),
 (3,'Brettschichtholz GL 24h','Glulam GL 24h','Glulam GL 24h','Glulam GL 24h','Glulam GL 24h','Glulam GL 24h','Glulam GL 24h','Glulam GL 24h',1,1,1,0,4,1.3),
 (4,'Brettschichtholz GL 24c','Glulam GL 24c','Glulam GL 24c','Glulam GL 24c','Glulam GL 24c','Glulam GL 24c','Glulam GL 24c','Glulam GL 24c',1,1,1,0,5,1.3),
 (12,'Konstruktionsvollholz Fichte','Structural solid timber (spruce)','Structural solid timber (spruce)','Structural solid timber (spruce)','Structural solid timber (spruce)','Structural solid timber (spruce)','Structural solid timber (spruce)','Structural solid timber (spruce)',1,1,1,0,7,1.3),
 (15,'Brettschichtholz GL 28h','Glulam GL 28h','Glulam GL 28h','Glulam GL 28h','Glulam GL 28h','Glulam GL 28h','Glulam GL 28h','Glulam GL 28h',1,1,1,0,6,1.3);
-- k_mod (DIN 1052:2008 Tab. F.1) by service class NKL and load-duration class LED_1..5 (permanent .. very short); k_def (Tab. F.2).
CREATE TABLE IF NOT EXISTS [k_modDIN(TabM1)] (IndexTabM1 INT, NKL INT, LED_1 DOUBLE, LED_2 DOUBLE, LED_3 DOUBLE, LED_4 DOUBLE, LED_5 DOUBLE);
INSERT INTO [k_modDIN(TabM1)] VALUES (1,1,0.6,0.7,0.8,0.9,1.1),(1,2,0.6,0.7,0.8,0.9,1.1),(1,3,0.5,0.55,0.65,0.7,0.9);
CREATE TABLE IF NOT EXISTS [k_defDIN(TabM2)] (IndexTabM2 INT, NKL INT, k_def DOUBLE);
INSERT INTO [k_defDIN(TabM2)] VALUES (1,1,0.6),(1,2,0.8),(1,3,2.0);
CREATE TABLE IF NOT EXISTS TabEC5_k_cr (IndexMatGrp INT, DIN DOUBLE);
INSERT INTO TabEC5_k_cr VALUES (0,1.0),(1,1.0),(3,1.0),(4,1.0),(12,1.0),(15,1.0);
-- External pressure coefficients of roofs (DIN 1055-4:2005, Tab. 3/4), Dachform 0 gable, 1 mono-pitch; c_pe<z>_10 takes
-- the pressure value where a zone has two, c_pe<z>_01 the suction value (c_pe,1).
CREATE TABLE IF NOT EXISTS Tab_DIN1055_cp (Dachform INT, DN DOUBLE, c_pe0_10 DOUBLE, c_pe0_01 DOUBLE, c_pe1_10 DOUBLE, c_pe1_01 DOUBLE, c_pe2_10 DOUBLE, c_pe2_01 DOUBLE, c_pe3_10 DOUBLE, c_pe3_01 DOUBLE, c_pe4_10 DOUBLE, c_pe4_01 DOUBLE, c_pe5_10 DOUBLE, c_pe5_01 DOUBLE, c_pe6_10 DOUBLE, c_pe6_01 DOUBLE, c_pe7_10 DOUBLE, c_pe7_01 DOUBLE, c_pe8_10 DOUBLE, c_pe8_01 DOUBLE, c_pe9_10 DOUBLE, c_pe9_01 DOUBLE, c_pe10_10 DOUBLE, c_pe10_01 DOUBLE);
INSERT INTO Tab_DIN1055_cp VALUES
 (0,5,0.2,-2.5,0.2,-2,0.2,-1.2,0.2,-0.6,0.2,-0.6,-1.6,-2.2,-1.3,-2,-0.7,-1.2,-0.6,-0.6,0,0,0,0),
 (0,15,0.2,-2,0.2,-1.5,0.2,-0.3,-0.4,-0.4,-1,-1.5,-1.3,-2,-1.3,-2,-0.6,-1.2,-0.5,-0.5,0,0,0,0),
 (0,30,0.7,-1.5,0.7,-1.5,0.4,-0.2,-0.4,-0.4,-0.5,-0.5,-1.1,-1.5,-1.4,-2,-0.8,-1.2,-0.5,-0.5,0,0,0,0),
 (0,45,0.7,0.7,0.7,0.7,0.6,0.6,-0.2,-0.2,-0.3,-0.3,-1.1,-1.5,-1.4,-2,-0.9,-1.2,-0.5,-0.5,0,0,0,0),
 (0,60,0.7,0.7,0.7,0.7,0.7,0.7,-0.2,-0.2,-0.3,-0.3,-1.1,-1.5,-1.2,-2,-0.8,-1,-0.5,-0.5,0,0,0,0),
 (0,75,0.8,0.8,0.8,0.8,0.8,0.8,-0.2,-0.2,-0.3,-0.3,-1.1,-1.5,-1.2,-2,-0.8,-1,-0.5,-0.5,0,0,0,0),
 (1,5,0,-2.5,0,-2,0,-1.2,-2.3,-2.5,-1.3,-2,-0.8,-1.2,-2.1,-2.6,-2.1,-2.4,-1.8,-2,-0.6,-1.2,-0.5,-0.5),
 (1,15,0.2,-2,0.2,-1.5,0.2,-0.3,-2.5,-2.8,-1.3,-2,-0.9,-1.2,-2.4,-2.9,-1.6,-2.4,-1.9,-2.5,-0.8,-1.2,-0.7,-1.2),
 (1,30,0.7,-1.5,0.7,-1.5,0.4,-0.2,-1.1,-2.3,-0.8,-1.5,-0.8,-0.8,-2.1,-2.9,-1.3,-2,-1.5,-2,-1,-1.3,-0.8,-1.2),
 (1,45,0.7,0.7,0.7,0.7,0.6,0.6,-0.6,-1.3,-0.5,-0.5,-0.7,-0.7,-1.5,-2.4,-1.3,-2,-1.4,-2,-1,-1.3,-0.9,-1.2),
 (1,60,0.7,0.7,0.7,0.7,0.7,0.7,-0.5,-1,-0.5,-0.5,-0.5,-0.5,-1.2,-2,-1.2,-2,-1.2,-2,-1,-1.3,-0.7,-1.2),
 (1,75,0.8,0.8,0.8,0.8,0.8,0.8,-0.5,-1,-0.5,-0.5,-0.5,-0.5,-1.2,-2,-1.2,-2,-1.2,-2,-1,-1.3,-0.5,-0.5);
-- Strength class IndexNr 0: frm_Modul03 leaves the reinforcement's FKL index at 0 when there is
-- none, and StatikM03_Berechnung.MaterialparameterM03 reads that row on every check. Softwood C16 (DIN 1052 Tab. F.5).
INSERT INTO FestigkeitenTeil1DIN VALUES (0,0,3,0,NULL,NULL,'C16','C16','C16','C16','C16','C16','C16','C16',16,16,10,0.4,17,2.2,2.0,8000,5400,270,500,310);
-- Stress redistribution factor, read by MaterialManagement.GetPropertiesMaterial (Modul0601); no calculation uses it.
ALTER TABLE MaterialKlassenDIN ADD COLUMN BETA_KSL DOUBLE DEFAULT 1;
-- Steel sections for Modul14 (group 11 = IPE): A cm², Iy cm⁴, Wy/Sy cm³; b, h, h2c (straight web), s, t in mm.
CREATE TABLE IF NOT EXISTS Tab_StahlbauProfile (ProfilGrpID INT, ProfilName TEXT, A DOUBLE, Iy DOUBLE, Wy DOUBLE, Sy DOUBLE, b DOUBLE, h DOUBLE, h2c DOUBLE, s DOUBLE, t DOUBLE);
INSERT INTO Tab_StahlbauProfile VALUES
 (11,'IPE 200',28.5,1943,194,110,100,200,159,5.6,8.5),
 (11,'IPE 240',39.1,3892,324,183,120,240,190.4,6.2,9.8),
 (11,'IPE 300',53.8,8356,557,314,150,300,248.6,7.1,10.7);
-- Tables of SIA 265 (MatTabKennung SIA, KennungNAD SIA) and of the Eurocode 5 annexes (MatTabKennung EC5,
-- one GAMMA_M_<KennungNAD> / TabEC5_k_cr column per annex), read at start-up (025) and by the timber lookups.
-- EC5: C16/C24/C30 as EN 338 (f_vk 3.2/4.0/4.0), glulam as EN 14080:2013; k_mod and k_def (EN 1995-1-1
-- Tab. 3.1, 3.2) equal DIN's. γM (EN 1995-1-1 Tab. 2.3): 1.3 solid timber, 1.25 glulam; NA D: 1.3 for both.
-- k_cr (6.1.7): 0.67; NA D: 2.0/f_vk solid timber, 2.5/f_vk glulam. SIA: DIN's classes and k_mod/k_def, γM 1.7/1.5.
CREATE TABLE IF NOT EXISTS FestigkeitenTeil1EC5 (IndexNr INT, IndexMatGrp INT, MaxNKL INT, Teil2 BOOLEAN, tMin DOUBLE, tMax DOUBLE, FKL_D TEXT, FKL_GB TEXT, FKL_I TEXT, FKL_F TEXT, FKL_NL TEXT, FKL_DK TEXT, FKL_E TEXT, FKL_R TEXT, f_mk DOUBLE, f_mzk DOUBLE, f_t0k DOUBLE, f_t90k DOUBLE, f_c0k DOUBLE, f_c90k DOUBLE, f_vk DOUBLE, E_0mean DOUBLE, E_005 DOUBLE, E_90mean DOUBLE, G_mean DOUBLE, Roh_k DOUBLE);
CREATE TABLE IF NOT EXISTS FestigkeitenTeil2EC5 AS SELECT * FROM FestigkeitenTeil1EC5;
CREATE TABLE IF NOT EXISTS FestigkeitenTeil1SIA (IndexNr INT, IndexMatGrp INT, MaxNKL INT, Teil2 BOOLEAN, tMin DOUBLE, tMax DOUBLE, FKL_D TEXT, FKL_GB TEXT, FKL_I TEXT, FKL_F TEXT, FKL_NL TEXT, FKL_DK TEXT, FKL_E TEXT, FKL_R TEXT, f_mk DOUBLE, f_mzk DOUBLE, f_t0k DOUBLE, f_t90k DOUBLE, f_c0k DOUBLE, f_c90k DOUBLE, f_vk DOUBLE, E_0mean DOUBLE, E_005 DOUBLE, E_90mean DOUBLE, G_mean DOUBLE, Roh_k DOUBLE);
CREATE TABLE IF NOT EXISTS FestigkeitenTeil2SIA AS SELECT * FROM FestigkeitenTeil1SIA;
INSERT INTO FestigkeitenTeil1EC5 SELECT * FROM FestigkeitenTeil1DIN;
INSERT INTO FestigkeitenTeil1SIA SELECT * FROM FestigkeitenTeil1DIN;
UPDATE FestigkeitenTeil1EC5 SET f_vk=CASE FKL_D WHEN 'C16' THEN 3.2 ELSE 4.0 END WHERE FKL_D LIKE 'C%';
UPDATE FestigkeitenTeil1EC5 SET f_t0k=19.2, f_t90k=0.5, f_c0k=24, f_c90k=2.5, f_vk=3.5, E_0mean=11500, E_005=9600, E_90mean=300, G_mean=650, Roh_k=385 WHERE FKL_D='GL24h';
UPDATE FestigkeitenTeil1EC5 SET f_t0k=17, f_t90k=0.5, f_c0k=21.5, f_c90k=2.5, f_vk=3.5, E_0mean=11000, E_005=9100, E_90mean=300, G_mean=650, Roh_k=365 WHERE FKL_D='GL24c';
UPDATE FestigkeitenTeil1EC5 SET f_t0k=22.3, f_t90k=0.5, f_c0k=28, f_c90k=2.5, f_vk=3.5, E_0mean=12600, E_005=10500, E_90mean=300, G_mean=650, Roh_k=425 WHERE FKL_D='GL28h';
CREATE TABLE IF NOT EXISTS MaterialKlassenEC5 (IndexMatGrp INT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, IndexTabM1 INT, IndexTabM2 INT, Spaltgefahr BOOLEAN, HWS BOOLEAN, "Default" INT, BETA_KSL DOUBLE,
 GAMMA_M_D DOUBLE, GAMMA_M_F DOUBLE, GAMMA_M_GB DOUBLE, GAMMA_M_A DOUBLE, GAMMA_M_I DOUBLE, GAMMA_M_NL DOUBLE, GAMMA_M_DK DOUBLE, GAMMA_M_S DOUBLE, GAMMA_M_N DOUBLE, GAMMA_M_FIN DOUBLE, GAMMA_M_CZ DOUBLE);
INSERT INTO MaterialKlassenEC5 SELECT IndexMatGrp, D, GB, I, F, NL, DK, E, R, IndexTabM1, IndexTabM2, Spaltgefahr, HWS, "Default", BETA_KSL,
 1.3, 1.3, 1.3, 1.3, 1.3, 1.3, 1.3, 1.3, 1.3, 1.3, 1.3 FROM MaterialKlassenDIN;
UPDATE MaterialKlassenEC5 SET GAMMA_M_F=1.25, GAMMA_M_GB=1.25, GAMMA_M_A=1.25, GAMMA_M_I=1.25, GAMMA_M_NL=1.25, GAMMA_M_DK=1.25, GAMMA_M_S=1.25, GAMMA_M_N=1.25, GAMMA_M_FIN=1.25, GAMMA_M_CZ=1.25 WHERE IndexMatGrp IN (3,4,15);
CREATE TABLE IF NOT EXISTS MaterialKlassenSIA (IndexMatGrp INT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, IndexTabM1 INT, IndexTabM2 INT, Spaltgefahr BOOLEAN, HWS BOOLEAN, "Default" INT, BETA_KSL DOUBLE, GAMMA_M_SIA DOUBLE);
INSERT INTO MaterialKlassenSIA SELECT IndexMatGrp, D, GB, I, F, NL, DK, E, R, IndexTabM1, IndexTabM2, Spaltgefahr, HWS, "Default", BETA_KSL,
 CASE WHEN IndexMatGrp IN (3,4,15) THEN 1.5 ELSE 1.7 END FROM MaterialKlassenDIN;
CREATE TABLE IF NOT EXISTS [k_modEC5(TabM1)] (IndexTabM1 INT, NKL INT, LED_1 DOUBLE, LED_2 DOUBLE, LED_3 DOUBLE, LED_4 DOUBLE, LED_5 DOUBLE);
INSERT INTO [k_modEC5(TabM1)] SELECT * FROM [k_modDIN(TabM1)];
CREATE TABLE IF NOT EXISTS [k_defEC5(TabM2)] (IndexTabM2 INT, NKL INT, k_def DOUBLE);
INSERT INTO [k_defEC5(TabM2)] SELECT * FROM [k_defDIN(TabM2)];
CREATE TABLE IF NOT EXISTS [k_modSIA(TabM1)] (IndexTabM1 INT, NKL INT, LED_1 DOUBLE, LED_2 DOUBLE, LED_3 DOUBLE, LED_4 DOUBLE, LED_5 DOUBLE);
INSERT INTO [k_modSIA(TabM1)] SELECT * FROM [k_modDIN(TabM1)];
CREATE TABLE IF NOT EXISTS [k_defSIA(TabM2)] (IndexTabM2 INT, NKL INT, k_def DOUBLE);
INSERT INTO [k_defSIA(TabM2)] SELECT * FROM [k_defDIN(TabM2)];
ALTER TABLE TabEC5_k_cr ADD COLUMN SIA DOUBLE DEFAULT 1;
ALTER TABLE TabEC5_k_cr ADD COLUMN D DOUBLE;
UPDATE TabEC5_k_cr SET D=CASE WHEN IndexMatGrp IN (3,4,15) THEN 2.5/3.5 ELSE 2.0/4.0 END;
ALTER TABLE TabEC5_k_cr ADD COLUMN F DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN GB DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN A DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN I DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN NL DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN DK DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN S DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN N DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN FIN DOUBLE DEFAULT 0.67;
ALTER TABLE TabEC5_k_cr ADD COLUMN CZ DOUBLE DEFAULT 0.67;
