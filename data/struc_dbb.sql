-- MELLENIA program database (struc_dbb.pbdb), built by data/Databases.targets with sqlite3.
-- Language columns: D, GB, I, F, NL, DK, E, R (the keys 013 and the language menus use).
PRAGMA journal_mode=DELETE;

CREATE TABLE IF NOT EXISTS Tab_ProgrammParameter (Parameter TEXT PRIMARY KEY, Wert TEXT);
INSERT INTO Tab_ProgrammParameter VALUES ('SpracheEingabe','D'),('SpracheEingabeID','0'),
 ('SpracheAusgabe','D'),('SpracheAusgabeID','0'),('OriginSaftyFactor','TRUE'),('Legend2DScrewGrafics','FALSE');

CREATE TABLE IF NOT EXISTS Tab_Language (TextIndex TEXT PRIMARY KEY, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT);

-- Timber and loads codes; the row with Code=True is the active one. DB_Name names the code database.
CREATE TABLE IF NOT EXISTS Tab_Code_TIMBER (Kennung TEXT, KennungNAD TEXT, DB_Name TEXT, TabEinwirkungen TEXT,
 MatTabKennung TEXT, GAMMA_SteelBend DOUBLE, GAMMA_SteelTension DOUBLE, Code BOOLEAN);
INSERT INTO Tab_Code_TIMBER VALUES
 ('DIN1052:2008-12','DIN','code_timber','Tab_Einwirkungen','DIN',1.1,1.25,1),
 ('SIA265','SIA','code_timber','Tab_Einwirkungen','SIA',1.05,1.25,0),
 ('EC 5 NAD (D)','D','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (F)','F','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (GB)','GB','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (A)','A','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (I)','I','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (NL)','NL','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (DK)','DK','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (S)','S','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (N)','N','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (FIN)','FIN','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0),
 ('EC 5 NAD (CZ)','CZ','code_timber','Tab_Einwirkungen','EC5',1.1,1.25,0);
CREATE TABLE IF NOT EXISTS Tab_Code_LOADS (Kennung TEXT, KennungNAD TEXT, DB_Name TEXT, Code BOOLEAN);
INSERT INTO Tab_Code_LOADS VALUES
 ('DIN1055','DIN','code_loads',1),('SIA','SIA','code_loads',0),
 ('EC 1 NAD (D)','D','code_loads',0),('EC 1 NAD (F)','F','code_loads',0),('EC 1 NAD (GB)','GB','code_loads',0),
 ('EC 1 NAD (A)','A','code_loads',0),('EC 1 NAD (I)','I','code_loads',0),('EC 1 NAD (NL)','NL','code_loads',0),
 ('EC 1 NAD (DK)','DK','code_loads',0);

-- Message boxes: Titel and Meldung are TextIndex keys of Tab_Language; IconNr/BtnNr are MessageBoxIcon/-Buttons values.
CREATE TABLE IF NOT EXISTS Tab_MessageBox (MsgIndex INT, ZeilenNr INT, Titel TEXT, IconNr INT, BtnNr INT, Meldung TEXT);
INSERT INTO Tab_MessageBox VALUES
 (1000,1,'MSG-T-Frage',32,4,'MSG1000'),(1001,1,'MSG-T-Hinweis',48,0,'MSG1001'),(1002,1,'MSG-T-Frage',32,3,'MSG1002'),
 (1003,1,'MSG-T-Hinweis',64,0,'MSG1003'),(1004,1,'MSG-T-Frage',32,1,'MSG1004'),(1005,1,'MSG-T-Hinweis',48,0,'MSG1005'),
 (1006,1,'MSG-T-Hinweis',64,0,'MSG1006'),(1007,1,'MSG-T-Hinweis',48,0,'MSG1007'),(1008,1,'MSG-T-Hinweis',64,0,'MSG1008'),
 (1020,1,'MSG-T-Update',32,4,'MSG1020'),(1021,1,'MSG-T-Update',64,0,'MSG1021'),(1023,1,'MSG-T-Update',32,4,'MSG1023'),
 (1026,1,'MSG-T-Update',32,4,'MSG1026'),(1027,1,'MSG-T-Frage',32,4,'MSG1027'),(1028,1,'MSG-T-Hinweis',64,0,'MSG1028'),
 (1029,1,'MSG-T-Frage',32,4,'MSG1029'),(1030,1,'MSG-T-Frage',32,4,'MSG1030'),(1031,1,'MSG-T-Hinweis',64,0,'MSG1031'),
 (1101,1,'MSG1101T',16,0,'MSG1101'),(1101,2,'MSG1101T',16,0,'MSG1101b'),
 (10101,1,'MSG-T-Hinweis',64,0,'MSG10101'),(10102,1,'MSG-T-Hinweis',64,0,'MSG10102');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('MSG-T-Frage','Frage','Question'),('MSG-T-Hinweis','Hinweis','Note'),('MSG-T-Update','Programm-Update','Program update'),
 ('MSG1000','Das Projekt existiert bereits. Soll es überschrieben werden?','The project already exists. Overwrite it?'),
 ('MSG1001','Dieser Positionsname ist bereits vergeben.','This position name already exists.'),
 ('MSG1002','Die Daten der aktuellen Position wurden geändert. Sollen sie gespeichert werden?','The data of the current position have changed. Save them?'),
 ('MSG1003','Bitte wählen Sie eine Position aus.','Please select a position.'),
 ('MSG1004','Soll die Position [#VAR#] gelöscht werden?','Delete position [#VAR#]?'),
 ('MSG1005','Bitte geben Sie einen Positionsnamen ein.','Please enter a position name.'),
 ('MSG1006','Es wurden keine Änderungen vorgenommen.','No changes were made.'),
 ('MSG1007','Der Wert liegt außerhalb des Tabellenbereichs.','The value lies outside the range of the table.'),
 ('MSG1008','Es ist keine Position zum Drucken geöffnet.','No position is open for printing.'),
 ('MSG1020','Die letzte Suche nach Updates liegt [#VAR#] Tage zurück. Jetzt suchen?','The last search for updates was [#VAR#] days ago. Search now?'),
 ('MSG1021','Das Update wurde abgebrochen.','The update was cancelled.'),
 ('MSG1023','Die Version [#VAR#] ist verfügbar. Jetzt herunterladen?','Version [#VAR#] is available. Download it now?'),
 ('MSG1026','Ein heruntergeladenes Update mit neuerer Version liegt vor. Jetzt installieren?','A downloaded update with a newer version is available. Install it now?'),
 ('MSG1027','Soll das Programm beendet werden?','Exit the program?'),
 ('MSG1028','Die Datei wird im Datenbankformat gelesen und beim Speichern im XML-Format abgelegt.','The file is read in database format and saved in XML format.'),
 ('MSG1029','Die Datei [#VAR#] existiert bereits. Unter neuem Namen speichern?','The file [#VAR#] already exists. Save under a new name?'),
 ('MSG1030','Die Sprache wird umgestellt. Fortfahren?','The language will be changed. Continue?'),
 ('MSG1031','Die Einstellung wurde geändert. Das Programm wird beendet.','The setting has been changed. The program will now close.'),
 ('MSG1101T','Normeinstellungen','Code settings'),
 ('MSG1101','Die Normeinstellungen konnten nicht gelesen werden.','The code settings could not be read.'),
 ('MSG1101b','Bitte wählen Sie eine Norm im Menü Einstellungen.','Please choose a code in the settings menu.'),
 ('MSG10101','Es wurde keine Lösung mit der angegebenen Sparrenneigung gefunden.','No solution was found for the given rafter pitch.'),
 ('MSG10102','Die gewählte Variante passt nicht, es wird auf die andere Variante gewechselt.','The chosen variant does not fit; the other variant is used.'),
 ('Mxx-0012','Die Datei k_modDIN.xml wurde nicht gefunden. Es gelten die Sicherheitsbeiwerte der Datenbank.','The file k_modDIN.xml was not found. The safety factors of the database apply.');

-- Error provider texts of the input boxes (032 TextBoxVerwaltung: 0 none, 1 type, 2 range, 3 missing).
CREATE TABLE IF NOT EXISTS Tab_ErrProvider (TextIndex INT PRIMARY KEY, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT);
INSERT INTO Tab_ErrProvider (TextIndex, D, GB) VALUES (0,'',''),(1,'Bitte eine Zahl eingeben!','Please enter a number!'),
 (2,'Der Wert muss im Bereich liegen:','The value must lie in the range:'),(3,'Bitte einen Wert eingeben!','Please enter a value!');

-- Load groups (031): GrpID from 0 without gaps, MatrixLine one digit per group.
CREATE TABLE IF NOT EXISTS Tab_LoadGrp (GrpID INT PRIMARY KEY, LGrpBed INT, MatrixLine TEXT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT);
INSERT INTO Tab_LoadGrp (GrpID, LGrpBed, MatrixLine, D, GB) VALUES
 (0,0,'100','keine Gruppe','no group'),(1,1,'010','Gruppe 1','group 1'),(2,1,'001','Gruppe 2','group 2');

CREATE TABLE IF NOT EXISTS Tab_ProjektListe (ProjektName TEXT, ProjektVerzeichnis TEXT, Flag BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_SprachMatrix (Kennung TEXT);
INSERT INTO Tab_SprachMatrix VALUES ('D'),('GB');
CREATE TABLE IF NOT EXISTS Tab_TextCodeForOutput (TextKey TEXT PRIMARY KEY, TextCode TEXT);
CREATE TABLE IF NOT EXISTS Tab_KonvertPosData (Tabelle TEXT);

-- Actions with their load duration class (LED) and combination factors.
CREATE TABLE IF NOT EXISTS Tab_Einwirkungen (EinwirkungID INT PRIMARY KEY, TextID TEXT, LED INT, xi0 DOUBLE, xi1 DOUBLE, xi2 DOUBLE, OriginID INT);

-- Menus: MenuItem is the caption the designer gives the item; the language column replaces it.
CREATE TABLE IF NOT EXISTS MELLENIA_Tab_MenuLanguage (MenuItem TEXT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, Aktiv BOOLEAN, Enabled BOOLEAN, Checked BOOLEAN);
CREATE TABLE IF NOT EXISTS MELLENIA_Tab_MenuLanguageSingle (MenuItem TEXT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, Aktiv BOOLEAN, Enabled BOOLEAN, Checked BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_ContextMenuLanguage (MenuID TEXT, MenuItem TEXT, D TEXT, GB TEXT, I TEXT, F TEXT, NL TEXT, DK TEXT, E TEXT, R TEXT, Aktiv BOOLEAN, Enabled BOOLEAN, Checked BOOLEAN);

-- Distributor shown below the logo; LabText holds the lines separated by "|".
CREATE TABLE IF NOT EXISTS MELLENIA_Tab_Distribution (LandesID TEXT, Aktiv BOOLEAN, LabText TEXT);
INSERT INTO MELLENIA_Tab_Distribution VALUES ('D',1,'MELLENIA');

-- File dialogs: title and file type are TextIndex keys, Extension the file extension.
CREATE TABLE IF NOT EXISTS Tab_StandarddialogMELLENIA (DialogIndex TEXT PRIMARY KEY, TextIndexTitel TEXT, TextIndexDateiTyp TEXT, Extension TEXT);

-- Module tree: books (Tab_MainStructure) and the MELLENIA modules under them. Aktiv/Visible per
-- timber code group (DIN = DIN1052:2008-12, SIA = SIA265, EC = the Eurocode rows).
CREATE TABLE IF NOT EXISTS Tab_MainStructure (Lev1Key TEXT PRIMARY KEY, TextIndex TEXT, AktivDIN BOOLEAN, VisibleDIN BOOLEAN, AktivSIA BOOLEAN, VisibleSIA BOOLEAN, AktivEC BOOLEAN, VisibleEC BOOLEAN);
CREATE TABLE IF NOT EXISTS MELLENIA_Tab_Module (ModulIndex TEXT PRIMARY KEY, Lev1Key TEXT, Lev2Key TEXT, TextIndex TEXT, TabControls TEXT, TabLabels TEXT, PrintKey TEXT, PrintKeyEC TEXT,
 AktivDIN BOOLEAN, VisibleDIN BOOLEAN, AktivSIA BOOLEAN, VisibleSIA BOOLEAN, AktivEC BOOLEAN, VisibleEC BOOLEAN);
INSERT INTO Tab_MainStructure VALUES ('B01','STR-B01',1,1,1,1,1,1),('B02','STR-B02',1,1,1,1,1,1),('B03','STR-B03',1,1,1,1,1,1);
INSERT INTO MELLENIA_Tab_Module VALUES
 ('Modul01','B03','Modul01','STR-Modul01','Tab_M01_Controls','Tab_M01_Labels','Modul01','Modul01',1,1,1,1,1,1),
 ('Modul03','B01','Modul03','STR-Modul03','Tab_M03_Controls','Tab_M03_Labels','Modul03','Modul03',1,1,1,1,1,1),
 ('Modul0303','B01','Modul0303','STR-Modul0303','Tab_M0303_Controls','Tab_M0303_Labels','Modul0303','Modul0303',1,1,1,1,1,1),
 ('Modul06','B01','Modul06','STR-Modul06','Tab_M06_Controls','Tab_M06_Labels','Modul06','Modul06',1,1,1,1,1,1),
 ('Modul07','B01','Modul07','STR-Modul07','Tab_M07_Controls','Tab_M07_Labels','Modul07','Modul07',1,1,1,1,1,1),
 ('Modul08','B02','Modul08','STR-Modul08','Tab_M08_Controls','Tab_M08_Labels','Modul08','Modul08',1,1,1,1,1,1),
 ('Modul10','B02','Modul10','STR-Modul10','Tab_M10_Controls','Tab_M10_Labels','Modul10','Modul10',1,1,1,1,1,1),
 ('Modul12','B02','Modul12','STR-Modul12','Tab_M12_Controls','Tab_M12_Labels','Modul12','Modul12',1,1,1,1,1,1),
 ('Modul13','B03','Modul13','STR-Modul13','Tab_M13_Controls','Tab_M13_Labels','Modul13','Modul13',1,1,1,1,1,1),
 ('Modul14','B02','Modul14','STR-Modul14','Tab_M14_Controls','Tab_M14_Labels','Modul14','Modul14',1,1,1,1,1,1),
 ('Modul0601','B03','Modul0601','STR-Modul0601','Tab_M0601_Controls','Tab_M0601_Labels','Modul0601','Modul0601',1,1,1,1,1,1),
 ('Dialog01',NULL,'Dialog01','STR-Dialog01',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('Dialog02',NULL,'Dialog02','STR-Dialog02',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('Dialog03',NULL,'Dialog03','STR-Dialog03',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('Dialog04',NULL,'Dialog04','STR-Dialog04',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('Dialog05',NULL,'Dialog05','STR-Dialog05',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('Dialog06',NULL,'Dialog06','STR-Dialog06',NULL,NULL,NULL,NULL,0,0,0,0,0,0),
 ('PosVer01',NULL,'PosVer01','STR-PosVer01',NULL,NULL,NULL,NULL,0,0,0,0,0,0);
-- Label and control tables of the modules (rows come with each module).
CREATE TABLE IF NOT EXISTS Tab_M01_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M01_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M03_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M03_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M0303_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M0303_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M06_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M06_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M07_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M07_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M08_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M08_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M10_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M10_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M12_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M12_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M13_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M13_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M14_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M14_Controls (ControlName TEXT, Linked TEXT);
CREATE TABLE IF NOT EXISTS Tab_M0601_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_M0601_Controls (ControlName TEXT, Linked TEXT);
-- File dialogs of the project (DialogIndex = last two letters of SingleModulKey + name; MELLENIA has none).
INSERT INTO Tab_StandarddialogMELLENIA VALUES ('ProjectNew','DLG-ProjectNew','DLG-DateiTyp','pp'),('ProjectSaveAs','DLG-ProjectSaveAs','DLG-DateiTyp','pp'),('ProjectOpen','DLG-ProjectOpen','DLG-DateiTyp','pp');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('STR-B01','Verbindungen','Connections'),
 ('STR-B02','Verstärkungen','Reinforcements'),
 ('STR-B03','Bauteile','Components'),
 ('STR-Modul01','Befestigung der Aufsparrendämmung','Fastening of insulation over rafters'),
 ('STR-Modul03','Holz-Holz-Verbindung auf Abscheren','Timber-to-timber shear connection'),
 ('STR-Modul0303','Rahmenecke','Frame corner'),
 ('STR-Modul06','Nebenträger-Hauptträger-Anschluss','Secondary beam to main beam connection'),
 ('STR-Modul07','Axial beanspruchte Verbindung','Axially loaded connection'),
 ('STR-Modul08','Ausklinkung','Notched beam end'),
 ('STR-Modul10','Querzug an Anschlüssen','Tension perpendicular to grain at connections'),
 ('STR-Modul12','Querdruck am Auflager','Compression perpendicular to grain at supports'),
 ('STR-Modul13','Verbundquerschnitt','Composite section'),
 ('STR-Modul14','Trägerverstärkung','Beam reinforcement'),
 ('STR-Modul0601','Holz-Beton-Verbunddecke','Timber-concrete composite floor'),
 ('STR-Dialog01','Projektverwaltung','Project management'),
 ('STR-Dialog02','Neues Projekt','New project'),
 ('STR-Dialog03','Neue Position','New position'),
 ('STR-Dialog04','Projekt speichern unter','Save project as'),
 ('STR-Dialog05','Position speichern unter','Save position as'),
 ('STR-Dialog06','Sachbearbeiter','Engineer in charge'),
 ('STR-PosVer01','Positionsverwaltung','Position management'),
 ('DLG-ProjectNew','Neues Projekt anlegen','Create new project'),
 ('DLG-ProjectSaveAs','Projekt speichern unter','Save project as'),
 ('DLG-ProjectOpen','Projekt öffnen','Open project'),
 ('DLG-DateiTyp','MELLENIA-Projekt','MELLENIA project');
-- Main menu: MenuItem is the item's designer caption (its name).
INSERT INTO MELLENIA_Tab_MenuLanguage VALUES
 ('MenuItem_0100','&Projekt','&Project',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0101','&Neu...','&New...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0102','Ö&ffnen...','&Open...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0103','&Speichern','&Save',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0104','Speichern &unter...','Save &as...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0105','Projekt&liste','Project &list',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0106','&Beenden','E&xit',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0100_A','Projekt&struktur','Project &structure',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_0200','P&osition','P&osition',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0201','&Neu...','&New...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0202','Ö&ffnen','&Open',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0203','&Speichern','&Save',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0204','Speichern &unter...','Save &as...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0205','&Löschen','&Delete',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0206','&Umbenennen','&Rename',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0207','S&chließen','&Close',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0200_A','Position s&chließen','&Close position',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_0300','E&xtras','&Tools',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0301','&Sachbearbeiter...','&Engineer in charge...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0302','Neue &Lizenz...','New &licence...',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_0400','&Drucken','&Print',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0401','&Drucken...','&Print...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0402','Druck&vorschau...','Print pre&view...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0500','&Einstellungen','&Settings',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0501','&Sprache','&Language',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050101','&Eingabe','&Input',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010101','Deutsch','German',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010102','Englisch','English',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010103','Italienisch','Italian',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010104','Französisch','French',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010105','Niederländisch','Dutch',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010106','Dänisch','Danish',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010107','Schwedisch','Swedish',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050102','&Ausgabe','&Output',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010201','Deutsch','German',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010202','Englisch','English',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010203','Italienisch','Italian',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05010204','Französisch','French',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0502','&Holzbaunorm','&Timber code',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050201','DIN 1052:2008-12','DIN 1052:2008-12',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050202','SIA 265','SIA 265',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050203','EN 1995 (Eurocode 5)','EN 1995 (Eurocode 5)',NULL,NULL,NULL,NULL,NULL,NULL,1,0,0),
 ('MenuItem_0503','&Lastnorm','&Loads code',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050301','DIN 1055','DIN 1055',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050302','SIA 261','SIA 261',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050303','EN 1991 (Eurocode 1)','EN 1991 (Eurocode 1)',NULL,NULL,NULL,NULL,NULL,NULL,1,0,0),
 ('MenuItem_0504','&VM-Katalog','&Fastener catalogue',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050401','Deutschland','Germany',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050402','Österreich','Austria',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050403','Schweiz','Switzerland',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050404','Italien','Italy',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0505','&Schraubenparameter...','&Screw parameters...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0600','&Hilfe','&Help',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0601','Nach &Updates suchen...','Check for &updates...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_0700','&Grafik...','&Graphics...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020301','NA Deutschland','NA Germany',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020302','NA Frankreich','NA France',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020303','NA Großbritannien','NA United Kingdom',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020304','NA Österreich','NA Austria',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020305','NA Italien','NA Italy',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020306','NA Niederlande','NA Netherlands',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020307','NA Dänemark','NA Denmark',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_05020308','NA Schweden','NA Sweden',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_05020309','NA Norwegen','NA Norway',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_05020310','NA Finnland','NA Finland',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0),
 ('MenuItem_05020311','NA Tschechien','NA Czech Republic',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050304','NA Deutschland','NA Germany',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050305','NA Frankreich','NA France',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050306','NA Großbritannien','NA United Kingdom',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050307','NA Österreich','NA Austria',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050308','NA Italien','NA Italy',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050309','NA Niederlande','NA Netherlands',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050310','NA Dänemark','NA Denmark',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050311','NA Schweden','NA Sweden',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050312','NA Tschechien','NA Czech Republic',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('MenuItem_050405',NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,0,0,0),
 ('MenuItem_050313',NULL,NULL,NULL,NULL,NULL,NULL,NULL,NULL,0,0,0);
-- Context menu of the structure tree (MenuID Structure).
INSERT INTO Tab_ContextMenuLanguage VALUES
 ('Structure','MenuItem01','Neue Position...','New position...',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('Structure','MenuItem02','Position öffnen','Open position',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('Structure','MenuItem03','Position löschen','Delete position',NULL,NULL,NULL,NULL,NULL,NULL,1,1,0),
 ('Structure','MenuItem04','',' ',NULL,NULL,NULL,NULL,NULL,NULL,0,1,0);
-- Actions (DIN 1055-100 Tab. A.2 combination factors, DIN 1052:2008 Tab. 4 load-duration classes LED 1 permanent .. 5 very short);
-- EinwirkungID gives the context menu item MenuItem<ID:0000> of frm_MainMDI.
INSERT INTO Tab_Einwirkungen (EinwirkungID, TextID, LED, xi0, xi1, xi2) VALUES
 (201,'EW0201',1,1,1,1),
 (301,'EW0301',3,0.7,0.5,0.3),
 (302,'EW0302',3,0.7,0.5,0.3),
 (303,'EW0303',4,0.7,0.7,0.6),
 (304,'EW0304',4,0.7,0.7,0.6),
 (305,'EW0305',2,1,0.9,0.8),
 (306,'EW0306',3,0.7,0.7,0.6),
 (307,'EW0307',3,0.7,0.5,0.3),
 (308,'EW0308',4,0,0,0),
 (401,'EW0401',4,0.5,0.2,0),
 (501,'EW0501',4,0.6,0.5,0),
 (601,'EW0601',5,1,1,1);
INSERT INTO Tab_Language (TextIndex, D, GB, I, F, NL, DK, E, R) VALUES
 ('EW0201','Ständige Einwirkungen','Permanent actions','Permanent actions','Permanent actions','Permanent actions','Permanent actions','Permanent actions','Permanent actions'),
 ('EW0301','Nutzlast Kat. A: Wohnräume','Imposed load cat. A: domestic','Imposed load cat. A: domestic','Imposed load cat. A: domestic','Imposed load cat. A: domestic','Imposed load cat. A: domestic','Imposed load cat. A: domestic','Imposed load cat. A: domestic'),
 ('EW0302','Nutzlast Kat. B: Büros','Imposed load cat. B: offices','Imposed load cat. B: offices','Imposed load cat. B: offices','Imposed load cat. B: offices','Imposed load cat. B: offices','Imposed load cat. B: offices','Imposed load cat. B: offices'),
 ('EW0303','Nutzlast Kat. C: Versammlungsräume','Imposed load cat. C: congregation','Imposed load cat. C: congregation','Imposed load cat. C: congregation','Imposed load cat. C: congregation','Imposed load cat. C: congregation','Imposed load cat. C: congregation','Imposed load cat. C: congregation'),
 ('EW0304','Nutzlast Kat. D: Verkaufsräume','Imposed load cat. D: shopping','Imposed load cat. D: shopping','Imposed load cat. D: shopping','Imposed load cat. D: shopping','Imposed load cat. D: shopping','Imposed load cat. D: shopping','Imposed load cat. D: shopping'),
 ('EW0305','Nutzlast Kat. E: Lagerräume','Imposed load cat. E: storage','Imposed load cat. E: storage','Imposed load cat. E: storage','Imposed load cat. E: storage','Imposed load cat. E: storage','Imposed load cat. E: storage','Imposed load cat. E: storage'),
 ('EW0306','Verkehrslast Kat. F: Fahrzeuge ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN','Traffic cat. F: vehicles ≤ 30 kN'),
 ('EW0307','Verkehrslast Kat. G: Fahrzeuge ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN','Traffic cat. G: vehicles ≤ 160 kN'),
 ('EW0308','Nutzlast Kat. H: Dächer','Imposed load cat. H: roofs','Imposed load cat. H: roofs','Imposed load cat. H: roofs','Imposed load cat. H: roofs','Imposed load cat. H: roofs','Imposed load cat. H: roofs','Imposed load cat. H: roofs'),
 ('EW0401','Schneelast (Orte bis NN + 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)','Snow load (sites up to 1000 m)'),
 ('EW0501','Windlast','Wind load','Wind load','Wind load','Wind load','Wind load','Wind load','Wind load'),
 ('EW0601','Außergewöhnliche Einwirkungen','Accidental actions','Accidental actions','Accidental actions','Accidental actions','Accidental actions','Accidental actions','Accidental actions'),
 ('optLED1','ständig','permanent','permanent','permanent','permanent','permanent','permanent','permanent'),
 ('optLED2','lang','long-term','long-term','long-term','long-term','long-term','long-term','long-term'),
 ('optLED3','mittel','medium-term','medium-term','medium-term','medium-term','medium-term','medium-term','medium-term'),
 ('optLED4','kurz','short-term','short-term','short-term','short-term','short-term','short-term','short-term'),
 ('optLED5','sehr kurz','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous'),
 ('000KLED1','ständig','permanent','permanent','permanent','permanent','permanent','permanent','permanent'),
 ('000KLED2','lang','long-term','long-term','long-term','long-term','long-term','long-term','long-term'),
 ('000KLED3','mittel','medium-term','medium-term','medium-term','medium-term','medium-term','medium-term','medium-term'),
 ('000KLED4','kurz','short-term','short-term','short-term','short-term','short-term','short-term','short-term'),
 ('000KLED5','sehr kurz','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous','instantaneous');


-- Input parts: module errors 4-6 of MyControls.ErrorTypes and the texts of the load table
-- (049 LoadConfigControl).
INSERT OR IGNORE INTO Tab_ErrProvider (TextIndex, D, GB) VALUES
 (4,'V_d und N_d dürfen nicht beide 0 sein!','V_d and N_d must not both be 0!'),
 (5,'Für dieses Material ist t1 höchstens 1!','For this material t1 is at most 1!'),
 (6,'Für dieses Material ist t1 mindestens 0.8!','For this material t1 is at least 0.8!');
INSERT OR IGNORE INTO Tab_Language (TextIndex, D, GB) VALUES
 ('LCC_lab101a','Nr','No'),('LCC_lab102a','Lastbeschreibung','Load description'),('LCC_lab103a','KLED','LDC'),
 ('LCC_lab104a','Gruppe','Group'),('LCC_lab105a','Belastung je Stab','Load per member'),('LCC_lab106a','Fak-tor','Fac-tor'),
 ('LCC_lab111a','1','1'),('LCC_lab112a','2','2'),('LCC_lab113a','3','3'),('LCC_lab114a','4','4'),('LCC_lab115a','5','5'),('LCC_lab116a','6','6'),
 ('LCC_lab105b','Lastangaben','Load data'),('LCC_lab111b','a [m]','a [m]'),('LCC_lab112b','q links','q left'),
 ('LCC_lab113b','q rechts','q right'),('LCC_lab114b','b [m]','b [m]'),('LCC_lab115b','e [m]','e [m]'),('LCC_lab112c','F','F'),
 ('LoadConfig01','Quelle wählen','Select source'),('LoadConfig02','Zeile nach oben','Move row up'),
 ('LoadConfig03','Zeile davor einfügen','Insert row before'),('LoadConfig04','Zeile danach einfügen','Insert row after'),
 ('LoadConfig05','Zeile löschen','Delete row'),('LoadConfig06','Tabelle leeren','Clear table'),('LoadConfig07','Zeile nach unten','Move row down');
-- 015 VersionsKonverter: the columns of an older project file (old layout "V-MELLENIA-30-07-2007") and their
-- names in the current template (file_temp TemplateVersion 14-09-2011).
ALTER TABLE Tab_KonvertPosData ADD COLUMN "V-MELLENIA-14-09-2011" TEXT;
ALTER TABLE Tab_KonvertPosData ADD COLUMN "V-MELLENIA-30-07-2007" TEXT;
INSERT INTO Tab_KonvertPosData (Tabelle, "V-MELLENIA-14-09-2011", "V-MELLENIA-30-07-2007") VALUES
 ('Tab_ProjektVerwaltung','PositionName','PositionName'),('Tab_ProjektVerwaltung','ModulIndex','ModulIndex'),
 ('Tab_ProjektVerwaltung','PosBeschreibung','PosBeschreibung'),('Tab_ProjektVerwaltung','StatusBerechnung','StatusBerechnung'),
 ('Tab_ProjektVerwaltung','StatusNachweis','StatusNachweis'),('Tab_ProjektVerwaltung','ErgebnisText','ErgebnisText'),
 ('Tab_PosDaten','PositionName','PositionName');
WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i+1 FROM n WHERE i<50), c(Spalte) AS (SELECT printf('T10-%02d', i) FROM n
 UNION ALL SELECT printf('T50-%02d', i) FROM n WHERE i <= 25 UNION ALL SELECT printf('MEM-%02d', i) FROM n WHERE i <= 4)
INSERT INTO Tab_KonvertPosData (Tabelle, "V-MELLENIA-14-09-2011", "V-MELLENIA-30-07-2007") SELECT 'Tab_PosDaten', Spalte, Spalte FROM c;

-- Print preview (003 frm_DruckVorschauMitTXTextControl): captions of its designer file.
INSERT OR IGNORE INTO Tab_Language (TextIndex, D, GB) VALUES
 ('PrevHeader','Druck-Vorschau','Print preview'),('PrevBtn001','Export...','Export...'),
 ('PrevBtn007','Drucken','Print'),('PrevLab001','Zoomfaktor','Zoom factor');
-- Modul06 output: names of the two members, read by StatikM06_Ausgabe (HT_Text, NT_Text).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES ('06lab11i', 'Hauptträger', 'Main beam'), ('06lab13i', 'Nebenträger', 'Secondary beam');
-- Origin of each action, the load origin of Lastenmanagement.DefineStandardLoadFactors
-- (1 self-weight, 2 wind, 3 snow, 6.. imposed loads 1..); read by Statik_EC5_Abs2 (Modul0601) and
-- ListOfStandardLoadEffects, which fail on a NULL.
UPDATE Tab_Einwirkungen SET OriginID = CASE EinwirkungID WHEN 201 THEN 1 WHEN 401 THEN 3 WHEN 501 THEN 2 WHEN 601 THEN 0
  ELSE EinwirkungID - 295 END WHERE OriginID IS NULL;
-- Modul13: the word before the screw spacing in the tree's tooltip.
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES ('M13-D-0010', 'Schraubenabstand', 'Screw spacing');
-- Module 01: arrangement prefixes of the screw tooltips and the failure causes of StatikM01_Berechnung.
INSERT OR IGNORE INTO Tab_Language (TextIndex, D, GB) VALUES
 ('01glob0001','Anordnung 1: ','Arrangement 1: '),
 ('01glob0002','Anordnung 2: ','Arrangement 2: '),
 ('01URSACHE1','Dämmstoffdicke','Insulation thickness'),
 ('01URSACHE2','Dämmstoffpressung','Insulation compression'),
 ('01URSACHE3','Konterlatte','Counter batten'),
 ('01URSACHE4','Schraube','Screw'),
 ('01URSACHE5','Schraubengeometrie','Screw geometry');
-- Captions of the position panel (PosVer01) and the dialogs Dialog02 (new project), Dialog03/05
-- (new position, position save as) and Dialog06 (clerk): label tables of their module rows.
CREATE TABLE IF NOT EXISTS Tab_PosVer01_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_Dialog02_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_Dialog03_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_Dialog06_Labels (ControlName TEXT, TextIndex TEXT, TextIndexToolTip TEXT, Visible BOOLEAN, Enable BOOLEAN, Font TEXT, Size DOUBLE, Bold BOOLEAN, Italic BOOLEAN);
UPDATE MELLENIA_Tab_Module SET TabLabels='Tab_PosVer01_Labels' WHERE ModulIndex='PosVer01';
UPDATE MELLENIA_Tab_Module SET TabLabels='Tab_Dialog02_Labels' WHERE ModulIndex IN ('Dialog02','Dialog04');
UPDATE MELLENIA_Tab_Module SET TabLabels='Tab_Dialog03_Labels' WHERE ModulIndex IN ('Dialog03','Dialog05');
UPDATE MELLENIA_Tab_Module SET TabLabels='Tab_Dialog06_Labels' WHERE ModulIndex='Dialog06';
INSERT INTO Tab_PosVer01_Labels VALUES
 ('grp_PositionProperties','PV-Position','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_CurPosName','PV-Name','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_CurPosBeschreibung','PV-Beschreibung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_CurPosStatusBerechnung','PV-StatusBerechnung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_CurPosStatusNachweise','PV-StatusNachweise','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_CurPosErgebnisse','PV-Ergebnisse','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Dialog02_Labels VALUES
 ('lab_ProjektBezeichnung','D02-Bezeichnung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_ProjektBeschreibung','D02-Beschreibung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_Directory','D02-Verzeichnis','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_OK','DLG-OK','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_Cancel','DLG-Abbrechen','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Dialog03_Labels VALUES
 ('lab_PositionBezeichnung','D03-Bezeichnung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_PositionBeschreibung','D03-Beschreibung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_ModulName','D03-Modul','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_OK','DLG-OK','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_Cancel','DLG-Abbrechen','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Dialog06_Labels VALUES
 ('lab_t11head','D06-Name','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','D06-Telefon','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13head','D06-Fax','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_OK','DLG-OK','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_Cancel','DLG-Abbrechen','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('TT-Keiner',NULL,NULL),
 ('PV-Position','Position','Position'),
 ('PV-Name','Positionsname','Position name'),
 ('PV-Beschreibung','Beschreibung','Description'),
 ('PV-StatusBerechnung','Status Berechnung','Calculation status'),
 ('PV-StatusNachweise','Status Nachweise','Verification status'),
 ('PV-Ergebnisse','Ergebnisse','Results'),
 ('D02-Bezeichnung','Projektbezeichnung:','Project name:'),
 ('D02-Beschreibung','Projektbeschreibung:','Project description:'),
 ('D02-Verzeichnis','Verzeichnis:','Directory:'),
 ('D03-Bezeichnung','Positionsbezeichnung:','Position name:'),
 ('D03-Beschreibung','Positionsbeschreibung:','Position description:'),
 ('D03-Modul','Modul:','Module:'),
 ('D06-Name','Name','Name'),
 ('D06-Telefon','Telefon','Phone'),
 ('D06-Fax','Fax','Fax'),
 ('DLG-OK','OK','OK'),
 ('DLG-Abbrechen','Abbrechen','Cancel');
-- Report templates of the MELLENIA modules (frm_ModulNN.ShowSolutions): title, main inputs and
-- results; [VAR] names are those StatikMxx_Ausgabe.set_OutputVariablesMxx sets. The EC keys hold
-- the same text. The print path reads the same content from <PrintKey>.xml.
INSERT INTO Tab_TextCodeForOutput (TextKey, TextCode) VALUES
('M01-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul01[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Dachneigung|[VAR]DN[/VAR] °[/LINE]
[LINE]Sparrenabstand|[VAR]eSp[/VAR] cm[/LINE]
[LINE]Dämmung|[VAR]NameDae[/VAR], d = [VAR]dDae[/VAR] mm[/LINE]
[LINE]Eindeckung|[VAR]g[/VAR] N/m²[/LINE]
[LINE]Konterlatte|[VAR]GL_Text[/VAR] mm[/LINE]
[LINE]Verbindungsmittel|[VAR]Schraube60[/VAR][/LINE]
[LINE]Einschraubwinkel|[VAR]SrWinkel[/VAR] °[/LINE]
[LINE]Schraubenabstand|[VAR]eSr[/VAR] cm[/LINE]
[LINE]Anzahl Schrauben|[VAR]nSr[/VAR][/LINE]
[LINE]Konterlatten gesamt|[VAR]lfdmGL[/VAR] m[/LINE]
[/PARA]'),
('M03-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul03[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Bauteil 1|[VAR]FKL1[/VAR], t = [VAR]t1[/VAR] cm[/LINE]
[LINE]Bauteil 2|[VAR]FKL2[/VAR], t = [VAR]t2[/VAR] cm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Querkraft (Bemessungswert)|[VAR]V_d[/VAR] kN[/LINE]
[LINE]Verbindungsmittel|[VAR]Schraube[/VAR][/LINE]
[LINE]Tragfähigkeit|[VAR]R_d[/VAR] kN[/LINE]
[LINE]Ausnutzungsgrad|[VAR]Flad_ZU_Rlad[/VAR][/LINE]
[/PARA]'),
('M06-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul06[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Hauptträger|[VAR]FKL_HT[/VAR], b/h = [VAR]b_HT[/VAR]/[VAR]h_HT[/VAR] cm[/LINE]
[LINE]Nebenträger|[VAR]FKL_NT[/VAR], b/h = [VAR]b_NT[/VAR]/[VAR]h_NT[/VAR] cm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Querkraft (Bemessungswert)|[VAR]V_d[/VAR] kN[/LINE]
[LINE]Verbindungsmittel|[VAR]Schraube[/VAR][/LINE]
[LINE]Einschraubwinkel HT/NT|[VAR]SrWinkel[/VAR] °[/LINE]
[LINE]Anzahl Schrauben|[VAR]n_Sr[/VAR][/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_axd[/VAR] kN[/LINE]
[/PARA]'),
('M07-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul07[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Holz|[VAR]FKL_1[/VAR], t = [VAR]t_1[/VAR] mm[/LINE]
[LINE]Stahlblech|[VAR]Stahl[/VAR], t = [VAR]t_S[/VAR] mm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Normalkraft (Bemessungswert)|[VAR]N_d[/VAR] kN[/LINE]
[LINE]Verbindungsmittel|[VAR]Schraube[/VAR][/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_axd[/VAR] kN[/LINE]
[LINE]Tragfähigkeit des Anschlusses|[VAR]R_d[/VAR] kN[/LINE]
[LINE]Ausnutzungsgrad|[VAR]Eta[/VAR][/LINE]
[LINE]Ergebnis|[IF]NachweisOK[IS]True[THEN]Nachweis erfüllt[ELSE]Nachweis nicht erfüllt[/IF][/LINE]
[/PARA]'),
('M08-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul08[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Träger|[VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE]Ausklinkung|h_e = [VAR]h_e[/VAR] cm, c = [VAR]c[/VAR] cm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Querkraft (Bemessungswert)|[VAR]V_d[/VAR] kN[/LINE]
[LINE]Tragfähigkeit ohne Verstärkung|[VAR]R_d[/VAR] kN[/LINE]
[LINE]Querzugkraft|[VAR]F_t90d[/VAR] kN[/LINE]
[LINE]Verstärkung|[VAR]Schraube[/VAR][/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_axd[/VAR] kN[/LINE]
[/PARA]'),
('M10-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul10[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Träger|[VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE]Anschluss|[VAR]Anschluss[/VAR][/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Anschlusskraft rechtwinklig zur Faser|[VAR]F_90d[/VAR] kN[/LINE]
[LINE]Querzugkraft|[VAR]F_t90d[/VAR] kN[/LINE]
[LINE]Querzugtragfähigkeit|[VAR]R_90d[/VAR] kN[/LINE]
[LINE]Ausnutzungsgrad Querzug|[VAR]Eta_90[/VAR][/LINE]
[LINE]Verstärkung|[VAR]Schraube[/VAR][/LINE]
[LINE]Anzahl Schrauben|[VAR]n_Sr[/VAR][/LINE]
[LINE]Ausnutzungsgrad Schrauben|[VAR]Eta_Sr[/VAR][/LINE]
[/PARA]'),
('M12-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul12[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Träger|[VAR]FKL[/VAR], b/h = [VAR]b_T[/VAR]/[VAR]h_T[/VAR] cm[/LINE]
[LINE]Auflager|[VAR]L_Typ[/VAR], b/l = [VAR]b_L[/VAR]/[VAR]L_L[/VAR] cm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Auflagerkraft (Bemessungswert)|[VAR]V_d[/VAR] kN[/LINE]
[LINE]Verstärkung|[VAR]Schraube[/VAR][/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_axd[/VAR] kN[/LINE]
[LINE]Querdrucktragfähigkeit|[VAR]R_90d[/VAR] kN[/LINE]
[/PARA]'),
('M13-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul13[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Bauteil 1|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[/LINE]
[LINE]Bauteil 2|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE]Stützweite|[VAR]LSys[/VAR] m[/LINE]
[LINE]Lasten|g = [VAR]gLast[/VAR] kN/m, p = [VAR]p1Last[/VAR] kN/m[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[LINE]Verbindungsmittel|[VAR]Schrauben[/VAR][/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_hord1_t0[/VAR] kN[/LINE]
[LINE]Ausnutzungsgrad Biegung|[VAR]mue_M1_t0[/VAR] / [VAR]mue_M2_t0[/VAR][/LINE]
[LINE]Durchbiegung|[VAR]w_Qinst_1[/VAR] cm (zulässig [VAR]zul_w1[/VAR] cm)[/LINE]
[/PARA]'),
('M14-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul14[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Träger|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE]Verstärkung|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[/LINE]
[LINE]Stützweite|[VAR]LSys[/VAR] cm[/LINE]
[LINE]Verbindungsmittel|[VAR]Schraube[/VAR][/LINE]
[LINE]Schraubenabstand|[VAR]eVM[/VAR] cm[/LINE]
[LINE]Kraft je Schraube|[VAR]F_90d[/VAR] kN[/LINE]
[LINE]Tragfähigkeit je Schraube|[VAR]R_90d[/VAR] kN[/LINE]
[LINE]Ausnutzungsgrad Biegung / Schub|[VAR]Eta_M1[/VAR] / [VAR]Eta_V1[/VAR][/LINE]
[/PARA]');
INSERT INTO Tab_TextCodeForOutput (TextKey, TextCode) SELECT replace(TextKey, '-DIN1052-08', '-EC'), TextCode
 FROM Tab_TextCodeForOutput WHERE TextKey IN ('M03-D-DIN1052-08', 'M06-D-DIN1052-08', 'M07-D-DIN1052-08', 'M08-D-DIN1052-08', 'M10-D-DIN1052-08', 'M12-D-DIN1052-08', 'M13-D-DIN1052-08', 'M14-D-DIN1052-08');
-- Materials offered per module input (ModulIndex = key the form passes, Nr = order; DIN = offered under
-- KennungNAD DIN); MaterialNr is IndexMatGrp of MaterialKlassenDIN. All timbers for the MELLENIA modules.
CREATE TABLE IF NOT EXISTS Tab_ModulMatKombiDIN (ModulIndex TEXT, Nr INT, MaterialNr INT, DIN BOOLEAN);
INSERT INTO Tab_ModulMatKombiDIN SELECT k.column1, m.column1, m.column2, 1 FROM
 (VALUES ('Modul03-1'),('Modul03-2'),('Modul07-1'),('Modul07-2'),('Modul08'),('Modul10'),('Modul12-1'),('Modul13-1'),('Modul13-2'),('Modul14-1'),('Modul14-2'),('Modul0601-1'),('Modul0601-2')) AS k,
 (VALUES (1,0),(2,1),(3,12),(4,3),(5,4),(6,15)) AS m;
-- Modul01: sites per wind zone (DIN 1055-4 Tab. B.3), "item|item|" lists, the form appends the index.
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('01cbox-0','Binnenland|','Inland|'),
 ('01cbox-1','Binnenland|Küste und Inseln der Ostsee|','Inland|Coast and Baltic Sea islands|'),
 ('01cbox-2','Binnenland|Küste und Inseln der Ostsee|','Inland|Coast and Baltic Sea islands|'),
 ('01cbox-3','Binnenland|Küste der Nord- und Ostsee|Inseln der Nordsee|','Inland|North and Baltic Sea coast|North Sea islands|');
-- Text boxes of the position panel (PosVer01) and the dialogs Dialog02/04 (new project) and Dialog03/05
-- (new position, position save as): control tables of their module rows (InputTyp 1 = text;
-- MustInput: an empty name is reported and keeps OK disabled).
CREATE TABLE IF NOT EXISTS Tab_PosVer01_Controls (ControlName TEXT, Linked TEXT, InputTyp INT, MustInput BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_Dialog02_Controls (ControlName TEXT, Linked TEXT, InputTyp INT, MustInput BOOLEAN);
CREATE TABLE IF NOT EXISTS Tab_Dialog03_Controls (ControlName TEXT, Linked TEXT, InputTyp INT, MustInput BOOLEAN);
UPDATE MELLENIA_Tab_Module SET TabControls='Tab_PosVer01_Controls' WHERE ModulIndex='PosVer01';
UPDATE MELLENIA_Tab_Module SET TabControls='Tab_Dialog02_Controls' WHERE ModulIndex IN ('Dialog02','Dialog04');
UPDATE MELLENIA_Tab_Module SET TabControls='Tab_Dialog03_Controls' WHERE ModulIndex IN ('Dialog03','Dialog05');
INSERT INTO Tab_PosVer01_Controls VALUES
 ('txt_CurPosName',NULL,1,1),('txt_CurPosBeschreibung',NULL,1,0),('txt_CurPosStatusBerechnung',NULL,1,0),
 ('txt_CurPosStatusNachweise',NULL,1,0),('txt_CurPosErgebnisse',NULL,1,0);
INSERT INTO Tab_Dialog02_Controls VALUES
 ('txt_ProjektBezeichnung',NULL,1,1),('txt_ProjektBeschreibung',NULL,1,0),('txt_SelectedDirectory',NULL,1,1);
INSERT INTO Tab_Dialog03_Controls VALUES ('txt_PositionBezeichnung',NULL,1,1),('txt_PositionBeschreibung',NULL,1,0);
-- Modul06 and Modul0303 (frm_Modul06, frm_Modul0303 pass these keys): the same timbers as the modules above.
INSERT INTO Tab_ModulMatKombiDIN SELECT k.column1, m.column1, m.column2, 1 FROM
 (VALUES ('Modul06-1'),('Modul06-2'),('Modul0303-1'),('Modul0303-2')) AS k,
 (VALUES (1,0),(2,1),(3,12),(4,3),(5,4),(6,15)) AS m;
-- Input defaults of the MELLENIA module forms: set_MyTextBoxeOnDefault puts DefaultValue into each box with
-- a Linked name (info boxes of the screw empty, option boxes = the first option, sizes in cm, loads in kN, kN/m, m).
ALTER TABLE Tab_M03_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M03_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_N_d','txt_N_d','0'),
 ('txt_ALFA_XY','txt_ALFA_XY','0'),
 ('txt_V_d','txt_V_d','2'),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_ALFA1','txt_ALFA1','0'),
 ('txt_tSt','txt_tSt',''),
 ('txt_Stahlguete','txt_Stahlguete','opt21'),
 ('txt_t2','txt_t2','12'),
 ('txt_FKLBauteil2','txt_FKLBauteil2','0'),
 ('txt_MatBauteil2','txt_MatBauteil2','0'),
 ('txt_t1','txt_t1','6'),
 ('txt_FKLBauteil1','txt_FKLBauteil1','0'),
 ('txt_MatBauteil1','txt_MatBauteil1','0'),
 ('txt_Scherfugen','txt_Scherfugen','opt12A'),
 ('txt_BetaSr','txt_BetaSr','90'),
 ('txt_sVM','txt_sVM','0'),
 ('txt_Vorgebohrt','txt_Vorgebohrt','opt16A'),
 ('txt_Schichtfolge','txt_Schichtfolge','opt13'),
 ('txt_Schnittigkeit','txt_Schnittigkeit','opt11A');
ALTER TABLE Tab_M07_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M07_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_N_d','txt_N_d','5'),
 ('txt_ALFA_XY','txt_ALFA_XY','0'),
 ('txt_V_d','txt_V_d','0'),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_BetaSr','txt_BetaSr','45'),
 ('txt_sVM','txt_sVM','0.0'),
 ('txt_SrVar','txt_SrVar','opt31A'),
 ('txt_ALFA1','txt_ALFA1','0'),
 ('txt_tSt','txt_tSt',''),
 ('txt_Stahlguete','txt_Stahlguete','opt21'),
 ('txt_t2','txt_t2','16'),
 ('txt_FKLBauteil2','txt_FKLBauteil2','0'),
 ('txt_MatBauteil2','txt_MatBauteil2','0'),
 ('txt_t1','txt_t1','8'),
 ('txt_FKLBauteil1','txt_FKLBauteil1','0'),
 ('txt_MatBauteil1','txt_MatBauteil1','0'),
 ('txt_Scherfugen','txt_Scherfugen','opt12A'),
 ('txt_Schichtfolge','txt_Schichtfolge','opt13'),
 ('txt_Schnittigkeit','txt_Schnittigkeit','opt11A');
ALTER TABLE Tab_M08_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M08_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_V_d','txt_V_d','20'),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_eps','txt_eps','90'),
 ('txt_l_eps','txt_l_eps','0.0'),
 ('txt_c','txt_c','5'),
 ('txt_h_e','txt_h_e','18'),
 ('txt_FKL','txt_FKL','0'),
 ('txt_Mat','txt_Mat','0'),
 ('txt_h','txt_h','24'),
 ('txt_b','txt_b','12');
ALTER TABLE Tab_M12_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M12_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_V_d','txt_V_d','30'),
 ('txt_l1','txt_l1','10'),
 ('txt_dl_Lager','txt_dl_Lager','0'),
 ('txt_LagerTyp','txt_LagerTyp','opt21A'),
 ('txt_lLager','txt_lLager','10'),
 ('txt_bLager','txt_bLager','12'),
 ('txt_hT','txt_hT','40'),
 ('txt_bT','txt_bT','12'),
 ('txt_FKLBauteil1','txt_FKLBauteil1','0'),
 ('txt_MatBauteil1','txt_MatBauteil1','0');
ALTER TABLE Tab_M10_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M10_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_V_d','txt_V_d','20'),
 ('txt_VMGrp','txt_VMGrp','10'),
 ('txt_tVM','txt_tVM','12'),
 ('txt_dVM','txt_dVM','12'),
 ('txt_AnschlussTyp','txt_AnschlussTyp','0'),
 ('txt_AnzahlBauteil','txt_AnzahlBauteil','opt_1s'),
 ('txt_a1','txt_a1','10'),
 ('txt_ar','txt_ar','0'),
 ('txt_h1','txt_h1','15'),
 ('txt_n','txt_n','2'),
 ('txt_FKL','txt_FKL','0'),
 ('txt_Mat','txt_Mat','0'),
 ('txt_h','txt_h','30'),
 ('txt_b','txt_b','12');
ALTER TABLE Tab_M13_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M13_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_BemVar','txt_BemVar','opt31A'),
 ('txt_gRest','txt_gRest','0'),
 ('txt_LSys','txt_LSys','4'),
 ('txt_q','txt_q','2'),
 ('txt_g','txt_g','1'),
 ('txt_L_ef','txt_L_ef','4'),
 ('txt_nd','txt_nd','0'),
 ('txt_Md','txt_Md','0'),
 ('txt_Vd','txt_Vd','0'),
 ('txt_oprSrRichtung','txt_oprSrRichtung','opt24A'),
 ('txt_eSr','txt_eSr','20'),
 ('txt_eSrVar','txt_eSrVar','opt23A'),
 ('txt_AlfaSr','txt_AlfaSr','90'),
 ('txt_AlfaSrVar','txt_AlfaSrVar','opt22A'),
 ('txt_sSrVar','txt_sSrVar','opt21A'),
 ('txt_sSr','txt_sSr','0'),
 ('txt_tSchalung','txt_tSchalung','0'),
 ('txt_hT2','txt_hT2','24'),
 ('txt_bT2','txt_bT2','12'),
 ('txt_FKLBauteil2','txt_FKLBauteil2','0'),
 ('txt_MatBauteil2','txt_MatBauteil2','0'),
 ('txt_hT1','txt_hT1','12'),
 ('txt_bT1','txt_bT1','12'),
 ('txt_FKLBauteil1','txt_FKLBauteil1','0'),
 ('txt_MatBauteil1','txt_MatBauteil1','0');
ALTER TABLE Tab_M14_Controls ADD COLUMN DefaultValue TEXT;
INSERT INTO Tab_M14_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_LED','txt_LED','opt_LED1'),
 ('txt_NKL','txt_NKL','opt_NKL1'),
 ('txt_q','txt_q','3'),
 ('txt_gRest','txt_gRest','0'),
 ('txt_g','txt_g','2'),
 ('txt_sVM','txt_sVM','0.0'),
 ('txt_LSys','txt_LSys','5'),
 ('txt_b1','txt_b1','16'),
 ('txt_h1','txt_h1','24'),
 ('txt_b2','txt_b2','16'),
 ('txt_h2','txt_h2','24'),
 ('txt_FKLBauteil1','txt_FKLBauteil1','0'),
 ('txt_MatBauteil1','txt_MatBauteil1','0'),
 ('txt_FKLBauteil2','txt_FKLBauteil2','0'),
 ('txt_MatBauteil2','txt_MatBauteil2','0');
-- Modul10: fastener types of the connection (one-/two-member), "item|" lists, the form appends the index.
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('10cbox21-0','Nägel|Holzschrauben|Stabdübel, Passbolzen|Dübel besonderer Bauart|ohne Verbindungsmittel|','Nails|Screws|Dowels, fitted bolts|Connectors|No fasteners|'),
 ('10cbox21-1','Nägel|Holzschrauben|Stabdübel, Passbolzen|Dübel besonderer Bauart|Gewindestangen|','Nails|Screws|Dowels, fitted bolts|Connectors|Threaded rods|');
-- Position data of the MELLENIA module forms: Linked names the Tab_PosDaten column that keeps a
-- box's value (T10-nn by row, T50-nn for the screw's texts; PositionenVerwaltenClass reads the type and the
-- last two digits); InputTyp 2 = the box holds the name of the option button that set it, which a
-- reopened position checks again.
ALTER TABLE Tab_M03_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M03_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M07_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M07_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M08_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M08_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M10_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M10_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M12_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M12_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M13_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M13_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
ALTER TABLE Tab_M14_Controls ADD COLUMN InputTyp INT;
UPDATE Tab_M14_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
-- Materials offered per module input under the Eurocode 5 annexes (one column per KennungNAD): those of DIN.
CREATE VIEW IF NOT EXISTS Tab_ModulMatKombiEC5 AS SELECT ModulIndex, Nr, MaterialNr, DIN AS D, DIN AS F, DIN AS GB, DIN AS A, DIN AS I,
 DIN AS NL, DIN AS DK, DIN AS S, DIN AS N, DIN AS FIN, DIN AS CZ FROM Tab_ModulMatKombiDIN;
INSERT INTO Tab_Code_LOADS VALUES ('EC 1 NAD (S)','SWE','code_loads',0),('EC 1 NAD (CZ)','CZ','code_loads',0);
-- MELLENIA menu rows: 0302 (new licence, SOLLAVO only) hidden; the headings 050203/050303 (Tag XX, no code)
-- disabled; timber annexes S, N, FIN hidden: frm_MainMDI_Load pairs the timber annex with the loads item of the
-- same Tag, and the loads menu has none for them (Sweden is tagged SWE).
-- Header of the calculation status window (frm_StatusAnzeige, opened by the Modul01 screw search).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES ('state_header','Berechnung läuft ...','Calculating ...');
-- Modul08: panel group of each input box (continueCheck reads panel button GrpIndex - 1).
ALTER TABLE Tab_M08_Controls ADD COLUMN GrpIndex INTEGER;
UPDATE Tab_M08_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_b','txt_h','txt_Mat','txt_FKL') THEN 1
 WHEN ControlName IN ('txt_h_e','txt_c','txt_l_eps','txt_eps') THEN 2
 WHEN ControlName IN ('txt_V_d','txt_LED','txt_NKL') THEN 3 ELSE 4 END;
-- Modul01 input defaults (roof 30°, rafters 6 m at 80 cm, eaves 8 m, 300 m above sea level, ridge 10 m,
-- insulation 120 mm, boarding 24 mm, battens 60/40 mm, first arrangement); the load and option boxes follow
-- the option buttons the form checks on load. Linked and InputTyp as for the other modules.
ALTER TABLE Tab_M01_Controls ADD COLUMN DefaultValue TEXT;
ALTER TABLE Tab_M01_Controls ADD COLUMN InputTyp INT;
INSERT INTO Tab_M01_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','txt_lSr',''),
 ('txt_dSr','txt_dSr',''),
 ('txt_Kopfform','txt_Kopfform',''),
 ('txt_SrTyp','txt_SrTyp',''),
 ('txt_HueNN','txt_HueNN','300'),
 ('txt_optHoehe','txt_optHoehe','10'),
 ('txt_DN','txt_DN','30'),
 ('txt_eSp','txt_eSp','80'),
 ('txt_lSp','txt_lSp','6'),
 ('txt_lTraufe','txt_lTraufe','8'),
 ('txt_d_Dae','txt_d_Dae','120'),
 ('txt_t1UK','txt_t1UK','24'),
 ('txt_hGL','txt_hGL','60'),
 ('txt_bGL','txt_bGL','40'),
 ('txt_opt51','txt_opt51','opt51A'),
 ('txt_Projekt','txt_Projekt',''),
 ('txt_Auftrag','txt_Auftrag',''),
 ('txt_Strasse','txt_Strasse',''),
 ('txt_Ort','txt_Ort',''),
 ('txt_Tel','txt_Tel',''),
 ('txt_Fax','txt_Fax',''),
 ('txt_Mail','txt_Mail','');
UPDATE Tab_M01_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
-- Modul03: one shear plane (the form now checks opt12A on load) carries 1 kN by default.
UPDATE Tab_M03_Controls SET DefaultValue = '1' WHERE ControlName = 'txt_V_d';
-- Message 1006 (frm_PositionVerwaltung, renaming ends with changes): a Yes/No question, No reverts the edit.
UPDATE Tab_MessageBox SET Titel='MSG-T-Frage', IconNr=32, BtnNr=4 WHERE MsgIndex=1006;
UPDATE Tab_Language SET D='Sollen die Änderungen an der Position übernommen werden?', GB='Apply the changes to the position?' WHERE TextIndex='MSG1006';
-- Modul06 and Modul0601 inputs (T10-nn by row, T50-nn for texts; InputTyp 0 number, 1 text,
-- 2 option button name). Modul06: V_d 10 kN, main beam 12/24, secondary beam 10/20 cm, beams at 90°.
-- Modul0601: single span 5 m on 10 cm supports, C24 beam 12/24 cm at e = 62.5 cm, 2.5 cm C24 boarding, 10 cm
-- concrete, screws at 45° (opt22B); the load tables are memos (MEM-01..03: their rows outgrow 50 characters), the
-- uniform loads start with the floor's self-weight, 3 kN/m² permanent (action 201) on the span (field 7, span 2 of
-- system 010000); the screw boxes show the calculation's connector and are not kept (no Linked).
ALTER TABLE Tab_M06_Controls ADD COLUMN DefaultValue TEXT;
ALTER TABLE Tab_M06_Controls ADD COLUMN InputTyp INT;
INSERT INTO Tab_M06_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_lSr','',''),('txt_dSr','',''),('txt_Kopfform','',''),('txt_SrTyp','',''),('txt_V_d','','10'),
 ('txt_LED','','opt_LED1'),('txt_NKL','','opt_NKL1'),('txt_VarHT','','opt11A'),('txt_AlfaSr','','opt23A'),
 ('txt_SrBild','','opt21B'),('txt_HTLager','','opt22A'),('txt_AlfaH','','90'),('txt_AlfaV','','0'),
 ('txt_hHT','','24'),('txt_bHT','','12'),('txt_hNT','','20'),('txt_bNT','','10'),
 ('txt_FKLBauteil1','','0'),('txt_MatBauteil1','','0'),('txt_FKLBauteil2','','0'),('txt_MatBauteil2','','0');
ALTER TABLE Tab_M0601_Controls ADD COLUMN DefaultValue TEXT;
ALTER TABLE Tab_M0601_Controls ADD COLUMN InputTyp INT;
INSERT INTO Tab_M0601_Controls (ControlName, Linked, DefaultValue) VALUES
 ('TBox_L1','',''),('TBox_L2','','5'),('TBox_L3','',''),('TBox_L4','',''),('TBox_L5','',''),('TBox_L6','',''),
 ('TBox_LLager1','','10'),('TBox_LLager2','','10'),('TBox_LLager3','',''),('TBox_LLager4','',''),('TBox_LLager5','',''),
 ('TBox_eM','','0'),('TBox_e_cL','','0'),('TBox_e_cR','','0'),('txt_bT1','','12'),('txt_hT1','','24'),('txt_bT2','','62.5'),('txt_hT2','','2.5'),('txt_hBeton','','10'),
 ('txt_FKLBauteil1','','1'),('txt_MatBauteil1','','0'),('txt_FKLBauteil2','','1'),('txt_MatBauteil2','','0'),
 ('txt_LastTyp11','','11##0##201##1##1######3.00##########1.00'),('txt_LastTyp21','',''),('txt_LastTyp31','',''),('txt_VerbundSys','','opt22B'),('txt_Konstruktion','','opt21A'),
 ('txt_SrTyp','',''),('txt_Kopfform','',''),('txt_dSr','',''),('txt_lSr','','');
UPDATE Tab_M06_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
UPDATE Tab_M0601_Controls SET Linked = CASE WHEN ControlName LIKE 'txt_LastTyp%' THEN 'MEM-0' || substr(ControlName, 12, 1)
 WHEN ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN '' ELSE printf('T10-%02d', rowid) END,
 InputTyp = CASE WHEN ControlName LIKE 'txt_LastTyp%' OR ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN 1 WHEN DefaultValue LIKE 'opt%' OR ControlName GLOB 'txt_[MF]*Bauteil?' THEN 2 ELSE 0 END;
-- Modul01: the project address boxes keep text (T50); the screw's type and head form are text in every module.
UPDATE Tab_M01_Controls SET Linked = printf('T50-%02d', rowid) WHERE ControlName IN ('txt_Projekt','txt_Auftrag','txt_Strasse','txt_Ort','txt_Tel','txt_Fax','txt_Mail');
UPDATE Tab_M01_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M03_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M06_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M07_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M08_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M10_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M12_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M13_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M14_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
UPDATE Tab_M0601_Controls SET InputTyp = 1 WHERE Linked LIKE 'T50%';
-- Input ranges of the number boxes (TextBoxVerwaltung.Check_InputTextBox, error 2 outside): sizes in cm and
-- spacings 0..1000 (above 0 where the box has a size by default), screw d/l in mm 0..5000, angles in degrees
-- 0..90 (load direction ALFA_XY 0..360, beam angle AlfaH 0..180), forces and moments (kN, kNm) -1000..1000,
-- shear forces V_d 0..1000 kN, line and area loads 0..100 kN/m, spans in m 0..100, height above sea level
-- 0..3000 m, screw count n 1..100; list indexes (FKL, Mat) 0..1000.
ALTER TABLE Tab_M01_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M01_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M01_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M01_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M01_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M01_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M03_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M03_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M03_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M03_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M03_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M03_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M06_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M06_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M06_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M06_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M06_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M06_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M07_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M07_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M07_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M07_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M07_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M07_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M08_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M08_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M08_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M08_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M08_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M08_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M10_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M10_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M10_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M10_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M10_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M10_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M12_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M12_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M12_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M12_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M12_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M12_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M13_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M13_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M13_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M13_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M13_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M13_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M14_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M14_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M14_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M14_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M14_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M14_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
ALTER TABLE Tab_M0601_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M0601_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M0601_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M0601_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M0601_Controls SET MinDefInclude = 1, MaxDefInclude = 1, MinDef = CASE WHEN ControlName IN ('txt_N_d','txt_Md','txt_Vd','txt_nd','TBox_eM','TBox_e_cL','TBox_e_cR') THEN -1000 WHEN ControlName = 'txt_n' THEN 1 ELSE 0 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_ALFA_XY' THEN 360 WHEN ControlName = 'txt_AlfaH' THEN 180 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' OR ControlName IN ('txt_eps','txt_DN') THEN 90
 WHEN ControlName IN ('txt_lSr','txt_dSr') THEN 5000 WHEN ControlName IN ('txt_q','txt_g','txt_gRest') THEN 100 WHEN ControlName IN ('txt_LSys','txt_L_ef','txt_lSp','txt_lTraufe','txt_optHoehe') OR ControlName LIKE 'TBox_L_' THEN 100
 WHEN ControlName = 'txt_HueNN' THEN 3000 WHEN ControlName = 'txt_n' THEN 100 ELSE 1000 END;
UPDATE Tab_M0601_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*';
-- Modul0303 (frame corner; the form builds its boxes by reflection, without Tags, so no option boxes): girder 12/40
-- at 15° roof pitch and column 12/40 (axis angles in degrees, edges parallel to the axis), sizes in cm.
ALTER TABLE Tab_M0303_Controls ADD COLUMN DefaultValue TEXT;
ALTER TABLE Tab_M0303_Controls ADD COLUMN InputTyp INT;
INSERT INTO Tab_M0303_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_bBinder','','12'),('txt_hBinder','','40'),('txt_AlfaFaserBinder','','15'),('txt_AlfaAussenBinder','','0'),('txt_AlfaInnenBinder','','0'),
 ('txt_bStuetze','','12'),('txt_hStuetze','','40'),('txt_AlfaFaserStuetze','','0'),('txt_AlfaAussenStuetze','','0'),('txt_AlfaInnenStuetze','','0'),
 ('txt_FKLBauteil1','','0'),('txt_MatBauteil1','','0'),('txt_FKLBauteil2','','0'),('txt_MatBauteil2','','0');
ALTER TABLE Tab_M0303_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M0303_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M0303_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M0303_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M0303_Controls SET Linked = printf('T10-%02d', rowid), InputTyp = 0, MinDef = 0, MinDefInclude = CASE WHEN ControlName GLOB 'txt_[bh]*' THEN 0 ELSE 1 END,
 MaxDef = CASE WHEN ControlName LIKE 'txt_Alfa%' THEN 90 ELSE 1000 END, MaxDefInclude = 1;
-- Module defaults a catalogue screw passes with: Modul07 timber-timber at 45° needs t1 >= 12.5·d (VG 10) and
-- leaves 4.3 kN for permanent load; Modul12 end bearing needs the beam end 5 cm beyond the bearing for a1c = 10·d.
UPDATE Tab_M07_Controls SET DefaultValue = '13' WHERE ControlName = 'txt_t1';
UPDATE Tab_M07_Controls SET DefaultValue = '4' WHERE ControlName = 'txt_N_d';
UPDATE Tab_M12_Controls SET DefaultValue = '5' WHERE ControlName = 'txt_dl_Lager';

-- Main window: position panel and dialogs.

-- Modul01 form: captions, panel checks, position data.

-- Modul03 form: captions, panel checks.

-- Modul07 form: captions, panel checks.

-- Modul06 form: captions, panel checks.

-- Modul08 form: captions, panel checks.

-- Modul10 form: captions, panel checks.

-- Modul12 form: captions, panel checks.

-- Modul13 form: captions, panel checks.

-- Modul14 form: captions, panel checks.

-- Modul0303 form: captions, panel checks.

-- Modul0601 form: captions (labels, group boxes, option buttons, panel buttons, load tabs), the texts of its
-- results panel (ShowSolutions, M0601-D-*) and of its report (Modul0601.xml).
INSERT INTO Tab_M0601_Labels VALUES
 ('btn_P01','M0601-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M0601-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M0601-btn_P03','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M0601-btn_P04','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M0601-btn_P05','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','M0601-btn_P06','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp12','M0601-grp12','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_StSys','M0601-btn_StSys','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp11','M0601-grp11','TT-Keiner',1,0,'Microsoft Sans Serif',8.25,0,0),
 ('opt101a','M0601-opt101a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt101b','M0601-opt101b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Label5','M0601-Masse','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp13','M0601-grp13','TT-Keiner',1,0,'Microsoft Sans Serif',8.25,0,0),
 ('opt102a','M0601-opt102a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt102b','M0601-opt102b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp14','M0601-grp14','TT-Keiner',1,0,'Microsoft Sans Serif',8.25,0,0),
 ('opt103a','M0601-opt103a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt103b','M0601-opt103b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Label6','M0601-Masse','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M0601-grp21','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21A','M0601-opt21A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21B','M0601-opt21B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21C','M0601-opt21C','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21D','M0601-opt21D','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp22','M0601-grp22','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22A','M0601-opt22A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22B','M0601-opt22B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22C','M0601-opt22C','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22D','M0601-opt22D','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp23','M0601-grp23','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('CHECKBOX_Wand','M0601-CHECKBOX_Wand','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp31','M0601-grp31','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil1','M0601-Material','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil1','M0601-FKL','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('grp32','M0601-grp32','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil2','M0601-Material','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil2','M0601-FKL','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('grp33','M0601-grp33','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('CHECK_Stoss','M0601-CHECK_Stoss','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t31head','M0601-b','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M0601-Sym-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M0601-Sym-b','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M0601-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M0601-h','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t32symbol','M0601-Sym-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32index','M0601-Sym-h','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32unit','M0601-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33head','M0601-e','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t33symbol','M0601-Sym-e','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33index','M0601-Sym-e','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33unit','M0601-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34head','M0601-t','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t34symbol','M0601-Sym-t','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34index','M0601-Sym-t','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34unit','M0601-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35head','M0601-h_c','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t35symbol','M0601-Sym-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35index','M0601-Idx-c','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35unit','M0601-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('TabPage1','M0601-TabPage1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('TabPage2','M0601-TabPage2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('TabPage3','M0601-TabPage3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t51head','M0601-SrTyp','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t52head','M0601-Kopfform','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t53head','M0601-dSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t54head','M0601-lSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M0601-btn_P01','Statisches System','Structural system'),
 ('M0601-btn_P02','Konstruktion','Construction'),
 ('M0601-btn_P03','Querschnitte','Cross-sections'),
 ('M0601-btn_P04','Belastung','Loads'),
 ('M0601-btn_P05','Schrauben','Screws'),
 ('M0601-btn_P06','Ergebnisse','Results'),
 ('M0601-grp12','Stützweite [m] und Auflagerbreiten [cm]','Span [m] and support widths [cm]'),
 ('M0601-btn_StSys','Statisches System','Structural system'),
 ('M0601-grp11','Betonplatte am Auflager','Concrete slab at support'),
 ('M0601-opt101a','abgesetzt','set back'),
 ('M0601-opt101b','durchlaufend','continuous'),
 ('M0601-Masse','Maße [cm]','Size [cm]'),
 ('M0601-grp13','Lagerung','Bearing'),
 ('M0601-opt102a','direkt','direct'),
 ('M0601-opt102b','indirekt','indirect'),
 ('M0601-grp14','Aufgehende Wand','Wall above'),
 ('M0601-opt103a','mit Wand','with wall'),
 ('M0601-opt103b','ohne Wand','no wall'),
 ('M0601-grp21','Deckenkonstruktion','Floor construction'),
 ('M0601-opt21A','Balkendecke','Beam floor'),
 ('M0601-opt21B','Rechteckquerschnitt','Rectangular section'),
 ('M0601-opt21C','Halbrundholz','Half-round timber'),
 ('M0601-opt21D','Verbunddiele','Composite plank'),
 ('M0601-grp22','Verbindungsmittel','Shear connectors'),
 ('M0601-opt22A','Schrauben 90°','Screws at 90°'),
 ('M0601-opt22B','Schrauben 45°','Screws at 45°'),
 ('M0601-opt22C','HBV 30','HBV 30'),
 ('M0601-opt22D','HBV 30 FT','HBV 30 FT'),
 ('M0601-grp23','Wandauflager','Wall support'),
 ('M0601-CHECKBOX_Wand','Decke auf Wand aufgelagert','Floor supported on a wall'),
 ('M0601-grp31','Holzbalken','Timber beam'),
 ('M0601-grp32','Schalung','Boarding'),
 ('M0601-grp33','Betonplatte','Concrete slab'),
 ('M0601-CHECK_Stoss','Stoß in der Betonplatte','Joint in the concrete slab'),
 ('M0601-Material','Material','Material'),
 ('M0601-FKL','Festigkeitsklasse','Strength class'),
 ('M0601-b','Breite','Width'),
 ('M0601-h','Höhe','Depth'),
 ('M0601-e','Balkenabstand','Beam spacing'),
 ('M0601-t','Dicke','Thickness'),
 ('M0601-h_c','Dicke','Thickness'),
 ('M0601-Sym-b','b','b'),
 ('M0601-Sym-h','h','h'),
 ('M0601-Sym-e','e','e'),
 ('M0601-Sym-t','t','t'),
 ('M0601-Idx-c','c','c'),
 ('M0601-cm','cm','cm'),
 ('M0601-TabPage1','Gleichlasten [kN/m²]','Uniform loads [kN/m²]'),
 ('M0601-TabPage2','Trapezlasten','Trapezoidal loads'),
 ('M0601-TabPage3','Einzellasten','Point loads'),
 ('M0601-SrTyp','Schraubentyp','Screw type'),
 ('M0601-Kopfform','Kopfform','Head form'),
 ('M0601-dSr','Durchmesser d [mm]','Diameter d [mm]'),
 ('M0601-lSr','Länge l [mm]','Length l [mm]'),
 ('M0601-Norm','Nachweis nach','Design to'),
 ('M0601-L','Stützweite, Auflagerbreiten','Span, support widths'),
 ('M0601-Querschnitt','Schalung / Betonplatte','Boarding / concrete slab'),
 ('M0601-Lasten','Lasten je Balken','Loads per beam'),
 ('M0601-ALFA','Einschraubwinkel','Screw angle'),
 ('M0601-R_l_0','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M0601-n_Sr','Schrauben je Trägerhälfte','Screws per half beam'),
 ('M0601-Reihen','Schraubenreihen (links)','Screw rows (left)'),
 ('M0601-Nachweis','Nachweise Schrauben und Holz','Checks of screws and timber'),
 ('M0601-Erfuellt','erfüllt','fulfilled'),
 ('M0601-NichtErfuellt','nicht erfüllt','not fulfilled');
INSERT INTO Tab_TextCodeForOutput (TextKey, TextCode) VALUES
('M0601-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul0601[/TXTID][/LINE]
[TAB][COL]35/% L,65/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=9[/FONT][TXTID]M0601-Norm[/TXTID]|[VAR]CodeTimber[/VAR][/LINE]
[LINE][TXTID]M0601-L[/TXTID]|[VAR]L[/VAR] m, [VAR]l_A1[/VAR] / [VAR]l_A2[/VAR] cm[/LINE]
[LINE][TXTID]M0601-grp31[/TXTID]|[VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm, e = [VAR]e[/VAR] cm[/LINE]
[LINE][TXTID]M0601-Querschnitt[/TXTID]|[VAR]FKLDiele[/VAR], t = [VAR]t_Diele[/VAR] cm / h = [VAR]h_c[/VAR] cm, b = [VAR]b_c[/VAR] cm[/LINE]
[LINE][TXTID]M0601-Lasten[/TXTID]|[VAR]Lasten[/VAR][/LINE]
[LINE][TXTID]M0601-grp22[/TXTID]|[VAR]Schraube[/VAR], [VAR]ALFA_Sr[/VAR]°[/LINE]
[LINE][TXTID]M0601-R_l_0[/TXTID]|[VAR]R_l_0[/VAR] kN[/LINE]
[LINE][TXTID]M0601-n_Sr[/TXTID]|[VAR]n_Sr[/VAR] ([VAR]Reihen[/VAR])[/LINE]
[LINE][TXTID]M0601-Nachweis[/TXTID]|[VAR]Nachweis[/VAR][/LINE]
[/PARA]'),
('M0601-D-EC','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul0601[/TXTID][/LINE]
[TAB][COL]35/% L,65/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=9[/FONT][TXTID]M0601-Norm[/TXTID]|[VAR]CodeTimber[/VAR][/LINE]
[LINE][TXTID]M0601-L[/TXTID]|[VAR]L[/VAR] m, [VAR]l_A1[/VAR] / [VAR]l_A2[/VAR] cm[/LINE]
[LINE][TXTID]M0601-grp31[/TXTID]|[VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm, e = [VAR]e[/VAR] cm[/LINE]
[LINE][TXTID]M0601-Querschnitt[/TXTID]|[VAR]FKLDiele[/VAR], t = [VAR]t_Diele[/VAR] cm / h = [VAR]h_c[/VAR] cm, b = [VAR]b_c[/VAR] cm[/LINE]
[LINE][TXTID]M0601-Lasten[/TXTID]|[VAR]Lasten[/VAR][/LINE]
[LINE][TXTID]M0601-grp22[/TXTID]|[VAR]Schraube[/VAR], [VAR]ALFA_Sr[/VAR]°[/LINE]
[LINE][TXTID]M0601-R_l_0[/TXTID]|[VAR]R_l_0[/VAR] kN[/LINE]
[LINE][TXTID]M0601-n_Sr[/TXTID]|[VAR]n_Sr[/VAR] ([VAR]Reihen[/VAR])[/LINE]
[LINE][TXTID]M0601-Nachweis[/TXTID]|[VAR]Nachweis[/VAR][/LINE]
[/PARA]');
