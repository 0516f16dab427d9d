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
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=9[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR]|Lasten nach|[VAR]CodeLoads[/VAR][/LINE]
[LINE]Bauteil 2 (oben)|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm|Bauteil 1 (unten)|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE]Stützweite|L = [VAR]LSys[/VAR] m|Lasten|g = [VAR]gLast[/VAR], q = [VAR]p1Last[/VAR] kN/m[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR]|Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE]Verbindungsmittel|[VAR]Schrauben[/VAR][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE]Einschraubwinkel|[SYM]a[/SYM] = [VAR]ALFA_SR[/VAR]°|Setztiefe|s = [VAR]s_VM[/VAR] cm[/LINE]
[LINE]Tragfähigkeit je Schraube|R[TIEF]d[/TIEF] = [VAR]R_hord1_t0[/VAR] kN|Herausziehen|R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN[/LINE]
[LINE]Ausnutzung Biegung|[VAR]mue_M1_t0[/VAR] (oben), [VAR]mue_M2_t0[/VAR] (unten)|Ausnutzung Schub|[VAR]mue_V1_t0[/VAR] (oben), [VAR]mue_V2_t0[/VAR] (unten)[/LINE]
[LINE]Ausnutzung Schrauben|[VAR]mue_VM1_t0[/VAR]|Biegesteifigkeit|EI[TIEF]ef[/TIEF] = [VAR]EI_TFK_t0[/VAR] kNcm²[/LINE]
[LINE]Durchbiegung w[TIEF]Q,inst[/TIEF]|[VAR]w_Qinst_1[/VAR] cm ≤ [VAR]zul_w1[/VAR] cm|w[TIEF]fin[/TIEF] - w[TIEF]G,inst[/TIEF]|[VAR]w_Qinst_2[/VAR] cm ≤ [VAR]zul_w2[/VAR] cm[/LINE]
[/PARA]'),
('M14-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul14[/TXTID][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=9[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR]|Lasten nach|[VAR]CodeLoads[/VAR][/LINE]
[LINE]Träger|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm|Verstärkung ([VAR]nBauteile[/VAR])|[IF]IsStahl[IS]TRUE[THEN]f[TIEF]y,k[/TIEF] = [VAR]FKL1[/VAR], t/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[ELSE][VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[/IF][/LINE]
[LINE]Stützweite|L = [VAR]LSys[/VAR] cm|Lasten|g = [VAR]g[/VAR], q = [VAR]q1[/VAR] kN/m[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR]|Lasteinwirkungsdauer|[VAR]LED[/VAR][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE]Verbindungsmittel|[VAR]Schraube[/VAR][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE]Schraubenabstand|e = [VAR]eVM[/VAR] cm|Einschraubwinkel|[SYM]a[/SYM] = [VAR]ALFA_Sr[/VAR]°[/LINE]
[LINE]Kraft je Schraube|F[TIEF]90,d[/TIEF] = [VAR]F_90d[/VAR] kN|Tragfähigkeit je Schraube|R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN[/LINE]
[LINE]Ausnutzung Träger|Biegung [VAR]Eta_M2[/VAR], Schub [VAR]Eta_V2[/VAR]|Ausnutzung Verstärkung|Biegung [VAR]Eta_M1[/VAR], Schub [VAR]Eta_V1[/VAR][/LINE]
[LINE]Durchbiegung|w[TIEF]inst[/TIEF] = [VAR]w_inst[/VAR] cm|Enddurchbiegung|w[TIEF]fin[/TIEF] = [VAR]w_fin[/VAR] cm[/LINE]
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
 ('txt_AlfaSrVar','txt_AlfaSrVar','opt22B'),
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
 ('txt_MatBauteil2','txt_MatBauteil2','0'),
 ('txt_aGrp1','txt_aGrp1','0'),
 ('txt_ALFA_Sr_GRAD','txt_ALFA_Sr_GRAD','45'),
 ('txt_VMAnordnung','txt_VMAnordnung','opt32A'),
 ('txt_vorgebohrt','txt_vorgebohrt','0'),
 ('txt_VM','txt_VM','opt31E'),
 ('txt_Richtung','txt_Richtung','opt33A'),
 ('txt_nVerstaerkung','txt_nVerstaerkung','opt21A'),
 ('txt_MatVerstaerkung','txt_MatVerstaerkung','opt22A'),
 ('txt_VarStahlQuerschnitt','txt_VarStahlQuerschnitt','opt23A'),
 ('txt_StahlGuete','txt_StahlGuete','opt24A'),
 ('txt_SelProfilStahl','txt_SelProfilStahl','-1'),
 ('txt_bStahl','txt_bStahl',''),
 ('txt_hStahl','txt_hStahl','');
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
-- Modul0601: the span, support and cross-section boxes come from the structure dialog (no default).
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
INSERT INTO Tab_M0601_Controls (ControlName, Linked) VALUES
 ('TBox_L1',''),('TBox_L2',''),('TBox_L3',''),('TBox_L4',''),('TBox_L5',''),('TBox_L6',''),
 ('TBox_LLager1',''),('TBox_LLager2',''),('TBox_LLager3',''),('TBox_LLager4',''),('TBox_LLager5',''),
 ('TBox_eM',''),('TBox_e_cL',''),('TBox_e_cR',''),('txt_bT1',''),('txt_hT1',''),('txt_bT2',''),('txt_hT2',''),('txt_hBeton',''),
 ('txt_FKLBauteil1',''),('txt_MatBauteil1',''),('txt_FKLBauteil2',''),('txt_MatBauteil2',''),
 ('txt_LastTyp11',''),('txt_LastTyp21',''),('txt_LastTyp31','');
UPDATE Tab_M06_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
UPDATE Tab_M0601_Controls SET Linked = CASE WHEN ControlName LIKE 'txt_LastTyp%' THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = 0;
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
-- Captions of the composite beam form (member 1 below, member 2 on top, as the sketch draws them) in German
-- and English; the load captions name the load cases of the report. M13-P-0037 follows the number of screw
-- rows in the report.
INSERT INTO Tab_M13_Labels (ControlName, TextIndex, TextIndexToolTip, Visible, Enable, Font, Size, Bold, Italic) VALUES
 ('btn_P01','M13-btn_P01','M13-btn_P01',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M13-btn_P02','M13-btn_P02',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M13-btn_P03','M13-btn_P03',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M13-btn_P04','M13-btn_P04',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M13-btn_P05','M13-btn_P05',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp11','M13-grp11','M13-grp11',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp12','M13-grp12','M13-grp12',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil1','M13-lab_Mat','M13-lab_Mat',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_MatBauteil2','M13-lab_Mat','M13-lab_Mat',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil1','M13-lab_FKL','M13-lab_FKL',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil2','M13-lab_FKL','M13-lab_FKL',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M13-Breite','M13-Breite',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t13head','M13-Breite','M13-Breite',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12head','M13-Hoehe','M13-Hoehe',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t14head','M13-Hoehe','M13-Hoehe',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M13-sym-b','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13symbol','M13-sym-b','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12symbol','M13-sym-h','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14symbol','M13-sym-h','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11index','M13-idx-1','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12index','M13-idx-1','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13index','M13-idx-2','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14index','M13-idx-2','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M13-cm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp13','M13-grp13','M13-grp13',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t15head','M13-lab_t15head','M13-lab_t15head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t15symbol','M13-sym-t','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15index','M13-idx-S','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M13-grp21','M13-grp21',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21A','M13-opt21A','M13-opt21A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21B','M13-opt21B','M13-opt21B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21C','M13-opt21C','M13-opt21C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21head','M13-lab_t21head','M13-lab_t21head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21symbol','M13-sym-s','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M13-leer','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M13-leer','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M13-leer','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32index','M13-leer','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33index','M13-leer','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp22','M13-grp22','M13-grp22',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22A','M13-opt22A','M13-opt22A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt22B','M13-opt22B','M13-opt22B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt22C','M13-opt22C','M13-opt22C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M13-lab_t22head','M13-lab_t22head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22symbol','M13-sym-alpha','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M13-grad','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp23','M13-grp23','M13-grp23',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt23A','M13-opt23A','M13-opt23A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt23B','M13-opt23B','M13-opt23B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M13-lab_t23head','M13-lab_t23head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M13-sym-e','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M13-idx-0','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp24','M13-grp24','M13-grp24',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt24A','M13-opt24A','M13-opt24A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt24B','M13-opt24B','M13-opt24B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp31','M13-grp31','M13-grp31',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt31A','M13-opt31A','M13-opt31A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31B','M13-opt31B','M13-opt31B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31C','M13-opt31C','M13-opt31C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M13-lab_t31head','M13-lab_t31head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M13-sym-g','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t38symbol','M13-sym-g','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M13-kNm1','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32unit','M13-kNm1','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t38unit','M13-kNm1','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M13-lab_t32head','M13-lab_t32head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t32symbol','M13-sym-q','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33head','M13-lab_t33head','M13-lab_t33head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t33symbol','M13-sym-L','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33unit','M13-m','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t37unit','M13-m','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t38head','M13-lab_t38head','M13-lab_t38head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t38index','M13-idx-Rest','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34head','M13-lab_t34head','M13-lab_t34head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t34symbol','M13-sym-M','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34index','M13-idx-d','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35index','M13-idx-d','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t36index','M13-idx-d','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34unit','M13-kNm','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35head','M13-lab_t35head','M13-lab_t35head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t35symbol','M13-sym-V','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35unit','M13-kN','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t36unit','M13-kN','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t36head','M13-lab_t36head','M13-lab_t36head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t36symbol','M13-sym-N','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t37head','M13-lab_t37head','M13-lab_t37head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t37symbol','M13-sym-l','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t37index','M13-idx-ef','M13-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M13-grp_NKL','M13-grp_NKL',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_NKL1','M13-opt_NKL1','M13-opt_NKL1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M13-opt_NKL2','M13-opt_NKL2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M13-opt_NKL3','M13-opt_NKL3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M13-grp_LED','M13-grp_LED',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_LED1','optLED1','optLED1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','optLED2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','optLED3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','optLED4',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','optLED5',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M13-lab_t41head','M13-lab_t41head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t42head','M13-lab_t42head','M13-lab_t42head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t43head','M13-lab_t43head','M13-lab_t43head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t44head','M13-lab_t44head','M13-lab_t44head',1,1,'Microsoft Sans Serif',8,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M13-btn_P01','Querschnitt','Cross-section'),
 ('M13-btn_P02','Anordnung','Layout'),
 ('M13-btn_P03','Belastung','Loads'),
 ('M13-btn_P04','Schraubenwahl','Screw choice'),
 ('M13-btn_P05','Ergebnis','Results'),
 ('M13-grp11','Bauteil 1 (unten)','Member 1 (bottom)'),
 ('M13-grp12','Bauteil 2 (oben)','Member 2 (top)'),
 ('M13-lab_Mat','Material :','Material:'),
 ('M13-lab_FKL','Festigkeitsklasse :','Strength class:'),
 ('M13-Breite','Breite','Width'),
 ('M13-Hoehe','Höhe','Depth'),
 ('M13-sym-b','b','b'),
 ('M13-sym-h','h','h'),
 ('M13-idx-1','1','1'),
 ('M13-idx-2','2','2'),
 ('M13-cm','cm','cm'),
 ('M13-grp13','Schalung zwischen den Bauteilen','Sheathing between the members'),
 ('M13-lab_t15head','Dicke der Schalung','Sheathing thickness'),
 ('M13-sym-t','t','t'),
 ('M13-idx-S','S','S'),
 ('M13-grp21','Einschraubtiefe','Screw embedment'),
 ('M13-opt21A','Einbindelängen gleich','Equal embedment lengths'),
 ('M13-opt21B','Einbindelängen nach Rohdichte','Embedment lengths by density'),
 ('M13-opt21C','Setztiefe vorgegeben','Given setting depth'),
 ('M13-lab_t21head','Setztiefe des Schraubenkopfs','Setting depth of the head'),
 ('M13-sym-s','s','s'),
 ('M13-leer','',''),
 ('M13-grp22','Einschraubwinkel','Screw angle'),
 ('M13-opt22A','45° zur Faser','45° to the grain'),
 ('M13-opt22B','90° zur Faser','90° to the grain'),
 ('M13-opt22C','Winkel frei wählen','Free angle'),
 ('M13-lab_t22head','Winkel Schraube - Faser','Angle screw - grain'),
 ('M13-sym-alpha','α','α'),
 ('M13-grad','°','°'),
 ('M13-grp23','Schraubenabstand','Screw spacing'),
 ('M13-opt23A','konstant','constant'),
 ('M13-opt23B','abgestuft','graded'),
 ('M13-lab_t23head','Anfangswert','Start value'),
 ('M13-sym-e','e','e'),
 ('M13-idx-0','0','0'),
 ('M13-grp24','Einschraubrichtung','Screwing direction'),
 ('M13-opt24A','von oben (Kopf in Bauteil 2)','From the top (head in member 2)'),
 ('M13-opt24B','von unten (Kopf in Bauteil 1)','From below (head in member 1)'),
 ('M13-grp31','Bemessung','Design'),
 ('M13-opt31A','aus Lasten','From loads'),
 ('M13-opt31B','aus Schnittgrößen','From internal forces'),
 ('M13-opt31C','nur Geometrie','Geometry only'),
 ('M13-lab_t31head','ständige Last','Permanent load'),
 ('M13-sym-g','g','g'),
 ('M13-kNm1','kN/m','kN/m'),
 ('M13-lab_t32head','veränderliche Last','Variable load'),
 ('M13-sym-q','q','q'),
 ('M13-lab_t33head','Stützweite','Span'),
 ('M13-sym-L','L','L'),
 ('M13-m','m','m'),
 ('M13-lab_t38head','Restlast','Residual load'),
 ('M13-idx-Rest','R','r'),
 ('M13-lab_t34head','Biegemoment','Bending moment'),
 ('M13-sym-M','M','M'),
 ('M13-idx-d','d','d'),
 ('M13-kNm','kNm','kNm'),
 ('M13-lab_t35head','Querkraft','Shear force'),
 ('M13-sym-V','V','V'),
 ('M13-kN','kN','kN'),
 ('M13-lab_t36head','Normalkraft','Axial force'),
 ('M13-sym-N','N','N'),
 ('M13-lab_t37head','wirksame Stützweite','Effective span'),
 ('M13-sym-l','l','l'),
 ('M13-idx-ef','ef','ef'),
 ('M13-grp_NKL','Nutzungsklasse','Service class'),
 ('M13-opt_NKL1','Nutzungsklasse 1','Service class 1'),
 ('M13-opt_NKL2','Nutzungsklasse 2','Service class 2'),
 ('M13-opt_NKL3','Nutzungsklasse 3','Service class 3'),
 ('M13-grp_LED','Klasse der Lasteinwirkungsdauer','Load-duration class'),
 ('M13-lab_t41head','Schraubentyp','Screw type'),
 ('M13-lab_t42head','Kopfform','Head'),
 ('M13-lab_t43head','Durchmesser','Diameter'),
 ('M13-lab_t44head','Länge','Length'),
 ('M13-P-0037',' Reihen',' rows');
-- Panel of each input box (continueCheck reads the panel button GrpIndex - 1): members, screw layout, loads, screw.
-- A required box (MustInput) left empty is an error; the load variant switches g, q, L and M, V, N, l_ef itself.
ALTER TABLE Tab_M13_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M13_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M13_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_bT1','txt_hT1','txt_bT2','txt_hT2','txt_tSchalung','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2') THEN 1
 WHEN ControlName IN ('txt_sSr','txt_sSrVar','txt_AlfaSr','txt_AlfaSrVar','txt_eSr','txt_eSrVar','txt_oprSrRichtung') THEN 2
 WHEN ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp') THEN 4 ELSE 3 END,
 MustInput = ControlName IN ('txt_bT1','txt_hT1','txt_bT2','txt_hT2','txt_AlfaSr','txt_eSr','txt_g','txt_q','txt_LSys','txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp');
-- The screw boxes hold the texts of the tree nodes ("d=10.0mm", "L=200mm").
UPDATE Tab_M13_Controls SET InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp');
UPDATE Tab_M13_Controls SET MinDefInclude = 0 WHERE ControlName IN ('txt_LSys','txt_L_ef','txt_AlfaSr');

-- Modul14 form: captions, panel checks.
-- Captions of the beam reinforcement form in German and English; the load captions name the load cases.
INSERT INTO Tab_M14_Labels (ControlName, TextIndex, TextIndexToolTip, Visible, Enable, Font, Size, Bold, Italic) VALUES
 ('btn_P01','M14-btn_P01','M14-btn_P01',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M14-btn_P02','M14-btn_P02',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M14-btn_P03','M14-btn_P03',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M14-btn_P04','M14-btn_P04',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M14-btn_P05','M14-btn_P05',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','M14-btn_P06','M14-btn_P06',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp11','M14-grp11','M14-grp11',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil1','M14-lab_Mat','M14-lab_Mat',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_MatBauteil2','M14-lab_Mat','M14-lab_Mat',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil1','M14-lab_FKL','M14-lab_FKL',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil2','M14-lab_FKL','M14-lab_FKL',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M14-Breite','M14-Breite',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21head','M14-Breite','M14-Breite',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12head','M14-Hoehe','M14-Hoehe',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22head','M14-Hoehe','M14-Hoehe',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t24head','M14-Hoehe','M14-Hoehe',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M14-sym-b','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21symbol','M14-sym-b','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12symbol','M14-sym-h','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22symbol','M14-sym-h','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24symbol','M14-sym-h','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42index','M14-leer','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32unit','M14-cm','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp12','M14-grp12','M14-grp12',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t13head','M14-lab_t13head','M14-lab_t13head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t13symbol','M14-sym-L','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13index','M14-idx-Sys','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13unit','M14-m','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M14-leer','M14-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14symbol','M14-leer','M14-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14index','M14-leer','M14-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14unit','M14-leer','M14-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M14-grp21','M14-grp21',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21A','M14-opt21A','M14-opt21A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21B','M14-opt21B','M14-opt21B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp22','M14-grp22','M14-grp22',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22A','M14-opt22A','M14-opt22A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt22B','M14-opt22B','M14-opt22B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp23','M14-grp23','M14-grp23',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt23A','M14-opt23A','M14-opt23A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt23B','M14-opt23B','M14-opt23B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp24','M14-grp24','M14-grp24',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t21index','M14-idx-V','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M14-idx-V','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp25','M14-grp25','M14-grp25',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt24A','M14-opt24A','M14-opt24A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt24B','M14-opt24B','M14-opt24B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26head','M14-lab_t26head','M14-lab_t26head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23head','M14-lab_t23head','M14-lab_t23head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M14-sym-t','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M14-idx-S','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','M14-idx-S','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp31','M14-grp31','M14-grp31',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt31A','M14-opt31A','M14-opt31A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31B','M14-opt31B','M14-opt31B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31C','M14-opt31C','M14-opt31C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31D','M14-opt31D','M14-opt31D',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31E','M14-opt31E','M14-opt31E',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31F','M14-opt31F','M14-opt31F',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp32','M14-grp32','M14-grp32',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt32A','M14-opt32A','M14-opt32A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt32B','M14-opt32B','M14-opt32B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt32C','M14-opt32C','M14-opt32C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('cbox_31','M14-cbox_31','M14-cbox_31',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M14-lab_t32head','M14-lab_t32head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t32symbol','M14-sym-s','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp33','M14-grp33','M14-grp33',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t31head','M14-lab_t31head','M14-lab_t31head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M14-sym-a','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp34','M14-grp34','M14-grp34',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt33A','M14-opt33A','M14-opt33A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt33B','M14-opt33B','M14-opt33B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M14-grp_NKL','M14-grp_NKL',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_NKL1','M14-opt_NKL1','M14-opt_NKL1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M14-opt_NKL2','M14-opt_NKL2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M14-opt_NKL3','M14-opt_NKL3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M14-grp_LED','M14-grp_LED',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_LED1','optLED1','optLED1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','optLED2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','optLED3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','optLED4',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','optLED5',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung_g','M14-grp_Belastung_g','M14-grp_Belastung_g',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t41head','M14-lab_t41head','M14-lab_t41head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t41symbol','M14-sym-g','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43symbol','M14-sym-g','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41unit','M14-kNm1','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42unit','M14-kNm1','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43unit','M14-kNm1','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M14-lab_t43head','M14-lab_t43head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t43index','M14-idx-Rest','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung_q','M14-grp_Belastung_q','M14-grp_Belastung_q',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t42head','M14-lab_t42head','M14-lab_t42head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t42symbol','M14-sym-q','M14-leer',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t51head','M14-lab_t51head','M14-lab_t51head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t52head','M14-lab_t52head','M14-lab_t52head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t53head','M14-lab_t53head','M14-lab_t53head',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t54head','M14-lab_t54head','M14-lab_t54head',1,1,'Microsoft Sans Serif',8,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M14-btn_P01','Träger','Beam'),
 ('M14-btn_P02','Verstärkung','Reinforcement'),
 ('M14-btn_P03','Anordnung','Layout'),
 ('M14-btn_P04','Belastung','Loads'),
 ('M14-btn_P05','Schraubenwahl','Screw choice'),
 ('M14-btn_P06','Ergebnis','Results'),
 ('M14-grp11','Träger','Beam'),
 ('M14-lab_Mat','Material :','Material:'),
 ('M14-lab_FKL','Festigkeitsklasse :','Strength class:'),
 ('M14-Breite','Breite','Width'),
 ('M14-Hoehe','Höhe','Depth'),
 ('M14-sym-b','b','b'),
 ('M14-sym-h','h','h'),
 ('M14-leer','',''),
 ('M14-cm','cm','cm'),
 ('M14-grp12','System','System'),
 ('M14-lab_t13head','Stützweite','Span'),
 ('M14-sym-L','L','L'),
 ('M14-idx-Sys','Sys','sys'),
 ('M14-m','m','m'),
 ('M14-grp21','Anzahl der Verstärkungen','Number of reinforcements'),
 ('M14-opt21A','eine (einseitig)','One (one side)'),
 ('M14-opt21B','zwei (beidseitig)','Two (both sides)'),
 ('M14-grp22','Material der Verstärkung','Reinforcement material'),
 ('M14-opt22A','Holz','Timber'),
 ('M14-opt22B','Stahl','Steel'),
 ('M14-grp23','Stahlquerschnitt','Steel section'),
 ('M14-opt23A','Walzprofil','Rolled section'),
 ('M14-opt23B','Flachstahl','Flat bar'),
 ('M14-grp24','Verstärkung aus Holz','Timber reinforcement'),
 ('M14-idx-V','V','R'),
 ('M14-grp25','Verstärkung aus Stahl','Steel reinforcement'),
 ('M14-opt24A','S 235','S 235'),
 ('M14-opt24B','S 355','S 355'),
 ('M14-lab_t26head','Profil :','Section:'),
 ('M14-lab_t23head','Dicke','Thickness'),
 ('M14-sym-t','t','t'),
 ('M14-idx-S','S','S'),
 ('M14-grp31','Verbindungsmittel','Fasteners'),
 ('M14-opt31A','Stabdübel','Dowels'),
 ('M14-opt31B','Passbolzen','Fitted bolts'),
 ('M14-opt31C','Bolzen','Bolts'),
 ('M14-opt31D','Nägel','Nails'),
 ('M14-opt31E','Schrauben','Screws'),
 ('M14-opt31F','Klammern','Staples'),
 ('M14-grp32','Schraubenanordnung','Screw arrangement'),
 ('M14-opt32A','gekreuzt unter 45°','Crossed at 45°'),
 ('M14-opt32B','geneigt unter 45°','Inclined at 45°'),
 ('M14-opt32C','rechtwinklig (90°)','Perpendicular (90°)'),
 ('M14-cbox_31','vorgebohrt','Predrilled'),
 ('M14-lab_t32head','Setztiefe des Schraubenkopfs','Setting depth of the head'),
 ('M14-sym-s','s','s'),
 ('M14-grp33','Verstärkter Bereich','Reinforced zone'),
 ('M14-lab_t31head','Abstand vom Auflager','Distance from the support'),
 ('M14-sym-a','a','a'),
 ('M14-grp34','Einschraubrichtung','Screwing direction'),
 ('M14-opt33A','von der Verstärkung in den Träger','From the reinforcement into the beam'),
 ('M14-opt33B','vom Träger in die Verstärkung','From the beam into the reinforcement'),
 ('M14-grp_NKL','Nutzungsklasse','Service class'),
 ('M14-opt_NKL1','Nutzungsklasse 1','Service class 1'),
 ('M14-opt_NKL2','Nutzungsklasse 2','Service class 2'),
 ('M14-opt_NKL3','Nutzungsklasse 3','Service class 3'),
 ('M14-grp_LED','Klasse der Lasteinwirkungsdauer','Load-duration class'),
 ('M14-grp_Belastung_g','Ständige Einwirkung','Permanent action'),
 ('M14-lab_t41head','ständige Last','Permanent load'),
 ('M14-sym-g','g','g'),
 ('M14-kNm1','kN/m','kN/m'),
 ('M14-lab_t43head','Restlast','Residual load'),
 ('M14-idx-Rest','R','r'),
 ('M14-grp_Belastung_q','Veränderliche Einwirkung','Variable action'),
 ('M14-lab_t42head','veränderliche Last','Variable load'),
 ('M14-sym-q','q','q'),
 ('M14-lab_t51head','Schraubentyp','Screw type'),
 ('M14-lab_t52head','Kopfform','Head'),
 ('M14-lab_t53head','Durchmesser','Diameter'),
 ('M14-lab_t54head','Länge','Length');
-- Panel of each input box: beam and span, reinforcement, fasteners, loads, screw. The reinforcement material
-- switches b/h of the timber and of the steel reinforcement between required and free; span, steel sizes and the
-- permanent load above 0 (without any load the calculation finds no governing load duration).
ALTER TABLE Tab_M14_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M14_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M14_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_b1','txt_h1','txt_LSys','txt_MatBauteil1','txt_FKLBauteil1') THEN 1
 WHEN ControlName IN ('txt_nVerstaerkung','txt_MatVerstaerkung','txt_VarStahlQuerschnitt','txt_StahlGuete','txt_MatBauteil2','txt_FKLBauteil2',
  'txt_b2','txt_h2','txt_bStahl','txt_hStahl','txt_SelProfilStahl') THEN 2
 WHEN ControlName IN ('txt_VM','txt_VMAnordnung','txt_ALFA_Sr_GRAD','txt_vorgebohrt','txt_sVM','txt_aGrp1','txt_Richtung') THEN 3
 WHEN ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp') THEN 5 ELSE 4 END,
 MustInput = ControlName IN ('txt_b1','txt_h1','txt_LSys','txt_b2','txt_h2','txt_aGrp1','txt_g','txt_q','txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp');
-- The screw boxes hold the texts of the tree nodes ("d=10.0mm", "L=200mm").
UPDATE Tab_M14_Controls SET InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp');
UPDATE Tab_M14_Controls SET MinDefInclude = 0 WHERE ControlName IN ('txt_LSys','txt_bStahl','txt_hStahl','txt_g');
UPDATE Tab_M14_Controls SET InputTyp = 2 WHERE ControlName IN ('txt_vorgebohrt','txt_SelProfilStahl');
-- A steel reinforcement leaves the timber reinforcement's material and strength class lists without a choice (-1).
UPDATE Tab_M14_Controls SET MinDef = -1 WHERE ControlName IN ('txt_MatBauteil2','txt_FKLBauteil2');

-- Modul0303 form: captions, panel checks.

-- Modul0601 form: captions, panel checks.
