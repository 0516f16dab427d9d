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
[TAB][COL]30/% L,70/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT][TXTID]M06-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [VAR]CodeLoads[/VAR][/LINE]
[LINE][VAR]HT_Text[/VAR]|[VAR]Mat_HT[/VAR] [VAR]FKL_HT[/VAR], b/h = [VAR]b_HT[/VAR]/[VAR]h_HT[/VAR] cm[/LINE]
[LINE][VAR]NT_Text[/VAR]|[VAR]Mat_NT[/VAR] [VAR]FKL_NT[/VAR], b/h = [VAR]b_NT[/VAR]/[VAR]h_NT[/VAR] cm[/LINE]
[LINE][TXTID]M06-grp_NKL[/TXTID]|[VAR]NKL[/VAR][/LINE]
[LINE][TXTID]M06-grp_LED[/TXTID]|[VAR]LED[/VAR][/LINE]
[LINE][TXTID]M06-lab_t31head[/TXTID]|[VAR]V_d[/VAR] kN[/LINE]
[LINE][TXTID]M06-R-Verbindungsmittel[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M06-grp23[/TXTID]|[IF]Paare[IS]True[THEN][TXTID]M06-opt21B[/TXTID][ELSE][TXTID]M06-opt21A[/TXTID][/IF], n = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR][/LINE]
[LINE][TXTID]M06-R-Rd[/TXTID]|R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN[/LINE]
[LINE][TXTID]M06-R-VRd[/TXTID]|[VAR]V_Ed[/VAR] kN[/LINE]
[LINE][TXTID]M06-R-Querzug[/TXTID]|[IF]QuerZug[IS]True[THEN][TXTID]M06-R-QZja[/TXTID][ELSE][TXTID]M06-R-QZnein[/TXTID][/IF][/LINE]
[LINE][TXTID]M06-lab_t22head[/TXTID]|α[TIEF]H[/TIEF] = [VAR]ALFA_H[/VAR] °, α[TIEF]V[/TIEF] = [VAR]ALFA_V[/VAR] °[/LINE]
[LINE][VAR]HT_Text[/VAR]|ρ[TIEF]k[/TIEF] = [VAR]ROH_HT[/VAR] kg/m³ (ρ = [VAR]Cal_ROH_HT[/VAR] kg/m³), k[TIEF]mod[/TIEF] = [VAR]k_mod_HT[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_HT[/VAR][/LINE]
[LINE][VAR]NT_Text[/VAR]|ρ[TIEF]k[/TIEF] = [VAR]ROH_NT[/VAR] kg/m³ (ρ = [VAR]Cal_ROH_NT[/VAR] kg/m³), k[TIEF]mod[/TIEF] = [VAR]k_mod_NT[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_NT[/VAR][/LINE]
[LINE][TXTID]M06-R-Einschraubwinkel[/TXTID]|[VAR]SrWinkel[/VAR] °[/LINE]
[LINE][TXTID]M06-R-LageHT[/TXTID]|m = [VAR]m_HT[/VAR] cm, s = [VAR]s_HT[/VAR] cm, α = [VAR]ALFA_Sr_HT[/VAR] °[/LINE]
[LINE][TXTID]M06-R-LageNT[/TXTID]|m = [VAR]m_NT[/VAR] cm, s = [VAR]s_NT[/VAR] cm, α = [VAR]ALFA_Sr_NT[/VAR] °[/LINE]
[LINE][TXTID]M06-R-Abstaende[/TXTID]|a[TIEF]2[/TIEF] = [VAR]a2[/VAR] cm, a[TIEF]2,c[/TIEF] = [VAR]a2c[/VAR] cm, ε = [VAR]eps_Schnitt[/VAR] °[/LINE]
[LINE][TXTID]M06-R-Kennwerte[/TXTID]|d = [VAR]d_Sr[/VAR] mm, x[TIEF]f1k[/TIEF] = [VAR]xf1k[/VAR][/LINE]
[LINE]|f[TIEF]ax,k[/TIEF] = [VAR]f_axk[/VAR] kN/cm² (ρ[TIEF]k[/TIEF] = [VAR]ref_ROH_ax[/VAR] kg/m³), f[TIEF]head,k[/TIEF] = [VAR]f_headk[/VAR] kN/cm² (ρ[TIEF]k[/TIEF] = [VAR]ref_ROH_head[/VAR] kg/m³)[/LINE]
[LINE][TXTID]M06-R-Stahl[/TXTID]|R[TIEF]t,k[/TIEF] = [VAR]maxR_tk[/VAR] kN, R[TIEF]t,d[/TIEF] = [VAR]maxR_td[/VAR] kN, R[TIEF]c,d[/TIEF] = [VAR]maxR_cd[/VAR] kN[/LINE]
[LINE][TXTID]M06-R-Schraube1[/TXTID]|f[TIEF]1,d[/TIEF] = [VAR]f_1HTd1[/VAR] / [VAR]f_1NTd1[/VAR] N/mm², l[TIEF]ef[/TIEF] = [VAR]l_efHT1[/VAR] / [VAR]l_efNT1[/VAR] mm[/LINE]
[LINE]|α = [VAR]Alfa_HT1[/VAR] / [VAR]Alfa_NT1[/VAR] °, β = [VAR]Beta_HT1[/VAR] / [VAR]Beta_NT1[/VAR] °, k[TIEF]ax[/TIEF] = [VAR]k_axHT1[/VAR] / [VAR]k_axNT1[/VAR][/LINE]
[LINE]|R[TIEF]ax,d[/TIEF] = [VAR]R_axHTd1[/VAR] / [VAR]R_axNTd1[/VAR] kN, min R[TIEF]ax,d[/TIEF] = [VAR]R_axd1[/VAR] kN[/LINE]
[IF]Paare[IS]True[THEN][LINE][TXTID]M06-R-Schraube2[/TXTID]|f[TIEF]1,d[/TIEF] = [VAR]f_1HTd2[/VAR] / [VAR]f_1NTd2[/VAR] N/mm², l[TIEF]ef[/TIEF] = [VAR]l_efHT2[/VAR] / [VAR]l_efNT2[/VAR] mm[/LINE]
[LINE]|α = [VAR]Alfa_HT2[/VAR] / [VAR]Alfa_NT2[/VAR] °, β = [VAR]Beta_HT2[/VAR] / [VAR]Beta_NT2[/VAR] °, k[TIEF]ax[/TIEF] = [VAR]k_axHT2[/VAR] / [VAR]k_axNT2[/VAR][/LINE]
[LINE]|R[TIEF]ax,d[/TIEF] = [VAR]R_axHTd2[/VAR] / [VAR]R_axNTd2[/VAR] kN, min R[TIEF]ax,d[/TIEF] = [VAR]R_axd2[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M06-R-QuerzugNT[/TXTID]|a/h = [VAR]a_ZU_h_NT[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1_NT[/VAR] cm, a[TIEF]0[/TIEF] = [VAR]a_0_NT[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1_NT[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r_NT[/VAR] cm[/LINE]
[IF]QUERZUG_NT[IS]True[THEN][LINE]|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k_NT[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d_NT[/VAR] kN/cm², t[TIEF]ef[/TIEF] = min([VAR]Formel_tef_NT[/VAR]) = [VAR]t_ef_NT[/VAR] cm[/LINE]
[LINE]|k[TIEF]s[/TIEF] = [VAR]k_s_NT[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r_NT[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g_NT[/VAR], R[TIEF]90,d[/TIEF] = [VAR]R_90d_NT[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M06-R-QuerzugHT[/TXTID]|a/h = [VAR]a_ZU_h_HT[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1_HT[/VAR] cm, a[TIEF]0[/TIEF] = [VAR]a_0_HT[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1_HT[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r_HT[/VAR] cm[/LINE]
[IF]QUERZUG_HT[IS]True[THEN][LINE]|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k_HT[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d_HT[/VAR] kN/cm², t[TIEF]ef[/TIEF] = min([VAR]Formel_tef_HT[/VAR]) = [VAR]t_ef_HT[/VAR] cm[/LINE]
[LINE]|k[TIEF]s[/TIEF] = [VAR]k_s_HT[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r_HT[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g_HT[/VAR], R[TIEF]90,d[/TIEF] = [VAR]R_90d_HT[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M06-R-Bearbeiter[/TXTID]|[VAR]NameSB[/VAR][VAR]TelSB[/VAR][VAR]FaxSB[/VAR], [VAR]Datum[/VAR][/LINE]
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
[TAB][COL]30/% L,70/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT][TXTID]M06-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [VAR]CodeLoads[/VAR][/LINE]
[LINE][TXTID]M08-btn_P01[/TXTID]|[VAR]MAT[/VAR] [VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE][TXTID]M08-btn_P02[/TXTID]|h[TIEF]e[/TIEF] = [VAR]h_e[/VAR] cm, c = [VAR]c[/VAR] cm, ε = [VAR]eps[/VAR] °, α = h[TIEF]e[/TIEF]/h = [VAR]alfa[/VAR][/LINE]
[LINE][TXTID]M06-grp_NKL[/TXTID]|[VAR]NKL[/VAR][/LINE]
[LINE][TXTID]M06-grp_LED[/TXTID]|[VAR]LED[/VAR][/LINE]
[LINE][TXTID]M08-lab_t31head[/TXTID]|[VAR]V_d[/VAR] kN[/LINE]
[LINE][TXTID]M08-R-Rd[/TXTID]|R[TIEF]d[/TIEF] = [VAR]R_d[/VAR] kN[/LINE]
[LINE][TXTID]M08-R-Ft90[/TXTID]|F[TIEF]t,90,d[/TIEF] = [VAR]F_t90d[/VAR] kN[/LINE]
[LINE][TXTID]M08-btn_P04[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M06-R-Rd[/TXTID]|R[TIEF]ax,k[/TIEF] = [VAR]R_axk[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN, n = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm[/LINE]
[LINE][TXTID]M08-R-Querschnitt[/TXTID]|k[TIEF]n[/TIEF] = [VAR]k_n[/VAR], k[TIEF]90[/TIEF] = [VAR]k_90[/VAR], k[TIEF]ε[/TIEF] = [VAR]k_eps[/VAR], k[TIEF]v[/TIEF] = [VAR]k_v[/VAR], k[TIEF]cr[/TIEF] = [VAR]k_cr[/VAR], b[TIEF]ef[/TIEF] = [VAR]b_ef[/VAR] cm[/LINE]
[LINE]|f[TIEF]v,k[/TIEF] = [VAR]f_vk[/VAR] kN/cm², k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], γ[TIEF]M[/TIEF] = [VAR]g_M[/VAR], f[TIEF]v,d[/TIEF] = [VAR]f_vd[/VAR] kN/cm²[/LINE]
[LINE][TXTID]M08-R-maxRd[/TXTID]|R[TIEF]d[/TIEF] = [VAR]max_R_d[/VAR] kN (k[TIEF]v[/TIEF] = 1)[/LINE]
[LINE][TXTID]M06-R-Bearbeiter[/TXTID]|[VAR]NameSB[/VAR][VAR]TelSB[/VAR][VAR]FaxSB[/VAR], [VAR]Datum[/VAR][/LINE]
[/PARA]'),
('M10-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul10[/TXTID][/LINE]
[TAB][COL]22/% L,78/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Träger|[VAR]Mat[/VAR] [VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE]Belastung|F[TIEF]90,d[/TIEF] = [VAR]F_90d[/VAR] kN, Nutzungsklasse [VAR]NKL[/VAR], [VAR]LED[/VAR][/LINE]
[LINE]Anschluss|[VAR]Anschluss[/VAR]: n = [VAR]n[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r[/VAR] cm, a = [VAR]a_0[/VAR] cm, a[TIEF]1[/TIEF]/h = [VAR]a_ZU_h[/VAR][/LINE]
[LINE]Festigkeit|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k[/VAR] kN/cm², k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], [SYM]g[/SYM][TIEF]M[/TIEF] = [VAR]GAMMA_M[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d[/VAR] kN/cm²[/LINE]
[LINE]Beiwerte|k[TIEF]s[/TIEF] = [VAR]k_s[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g[/VAR], t[TIEF]ef[/TIEF] = [VAR]t_ef[/VAR] cm[/LINE]
[LINE]Querzug|F[TIEF]t,90,d[/TIEF] = [VAR]F_t90d[/VAR] kN, R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN, Ausnutzung [VAR]Eta_90[/VAR][/LINE]
[LINE]Verstärkung|[VAR]n_Sr[/VAR] x [VAR]Schraube[/VAR][/LINE]
[LINE]Schraube|d = [VAR]d_Sr[/VAR] mm, l = [VAR]l_Sr[/VAR] mm, l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm, R[TIEF]ax,k[/TIEF] = [VAR]R_axk[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN, n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], Ausnutzung [VAR]Eta_Sr[/VAR][/LINE]
[/PARA]'),
('M12-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul12[/TXTID] ([VAR]CodeTimber[/VAR])[/LINE]
[TAB][COL]22/% L,78/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT]Träger|[VAR]MAT[/VAR] [VAR]FKL[/VAR], [SYM]r[/SYM][TIEF]k[/TIEF] = [VAR]ROH[/VAR] kg/m³, b/h = [VAR]b_T[/VAR]/[VAR]h_T[/VAR] cm[/LINE]
[LINE]Auflager|[VAR]L_Typ[/VAR], b[TIEF]A[/TIEF]/l[TIEF]A[/TIEF] = [VAR]b_L[/VAR]/[VAR]L_L[/VAR] cm, dl[TIEF]A[/TIEF] = [VAR]dL_L[/VAR] cm, l[TIEF]1[/TIEF] = [VAR]L_1[/VAR] cm[/LINE]
[LINE]Belastung|V[TIEF]d[/TIEF] = [VAR]V_d[/VAR] kN, Nutzungsklasse [VAR]NKL[/VAR], [VAR]LED[/VAR]: k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], [SYM]g[/SYM][TIEF]M[/TIEF] = [VAR]g_M[/VAR], f[TIEF]c,90,d[/TIEF] = [VAR]f_c90d[/VAR] N/mm², k[TIEF]c,90[/TIEF] = [VAR]k_c90[/VAR][/LINE]
[LINE]Verstärkung|[VAR]Schraube[/VAR][/LINE]
[LINE]Anordnung|n[TIEF]0[/TIEF] · n[TIEF]90[/TIEF] = [VAR]n_0[/VAR] · [VAR]n_90[/VAR] = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], a[TIEF]1[/TIEF]/a[TIEF]2[/TIEF]/a[TIEF]1,c[/TIEF]/a[TIEF]2,c[/TIEF] = [VAR]a_1[/VAR]/[VAR]a_2[/VAR]/[VAR]a_1c[/VAR]/[VAR]a_2c[/VAR] cm[/LINE]
[LINE]Herausziehen|f[TIEF]ax,k[/TIEF] = [VAR]f_axk[/VAR] N/mm² ([SYM]r[/SYM][TIEF]a[/TIEF] = [VAR]ref_ROH_ax[/VAR] kg/m³), f[TIEF]1,k[/TIEF] = [VAR]Formel_f1k[/VAR] = [VAR]f_1k[/VAR] N/mm²[/LINE]
[LINE]Je Schraube|d = [VAR]d_Sr[/VAR] mm, l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm: min(R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR]; R[TIEF]ki,d[/TIEF] = [VAR]R_kid[/VAR]) = [VAR]R_Srd[/VAR] kN[/LINE]
[LINE]Wirksame Längen|l[TIEF]ef,1[/TIEF] = [VAR]Formel_lef1[/VAR] = [VAR]l_ef1[/VAR] mm, l[TIEF]ef,2[/TIEF] = [VAR]Formel_lef2[/VAR] = [VAR]l_ef2[/VAR] mm[/LINE]
[LINE]Querdruck|R[TIEF]1,90,d[/TIEF] = [VAR]R_190d[/VAR] kN, R[TIEF]2,90,d[/TIEF] = [VAR]R_290d[/VAR] kN, R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN[/LINE]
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
-- Modul0303 (frame corner): girder 12/40 at 15° roof pitch and column 12/40 (axis angles in degrees, edges parallel
-- to the axis), sizes in cm; corner variant A and service class 1 through the option boxes (InputTyp 2).
ALTER TABLE Tab_M0303_Controls ADD COLUMN DefaultValue TEXT;
ALTER TABLE Tab_M0303_Controls ADD COLUMN InputTyp INT;
INSERT INTO Tab_M0303_Controls (ControlName, Linked, DefaultValue) VALUES
 ('txt_bBinder','','12'),('txt_hBinder','','40'),('txt_AlfaFaserBinder','','15'),('txt_AlfaAussenBinder','','0'),('txt_AlfaInnenBinder','','0'),
 ('txt_bStuetze','','12'),('txt_hStuetze','','40'),('txt_AlfaFaserStuetze','','0'),('txt_AlfaAussenStuetze','','0'),('txt_AlfaInnenStuetze','','0'),
 ('txt_FKLBauteil1','','0'),('txt_MatBauteil1','','0'),('txt_FKLBauteil2','','0'),('txt_MatBauteil2','','0'),
 ('txt_Variante','','opt11A'),('txt_sVM','','0'),('txt_BetaSr','','30'),('txt_LKragarm','','0'),('txt_AlfaKragarm','','0'),
 ('txt_nd','','0'),('txt_L_ef','','300'),('txt_NKL','','opt_NKL1'),('txt_V_d','','0'),('txt_ALFA_XY','','0'),('txt_N_d','','0');
ALTER TABLE Tab_M0303_Controls ADD COLUMN MinDef DOUBLE; ALTER TABLE Tab_M0303_Controls ADD COLUMN MaxDef DOUBLE;
ALTER TABLE Tab_M0303_Controls ADD COLUMN MinDefInclude BOOLEAN; ALTER TABLE Tab_M0303_Controls ADD COLUMN MaxDefInclude BOOLEAN;
UPDATE Tab_M0303_Controls SET Linked = printf('T10-%02d', rowid), InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END,
 MinDef = CASE WHEN ControlName IN ('txt_nd','txt_N_d') THEN -1000 ELSE 0 END, MinDefInclude = CASE WHEN ControlName GLOB 'txt_[bh]*' THEN 0 ELSE 1 END,
 MaxDef = CASE WHEN ControlName = 'txt_ALFA_XY' THEN 360 WHEN ControlName LIKE 'txt_Alfa%' OR ControlName LIKE 'txt_Beta%' THEN 90 ELSE 1000 END, MaxDefInclude = 1;
-- Module defaults a catalogue screw passes with: Modul07 timber-timber at 45° needs t1 >= 12.5·d (VG 10) and
-- leaves 4.3 kN for permanent load; Modul12 end bearing needs the beam end 5 cm beyond the bearing for a1c = 10·d.
UPDATE Tab_M07_Controls SET DefaultValue = '13' WHERE ControlName = 'txt_t1';
UPDATE Tab_M07_Controls SET DefaultValue = '4' WHERE ControlName = 'txt_N_d';
UPDATE Tab_M12_Controls SET DefaultValue = '5' WHERE ControlName = 'txt_dl_Lager';

-- Main window: position panel and dialogs.
-- The position panel and the new-position dialog open with empty boxes (their rows' DefaultValue).
ALTER TABLE Tab_PosVer01_Controls ADD COLUMN DefaultValue TEXT DEFAULT '';
ALTER TABLE Tab_Dialog03_Controls ADD COLUMN DefaultValue TEXT DEFAULT '';
-- Drucken and Druckvorschau start disabled; a module form enables them once it has results.
UPDATE MELLENIA_Tab_MenuLanguage SET Enabled = 0 WHERE MenuItem IN ('MenuItem_0401','MenuItem_0402');

-- Modul01 form: captions, panel checks, position data.

-- Modul03 form: captions, panel checks.

-- Modul07 form: captions, panel checks.

-- Modul06 form: captions, panel checks; the screw boxes and the list of screw groups.
-- The tree writes "L=240mm" / "d=8.0mm" into txt_lSr / txt_dSr: text boxes, like type and head form.
UPDATE Tab_M06_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
-- dd_nVMGrp: the most screw groups the calculation may use; "auto" (value 0) leaves it to the geometry.
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES ('M06-cbox22', 'auto|1|2|3|4|5|6|7|8|9|10|', 'auto|1|2|3|4|5|6|7|8|9|10|');
-- Captions of frm_Modul06 (LabelInitialisieren): panels 1 members, 2 geometry and screw arrangement, 3 load,
-- 4 screw, 5 results. The slope of the secondary beam (txt_AlfaV) and the screw alignment (Panel21) are
-- hidden in this edition, so are the labels of txt_AlfaV; btn_P06 is no panel of the form.
INSERT INTO Tab_M06_Labels VALUES
 ('lab_t01head','M06-lab_t01head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('btn_P01','M06-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M06-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M06-btn_P03','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M06-btn_P04','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M06-btn_P05','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','TT-Keiner','TT-Keiner',0,0,'Microsoft Sans Serif',9,1,0),
 ('grp11','M06-grp11','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt11A','M06-opt11A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt11B','M06-opt11B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil1','M06-lab_MatBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil1','M06-lab_FKLBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M06-Breite','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M06-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11index','M06-HT','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M06-Hoehe','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12symbol','M06-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12index','M06-HT','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp12','M06-grp12','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil2','M06-lab_MatBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil2','M06-lab_FKLBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t13head','M06-Breite','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t13symbol','M06-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13index','M06-NT','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M06-Hoehe','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t14symbol','M06-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14index','M06-NT','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M06-grp21','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t21head','M06-lab_t21head','TT-Keiner',0,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21symbol','M06-alpha','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M06-V','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M06-Grad','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M06-lab_t22head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22symbol','M06-alpha','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M06-H','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M06-Grad','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt23A','M06-opt23A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt23B','M06-opt23B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp22','M06-grp22','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t23head','M06-lab_t23head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M06-n','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M06-Grp','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp23','M06-grp23','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21A','M06-opt21A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt21B','M06-opt21B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp24','M06-grp24','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22A','M06-opt22A','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt22B','M06-opt22B','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp_NKL','M06-grp_NKL','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL1','M06-opt_NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M06-opt_NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M06-opt_NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M06-grp_LED','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED1','optLED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M06-grp_Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M06-lab_t31head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M06-F','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M06-d','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M06-kN','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M06-lab_t41head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M06-lab_t42head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M06-lab_t43head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44head','M06-lab_t44head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
-- Texts of the captions, and of the lines of the report (M06-R-..., also used by Modul08).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M06-lab_t01head','* in Faserrichtung des Nebenträgers gemessen','* measured along the grain of the secondary beam'),
 ('M06-btn_P01','Bauteile','Members'),
 ('M06-btn_P02','Geometrie','Geometry'),
 ('M06-btn_P03','Belastung','Load'),
 ('M06-btn_P04','Schrauben','Screws'),
 ('M06-btn_P05','Ergebnisse','Results'),
 ('M06-grp11','Hauptträger','Main beam'),
 ('M06-opt11A','Träger','Beam'),
 ('M06-opt11B','Stütze','Column'),
 ('M06-grp12','Nebenträger','Secondary beam'),
 ('M06-lab_MatBauteil','Material :','Material:'),
 ('M06-lab_FKLBauteil','Festigkeitsklasse :','Strength class:'),
 ('M06-Breite','Breite','Width'),
 ('M06-Hoehe','Höhe','Height'),
 ('M06-b','b','b'),
 ('M06-h','h','h'),
 ('M06-HT','HT','MB'),
 ('M06-NT','NT','SB'),
 ('M06-cm','cm','cm'),
 ('M06-grp21','Anschlussgeometrie','Joint geometry'),
 ('M06-lab_t21head','Neigung Nebenträger','Slope of secondary beam'),
 ('M06-lab_t22head','Winkel Haupt-/Nebenträger','Angle main/secondary beam'),
 ('M06-alpha','α','α'),
 ('M06-V','V','V'),
 ('M06-H','H','H'),
 ('M06-Grad','°','°'),
 ('M06-opt23A','parallel zum NT','parallel to SB'),
 ('M06-opt23B','rechtwinklig zum HT','perpendicular to MB'),
 ('M06-grp22','Schraubengruppen','Screw groups'),
 ('M06-lab_t23head','Anzahl höchstens','Number at most'),
 ('M06-n','n','n'),
 ('M06-Grp','Grp','grp'),
 ('M06-grp23','Schraubenbild','Screw arrangement'),
 ('M06-opt21A','einzeln','single'),
 ('M06-opt21B','gekreuzt','crossed'),
 ('M06-grp24','Lagerung Hauptträger','Main beam support'),
 ('M06-opt22A','torsionssteif','torsionally rigid'),
 ('M06-opt22B','nicht torsionssteif','not torsionally rigid'),
 ('M06-grp_NKL','Nutzungsklasse','Service class'),
 ('M06-opt_NKL1','NKL 1','SC 1'),
 ('M06-opt_NKL2','NKL 2','SC 2'),
 ('M06-opt_NKL3','NKL 3','SC 3'),
 ('M06-grp_LED','Lasteinwirkungsdauer','Load duration'),
 ('M06-grp_Belastung','Belastung','Load'),
 ('M06-lab_t31head','Auflagerkraft','Support reaction'),
 ('M06-F','F','F'),
 ('M06-d','d','d'),
 ('M06-kN','kN','kN'),
 ('M06-lab_t41head','Schraubentyp','Screw type'),
 ('M06-lab_t42head','Kopfform','Head shape'),
 ('M06-lab_t43head','Durchmesser','Diameter'),
 ('M06-lab_t44head','Länge','Length'),
 ('M06-R-Norm','Nachweis nach','Design code'),
 ('M06-R-Verbindungsmittel','Verbindungsmittel','Fasteners'),
 ('M06-R-Einschraubwinkel','Einschraubwinkel HT/NT','Screw angle MB/SB'),
 ('M06-R-LageHT','Schraube im Hauptträger','Screw in main beam'),
 ('M06-R-LageNT','Schraube im Nebenträger','Screw in secondary beam'),
 ('M06-R-Abstaende','Abstände','Spacings'),
 ('M06-R-Kennwerte','Kennwerte der Schraube','Screw properties'),
 ('M06-R-Stahl','Stahltragfähigkeit','Steel capacity'),
 ('M06-R-Schraube1','Schraube HT-NT','Screw MB-SB'),
 ('M06-R-Schraube2','Schraube NT-HT','Screw SB-MB'),
 ('M06-R-Rd','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M06-R-VRd','Tragfähigkeit des Anschlusses','Capacity of the joint'),
 ('M06-R-Querzug','Querzug','Tension perpendicular to grain'),
 ('M06-R-QZja','Nachweis erforderlich','check required'),
 ('M06-R-QZnein','kein Nachweis erforderlich','no check required'),
 ('M06-R-QuerzugHT','Querzug Hauptträger','Tension perp. main beam'),
 ('M06-R-QuerzugNT','Querzug Nebenträger','Tension perp. secondary beam'),
 ('M06-R-Bearbeiter','Bearbeiter','Engineer');
-- Panel of each input box (continueCheck reads the panel button GrpIndex - 1; panel 4 is the screw): an
-- empty size, angle or load marks its box and keeps panels 4 and 5 disabled, an empty screw length (no screw
-- chosen in the tree) panel 5. Beams meet at an angle strictly between 0° and 180°.
ALTER TABLE Tab_M06_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M06_Controls ADD COLUMN MustInput BOOLEAN;
INSERT INTO Tab_M06_Controls (ControlName, Linked, DefaultValue, InputTyp) VALUES ('txt_nVMGrp', NULL, '', 0);
UPDATE Tab_M06_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_VarHT','txt_bHT','txt_hHT','txt_bNT','txt_hNT','txt_FKLBauteil1','txt_MatBauteil1','txt_FKLBauteil2','txt_MatBauteil2') THEN 1
 WHEN ControlName IN ('txt_AlfaV','txt_AlfaH','txt_AlfaSr','txt_SrBild','txt_HTLager','txt_nVMGrp') THEN 2
 WHEN ControlName IN ('txt_V_d','txt_LED','txt_NKL') THEN 3 ELSE 4 END,
 MustInput = ControlName IN ('txt_bHT','txt_hHT','txt_bNT','txt_hNT','txt_AlfaV','txt_AlfaH','txt_V_d','txt_lSr');
UPDATE Tab_M06_Controls SET MinDefInclude = 0, MaxDefInclude = 0 WHERE ControlName = 'txt_AlfaH';

-- Modul08 form: captions, panel checks; the screw boxes.
-- The tree writes "L=240mm" / "d=8.0mm" into txt_lSr / txt_dSr: text boxes, like type and head form. The
-- other module forms whose tree writes them the same way (set_SelectedTreeNodeIntoInfoBoxes) likewise.
UPDATE Tab_M08_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M01_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M03_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M07_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M10_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M12_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M13_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M14_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
-- Captions of frm_Modul08 (LabelInitialisieren): panels 1 beam, 2 notch, 3 load, 4 screws, 5 results. The
-- designer's captions stand where they name the box they head; the notch labels carry those of an opening (h_d,
-- a, h_ru) and a second "Trägerbreite" heads the height, so they name h_e, c, l_ε and ε here (under Eurocode the
-- form itself writes h_ef and x). Index labels without an index are hidden; btn_P06 is no panel of the form.
INSERT INTO Tab_M08_Labels VALUES
 ('btn_P01','M08-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M08-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M06-btn_P03','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M08-btn_P04','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M06-btn_P05','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','TT-Keiner','TT-Keiner',0,0,'Microsoft Sans Serif',9,1,0),
 ('grp_Traeger','M08-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatTraeger','M06-lab_MatBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLTraeger','M06-lab_FKLBauteil','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M08-lab_t11head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M06-b','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12head','M08-lab_t12head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12symbol','M06-h','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('grp_GeoAK','M08-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t21head','M08-lab_t21head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21symbol','M06-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M08-e','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M08-lab_t22head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22symbol','M08-c','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M08-lab_t23head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M08-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M08-eps','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M06-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M08-lab_t24head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t24symbol','M08-eps','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M06-Grad','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M06-grp_NKL','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL1','M06-opt_NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M06-opt_NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M06-opt_NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M06-grp_LED','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED1','optLED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M06-grp_Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M08-lab_t31head','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M06-V','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M08-Ed','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M06-kN','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M06-lab_t41head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M06-lab_t42head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M06-lab_t43head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44head','M06-lab_t44head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M08-btn_P01','Träger','Beam'),
 ('M08-btn_P02','Ausklinkung','Notch'),
 ('M08-btn_P04','Verstärkung','Reinforcement'),
 ('M08-lab_t11head','Trägerbreite','Beam width'),
 ('M08-lab_t12head','Trägerhöhe','Beam height'),
 ('M08-lab_t21head','Höhe am Auflager','Height at support'),
 ('M08-lab_t22head','Abstand Auflager - Ecke','Distance support - corner'),
 ('M08-lab_t23head','Länge des Anschnitts','Length of taper'),
 ('M08-lab_t24head','Neigung des Anschnitts','Angle of taper'),
 ('M08-e','e','e'),
 ('M08-c','c','c'),
 ('M08-l','l','l'),
 ('M08-eps','ε','ε'),
 ('M08-lab_t31head','Querkraft','Shear force'),
 ('M08-Ed','Ed','Ed'),
 ('M08-R-Querschnitt','Restquerschnitt','Residual section'),
 ('M08-R-Rd','Tragfähigkeit ohne Verstärkung','Capacity without reinforcement'),
 ('M08-R-maxRd','Tragfähigkeit mit Verstärkung','Capacity with reinforcement'),
 ('M08-R-Ft90','Querzugkraft','Tension perpendicular to grain');
-- The form's own checks of the notch height (TBoxM08TextChanged): their texts for the box's mark.
INSERT INTO Tab_ErrProvider (TextIndex, D, GB) VALUES
 (801,'Die Höhe am Auflager muss mindestens 0.3 h sein!','The height at the support must be at least 0.3 h!'),
 (802,'Die Höhe am Auflager muss kleiner als h sein!','The height at the support must be less than h!');
-- An empty size or load marks its box and keeps the later panels disabled; the result panel shows the
-- section without a screw as well (no screw is rated for every notch).
ALTER TABLE Tab_M08_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M08_Controls SET MustInput = ControlName IN ('txt_b','txt_h','txt_h_e','txt_c','txt_eps','txt_V_d');

-- Modul10 form: captions, panel checks. Symbols as in the calculation (DIN 1052 Queranschluss): b/h of the
-- beam, n rows of fasteners, h_1 from the unloaded edge to the top row, a_r between the outer fasteners along
-- the grain, a_1 between the rows, fastener d (mm) and penetration depth t, clear distance l_g to an adjacent
-- connection, F_90,d. Index labels without an index are hidden. Boxes per panel (GrpIndex), all required.
INSERT INTO Tab_M10_Labels VALUES
 ('btn_P01','M10-Traeger','M10-P01-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M10-Anschluss','M10-P02-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M10-Belastung','M10-P03-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M10-Verstaerkung','M10-P04-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M10-Ergebnisse','M10-P05-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp_Traeger','M10-Traeger','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatTraeger','M10-Material','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLTraeger','M10-FKL','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M10-b','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M10-Sym-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11index','M10-b','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M10-h','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12symbol','M10-Sym-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12index','M10-h','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_AnzahlBauteil','M10-Anschlussart','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_1s','M10-einseitig','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_2s','M10-zweiseitig','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_VMBild','M10-VMBild','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t21head','M10-n','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21symbol','M10-Sym-n','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M10-n','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M10-n','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M10-h1','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22symbol','M10-Sym-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M10-Idx-1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M10-ar','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M10-Sym-a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M10-Idx-r','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M10-a1','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t24symbol','M10-Sym-a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','M10-Idx-1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_AnschlussTyp','M10-VM','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t25head','M10-dVM','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t25symbol','M10-Sym-d','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t25index','M10-dVM','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t25unit','M10-mm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26head','M10-tVM','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t26symbol','M10-Sym-t','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26index','M10-tVM','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_VMGrp','M10-Nachbar','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t27head','M10-lg','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t27symbol','M10-Sym-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27index','M10-Idx-g','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27unit','M10-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M10-Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t31head','M10-F90d','M10-F90d-TT',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M10-Sym-F','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M10-Idx-90d','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M10-kN','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M10-NKL','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_NKL1','M10-NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M10-NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M10-NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M10-LED','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_LED1','optLED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M10-SrTyp','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M10-Kopfform','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M10-dSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44head','M10-lSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M10-Traeger','Träger','Beam'),
 ('M10-Anschluss','Anschluss','Connection'),
 ('M10-Belastung','Belastung','Load'),
 ('M10-Verstaerkung','Verstärkung','Reinforcement'),
 ('M10-Ergebnisse','Ergebnisse','Results'),
 ('M10-P01-TT','Material und Querschnitt des Trägers','Material and cross-section of the beam'),
 ('M10-P02-TT','Verbindungsmittelbild und Verbindungsmittel des Queranschlusses','Fastener arrangement and fasteners of the connection'),
 ('M10-P03-TT','Anschlusskraft, Nutzungsklasse und Lasteinwirkungsdauer','Connection force, service class and load duration'),
 ('M10-P04-TT','Schraube der Querzugverstärkung wählen','Choose the reinforcing screw'),
 ('M10-P05-TT','Nachweis der Querzugverstärkung','Design check of the reinforcement'),
 ('M10-Material','Material :','Material:'),
 ('M10-FKL','Festigkeitsklasse :','Strength class:'),
 ('M10-b','Trägerbreite','Beam width'),
 ('M10-h','Trägerhöhe','Beam depth'),
 ('M10-Anschlussart','Anschlussart','Type of connection'),
 ('M10-einseitig','einseitiger Anschluss','one-sided connection'),
 ('M10-zweiseitig','beidseitiger Anschluss','two-sided connection'),
 ('M10-VMBild','Verbindungsmittelbild','Fastener arrangement'),
 ('M10-n','Anzahl der Verbindungsmittelreihen','Number of fastener rows'),
 ('M10-h1','Abstand der obersten Reihe vom unbelasteten Rand','Distance of the top row from the unloaded edge'),
 ('M10-ar','Abstand der äußeren VM in Faserrichtung','Distance of the outer fasteners along the grain'),
 ('M10-a1','Abstand der Verbindungsmittelreihen','Spacing of the fastener rows'),
 ('M10-VM','Verbindungsmittel','Fasteners'),
 ('M10-dVM','Durchmesser','Diameter'),
 ('M10-tVM','Einbindetiefe','Penetration depth'),
 ('M10-Nachbar','Benachbarter Anschluss','Adjacent connection'),
 ('M10-lg','Lichter Abstand','Clear distance'),
 ('M10-F90d','Anschlusskraft','Connection force'),
 ('M10-F90d-TT','Anschlusskraft rechtwinklig zur Faser (Bemessungswert)','Connection force perpendicular to the grain (design value)'),
 ('M10-NKL','Nutzungsklasse','Service class'),
 ('M10-NKL1','1','1'),
 ('M10-NKL2','2','2'),
 ('M10-NKL3','3','3'),
 ('M10-LED','Lasteinwirkungsdauer','Load duration'),
 ('M10-SrTyp','Schraubentyp','Screw type'),
 ('M10-Kopfform','Kopfform','Head form'),
 ('M10-dSr','Durchmesser','Diameter'),
 ('M10-lSr','Länge','Length'),
 ('M10-Sym-b','b','b'),
 ('M10-Sym-h','h','h'),
 ('M10-Sym-n','n','n'),
 ('M10-Sym-a','a','a'),
 ('M10-Sym-d','d','d'),
 ('M10-Sym-t','t','t'),
 ('M10-Sym-l','l','l'),
 ('M10-Sym-F','F','F'),
 ('M10-Idx-1','1','1'),
 ('M10-Idx-r','r','r'),
 ('M10-Idx-g','g','g'),
 ('M10-Idx-90d','90,d','90,d'),
 ('M10-cm','cm','cm'),
 ('M10-mm','mm','mm'),
 ('M10-kN','kN','kN');
-- Messages of the form's own checks of the fastener rows and the penetration depth.
INSERT INTO Tab_ErrProvider (TextIndex, D, GB) VALUES
 (1001,'h1 muss kleiner als die Trägerhöhe h sein!','h1 must be less than the beam depth h!'),
 (1002,'Die Verbindungsmittelreihen müssen im Träger liegen: h1 + (n - 1) · a1 < h!','The fastener rows must lie within the beam: h1 + (n - 1) · a1 < h!'),
 (1004,'Für a/h ≥ 0,7 (a = h - h1) ist kein Querzugnachweis erforderlich!','For a/h ≥ 0.7 (a = h - h1) no check of tension perpendicular to the grain is required!'),
 (1005,'Die Einbindetiefe t darf nicht größer als die Trägerbreite b sein!','The penetration depth t must not exceed the beam width b!');
-- Nachweis_M10_ForAllScrews: the top row too close to the loaded edge for loads that are not short-term.
INSERT INTO Tab_MessageBox VALUES (11001,1,'MSG-T-Hinweis',48,0,'MSG11001');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('MSG11001','Anschlüsse mit a/h < 0,2 (a = h - h1) dürfen nur kurze Lasteinwirkung aufnehmen. Keine Schraube ist geeignet.','Connections with a/h < 0.2 (a = h - h1) may only carry short-term loads. No screw is suitable.');
ALTER TABLE Tab_M10_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M10_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M10_Controls SET MustInput = 1, GrpIndex = CASE
 WHEN ControlName IN ('txt_b','txt_h','txt_Mat','txt_FKL') THEN 1
 WHEN ControlName IN ('txt_V_d','txt_LED','txt_NKL') THEN 3
 WHEN ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN 4 ELSE 2 END;
-- The screw's diameter and length boxes hold the tree's text ("d=8.0mm", "L=240mm").
UPDATE Tab_M10_Controls SET InputTyp = 1 WHERE ControlName IN ('txt_dSr','txt_lSr');
-- A connection force of 0 leaves no screw to count (n_ef = 0).
UPDATE Tab_M10_Controls SET MinDefInclude = 0 WHERE ControlName = 'txt_V_d';

-- Modul12 form: captions, panel checks. Symbols as in the calculation and its report: beam b/h, support
-- b_A/l_A, end support (LagerTyp 1, beam end dl_A beyond the support) or intermediate support (2), distance
-- l_1 to the adjacent load, V_d (the form shows E,d under the Eurocode). Boxes per panel (GrpIndex); dl_A and
-- l_1 may stay empty (the form clears dl_A of an intermediate support, an empty l_1 counts as no load).
INSERT INTO Tab_M12_Labels VALUES
 ('btn_P01','M12-Traeger','M12-P01-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M12-Auflager','M12-P02-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M12-Belastung','M12-P03-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M12-Verstaerkung','M12-P04-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M12-Ergebnisse','M12-P05-TT',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp11','M12-Traeger','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_MatBauteil1','M12-Material','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_FKLBauteil1','M12-FKL','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11head','M12-bT','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t11symbol','M12-Sym-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11index','M12-bT','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M12-hT','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t12symbol','M12-Sym-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12index','M12-hT','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M12-Auflager','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t21head','M12-bLager','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t21symbol','M12-Sym-b','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M12-Idx-A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M12-lLager','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t22symbol','M12-Sym-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M12-Idx-A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21A','M12-Endauflager','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21B','M12-Zwischenauflager','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M12-dlLager','M12-dlLager-TT',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t23symbol','M12-Sym-dl','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M12-Idx-A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp22','M12-Nachbarlast','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t24head','M12-l1','M12-l1-TT',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t24symbol','M12-Sym-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','M12-Idx-1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M12-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M12-Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t31head','M12-Vd','TT-Keiner',1,1,'Microsoft Sans Serif',8,0,0),
 ('lab_t31symbol','M12-Sym-V','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M12-Idx-d','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M12-kN','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M12-NKL','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_NKL1','M12-NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M12-NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M12-NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M12-LED','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('opt_LED1','optLED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','optLED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','optLED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','optLED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','optLED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M12-SrTyp','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M12-Kopfform','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M12-dSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44head','M12-lSr','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M12-Traeger','Träger','Beam'),
 ('M12-Auflager','Auflager','Support'),
 ('M12-Belastung','Belastung','Load'),
 ('M12-Verstaerkung','Verstärkung','Reinforcement'),
 ('M12-Ergebnisse','Ergebnisse','Results'),
 ('M12-P01-TT','Material und Querschnitt des Trägers','Material and cross-section of the beam'),
 ('M12-P02-TT','Auflager und benachbarte Last','Support and adjacent load'),
 ('M12-P03-TT','Auflagerkraft, Nutzungsklasse und Lasteinwirkungsdauer','Support force, service class and load duration'),
 ('M12-P04-TT','Schraube der Auflagerverstärkung wählen','Choose the reinforcing screw'),
 ('M12-P05-TT','Nachweis der Auflagerverstärkung','Design check of the reinforced support'),
 ('M12-Material','Material :','Material:'),
 ('M12-FKL','Festigkeitsklasse :','Strength class:'),
 ('M12-bT','Trägerbreite','Beam width'),
 ('M12-hT','Trägerhöhe','Beam depth'),
 ('M12-bLager','Auflagerbreite','Support width'),
 ('M12-lLager','Auflagerlänge','Support length'),
 ('M12-Endauflager','Endauflager','End support'),
 ('M12-Zwischenauflager','Zwischenauflager','Intermediate support'),
 ('M12-dlLager','Trägerüberstand','Beam overhang'),
 ('M12-dlLager-TT','Überstand des Trägerendes über das Endauflager','Length of the beam end beyond the end support'),
 ('M12-Nachbarlast','Benachbarte Last','Adjacent load'),
 ('M12-l1','Abstand zur nächsten Last','Distance to the next load'),
 ('M12-l1-TT','Leer: keine benachbarte Last','Empty: no adjacent load'),
 ('M12-Vd','Auflagerkraft','Support force'),
 ('M12-NKL','Nutzungsklasse','Service class'),
 ('M12-NKL1','1','1'),
 ('M12-NKL2','2','2'),
 ('M12-NKL3','3','3'),
 ('M12-LED','Lasteinwirkungsdauer','Load duration'),
 ('M12-SrTyp','Schraubentyp','Screw type'),
 ('M12-Kopfform','Kopfform','Head form'),
 ('M12-dSr','Durchmesser','Diameter'),
 ('M12-lSr','Länge','Length'),
 ('M12-Sym-b','b','b'),
 ('M12-Sym-h','h','h'),
 ('M12-Sym-l','l','l'),
 ('M12-Sym-dl','dl','dl'),
 ('M12-Sym-V','V','V'),
 ('M12-Idx-A','A','A'),
 ('M12-Idx-1','1','1'),
 ('M12-Idx-d','d','d'),
 ('M12-cm','cm','cm'),
 ('M12-kN','kN','kN');
ALTER TABLE Tab_M12_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M12_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M12_Controls SET MustInput = CASE WHEN ControlName IN ('txt_dl_Lager','txt_l1') THEN 0 ELSE 1 END, GrpIndex = CASE
 WHEN ControlName IN ('txt_bT','txt_hT','txt_MatBauteil1','txt_FKLBauteil1') THEN 1
 WHEN ControlName IN ('txt_V_d','txt_LED','txt_NKL') THEN 3
 WHEN ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN 4 ELSE 2 END;
-- The screw's diameter and length boxes hold the tree's text ("d=10.0mm", "L=200mm").
UPDATE Tab_M12_Controls SET InputTyp = 1 WHERE ControlName IN ('txt_dSr','txt_lSr');

-- Modul13 form: captions, panel checks.

-- Modul14 form: captions, panel checks.

-- Modul0303 form: captions (German/English), panel checks, results and report.
-- Captions of every label, group, option, check box and panel button; the option groups grp41/grp42 have no
-- use in the form and stay hidden. The row labels take the heading as tooltip.
INSERT INTO Tab_M0303_Labels (ControlName, TextIndex, TextIndexToolTip, Visible, Enable, Font, Size, Bold, Italic) VALUES
 ('btn_P01','M0303-P01','M0303-P01',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M0303-P02','M0303-P02',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M0303-P03','M0303-P03',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M0303-P04','M0303-P04',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M0303-P05','M0303-P05',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','M0303-P06','M0303-P06',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp11','M0303-grp11','M0303-grp11',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp12','M0303-grp12','M0303-grp12',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp21','M0303-grp21','M0303-grp21',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp22','M0303-grp22','M0303-grp22',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp23','M0303-grp23','M0303-grp23',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp31','M0303-grp31','M0303-grp31',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp32','M0303-grp32','M0303-grp32',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp_NKL','M0303-grp_NKL','M0303-grp_NKL',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp43','M0303-grp43','M0303-grp43',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp51','M0303-grp51','M0303-grp51',1,1,'Microsoft Sans Serif',9,1,0),
 ('grp41','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',9,1,0),
 ('grp42','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',9,1,0),
 ('opt11A','M0303-opt11A','M0303-opt11A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11B','M0303-opt11B','M0303-opt11B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11C','M0303-opt11C','M0303-opt11C',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11D','M0303-opt11D','M0303-opt11D',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt16A','M0303-opt16A','M0303-opt16A',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt16B','M0303-opt16B','M0303-opt16B',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt41a','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt41b','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt41c','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt42a','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt42b','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt42c','M0303-leer','M0303-leer',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL1','M0303-opt_NKL1','M0303-opt_NKL1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M0303-opt_NKL2','M0303-opt_NKL2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M0303-opt_NKL3','M0303-opt_NKL3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('CHECKBOX_Kragarm','M0303-Kragarm','M0303-Kragarm',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('CHECKBOX_BinderFix','M0303-BinderFix','M0303-BinderFix',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('CHECKBOX_StuetzeFix','M0303-StuetzeFix','M0303-StuetzeFix',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11head','M0303-t11head','M0303-t11head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M0303-t12head','M0303-t12head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13head','M0303-t13head','M0303-t13head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M0303-t14head','M0303-t14head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_MatBauteil1','M0303-Mat','M0303-Mat',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_FKLBauteil1','M0303-FKL','M0303-FKL',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_MatBauteil2','M0303-Mat','M0303-Mat',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_FKLBauteil2','M0303-FKL','M0303-FKL',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15head','M0303-t15head','M0303-t15head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15symbol','M0303-sym-s','M0303-t15head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t15index','M0303-idx-VM','M0303-t15head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t15unit','M0303-unit-cm','M0303-t15head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16head','M0303-t16head','M0303-t16head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16symbol','M0303-sym-beta','M0303-t16head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t16index','M0303-idx-Sr','M0303-t16head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t16unit','M0303-unit-Grad','M0303-t16head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21head','M0303-t21head','M0303-t21head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21symbol','M0303-sym-b','M0303-t21head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t21index','M0303-idx-1','M0303-t21head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t21unit','M0303-unit-cm','M0303-t21head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M0303-t22head','M0303-t22head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22symbol','M0303-sym-h','M0303-t22head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t22index','M0303-idx-1','M0303-t22head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t22unit','M0303-unit-cm','M0303-t22head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M0303-t23head','M0303-t23head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23symbol','M0303-sym-alfa','M0303-t23head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t23index','M0303-idx-1','M0303-t23head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t23unit','M0303-unit-Grad','M0303-t23head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M0303-t24head','M0303-t24head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24symbol','M0303-sym-alfa','M0303-t24head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t24index','M0303-idx-i','M0303-t24head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t24unit','M0303-unit-Grad','M0303-t24head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t25head','M0303-t25head','M0303-t25head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t25symbol','M0303-sym-alfa','M0303-t25head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t25index','M0303-idx-a','M0303-t25head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t25unit','M0303-unit-Grad','M0303-t25head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26head','M0303-t26head','M0303-t26head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26symbol','M0303-sym-l','M0303-t26head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t26index','M0303-idx-K','M0303-t26head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t26unit','M0303-unit-cm','M0303-t26head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27head','M0303-t27head','M0303-t27head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27symbol','M0303-sym-alfa','M0303-t27head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t27index','M0303-idx-K','M0303-t27head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t27unit','M0303-unit-Grad','M0303-t27head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M0303-t31head','M0303-t31head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31symbol','M0303-sym-b','M0303-t31head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t31index','M0303-idx-2','M0303-t31head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t31unit','M0303-unit-cm','M0303-t31head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M0303-t32head','M0303-t32head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32symbol','M0303-sym-h','M0303-t32head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t32index','M0303-idx-2','M0303-t32head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t32unit','M0303-unit-cm','M0303-t32head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33head','M0303-t33head','M0303-t33head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33symbol','M0303-sym-alfa','M0303-t33head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t33index','M0303-idx-2','M0303-t33head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t33unit','M0303-unit-Grad','M0303-t33head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34head','M0303-t34head','M0303-t34head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t34symbol','M0303-sym-alfa','M0303-t34head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t34index','M0303-idx-a','M0303-t34head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t34unit','M0303-unit-Grad','M0303-t34head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35head','M0303-t35head','M0303-t35head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t35symbol','M0303-sym-alfa','M0303-t35head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t35index','M0303-idx-i','M0303-t35head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t35unit','M0303-unit-Grad','M0303-t35head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t36head','M0303-t36head','M0303-t36head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t36symbol','M0303-sym-N','M0303-t36head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t36index','M0303-idx-d','M0303-t36head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t36unit','M0303-unit-kN','M0303-t36head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t37head','M0303-t37head','M0303-t37head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t37symbol','M0303-sym-l','M0303-t37head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t37index','M0303-idx-ef','M0303-t37head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t37unit','M0303-unit-cm','M0303-t37head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M0303-t41head','M0303-t41head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41symbol','M0303-sym-V','M0303-t41head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t41index','M0303-idx-d','M0303-t41head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t41unit','M0303-unit-kN','M0303-t41head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M0303-t42head','M0303-t42head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42symbol','M0303-sym-alfa','M0303-t42head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t42index','M0303-idx-xy','M0303-t42head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t42unit','M0303-unit-Grad','M0303-t42head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M0303-t43head','M0303-t43head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43symbol','M0303-sym-N','M0303-t43head',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t43index','M0303-idx-d','M0303-t43head',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t43unit','M0303-unit-kN','M0303-t43head',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_17','M0303-Lab5_17','M0303-Lab5_17',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('Lab5_18','M0303-Lab5_18','M0303-Lab5_18',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('Lab5_19','M0303-Lab5_19','M0303-Lab5_19',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('Lab5_11','M0303-sym-N','M0303-sym-N',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_12','M0303-sym-V','M0303-sym-V',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_13','M0303-sym-M','M0303-sym-M',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_14','M0303-sym-N','M0303-sym-N',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_15','M0303-sym-V','M0303-sym-V',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_16','M0303-sym-M','M0303-sym-M',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('Lab5_10','M0303-Lab5_10','M0303-Lab5_19',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab5_041','M0303-Tab-kN','M0303-Tab-kN',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab5_051','M0303-Tab-kN','M0303-Tab-kN',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab5_061','M0303-Tab-kNm','M0303-Tab-kNm',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_071','M0303-Tab-kN','M0303-Tab-kN',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_081','M0303-Tab-kN','M0303-Tab-kN',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Label1','M0303-Tab-kNm','M0303-Tab-kNm',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_01','M0303-LF1','M0303-LF1',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_02','M0303-LF2','M0303-LF2',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_03','M0303-LF3','M0303-LF3',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_04','M0303-LF4','M0303-LF4',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_05','M0303-LF5','M0303-LF5',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_06','M0303-LF6','M0303-LF6',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_07','M0303-LF7','M0303-LF7',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_08','M0303-LF8','M0303-LF8',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('Lab5_09','M0303-LF9','M0303-LF9',1,1,'Microsoft Sans Serif',8.25,0,0);
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M0303-P01','Eckvariante','Corner type'),
 ('M0303-P02','Binder','Beam'),
 ('M0303-P03','Stütze','Column'),
 ('M0303-P04','Belastung','Loading'),
 ('M0303-P05','Lastfälle','Load cases'),
 ('M0303-P06','Ergebnis','Results'),
 ('M0303-leer','',''),
 ('M0303-grp11','Eckvariante','Corner type'),
 ('M0303-grp12','Verbindungsmittel','Fasteners'),
 ('M0303-grp21','Binder','Beam'),
 ('M0303-grp22','Neigungen und Kragarm','Slopes and cantilever'),
 ('M0303-grp23','Querschnitt','Cross-section'),
 ('M0303-grp31','Stütze','Column'),
 ('M0303-grp32','Stabilität','Stability'),
 ('M0303-grp_NKL','Nutzungsklasse','Service class'),
 ('M0303-grp43','Einwirkung','Action'),
 ('M0303-grp51','Lastfälle (Bemessungswerte)','Load cases (design values)'),
 ('M0303-opt11A','Variante A','Type A'),
 ('M0303-opt11B','Variante B','Type B'),
 ('M0303-opt11C','Variante C','Type C'),
 ('M0303-opt11D','Variante D','Type D'),
 ('M0303-opt16A','nicht vorgebohrt','not predrilled'),
 ('M0303-opt16B','vorgebohrt','predrilled'),
 ('M0303-opt_NKL1','NKL 1','SC 1'),
 ('M0303-opt_NKL2','NKL 2','SC 2'),
 ('M0303-opt_NKL3','NKL 3','SC 3'),
 ('M0303-Kragarm','Kragarm','Cantilever'),
 ('M0303-BinderFix','Binderquerschnitt vorgegeben','Beam section given'),
 ('M0303-StuetzeFix','Stützenquerschnitt vorgegeben','Column section given'),
 ('M0303-t11head','Vollgewindeschrauben unter 30° zur Faser','Fully threaded screws at 30° to the grain'),
 ('M0303-t12head','in Zug-/Druckplatten innen und außen','in tension/compression plates inside and outside'),
 ('M0303-t13head','Rand- und Schraubenabstand 5·d','Edge distance and spacing 5·d'),
 ('M0303-t14head','Vorbohren:','Predrilling:'),
 ('M0303-Mat','Material :','Material :'),
 ('M0303-FKL','Festigkeitsklasse :','Strength class :'),
 ('M0303-t15head','Setztiefe','Setting depth'),
 ('M0303-sym-s','s','s'),
 ('M0303-idx-VM','VM','VM'),
 ('M0303-unit-cm','cm','cm'),
 ('M0303-t16head','Einschraubwinkel','Screw angle'),
 ('M0303-sym-beta','β','β'),
 ('M0303-idx-Sr','Sr','Sr'),
 ('M0303-unit-Grad','°','°'),
 ('M0303-t21head','Breite','Width'),
 ('M0303-sym-b','b','b'),
 ('M0303-idx-1','1','1'),
 ('M0303-t22head','Höhe','Depth'),
 ('M0303-sym-h','h','h'),
 ('M0303-t23head','Neigung der Binderachse','Slope of beam axis'),
 ('M0303-sym-alfa','α','α'),
 ('M0303-t24head','Winkel Innenrand','Angle of inner edge'),
 ('M0303-idx-i','i','i'),
 ('M0303-t25head','Winkel Außenrand','Angle of outer edge'),
 ('M0303-idx-a','a','a'),
 ('M0303-t26head','Länge Kragarm','Cantilever length'),
 ('M0303-sym-l','l','l'),
 ('M0303-idx-K','K','K'),
 ('M0303-t27head','Neigung Kragarm','Cantilever slope'),
 ('M0303-t31head','Breite','Width'),
 ('M0303-idx-2','2','2'),
 ('M0303-t32head','Höhe','Depth'),
 ('M0303-t33head','Neigung der Stützenachse','Slope of column axis'),
 ('M0303-t34head','Winkel Außenrand','Angle of outer edge'),
 ('M0303-t35head','Winkel Innenrand','Angle of inner edge'),
 ('M0303-t36head','Normalkraft Stütze','Column axial force'),
 ('M0303-sym-N','N','N'),
 ('M0303-idx-d','d','d'),
 ('M0303-unit-kN','kN','kN'),
 ('M0303-t37head','Knicklänge','Buckling length'),
 ('M0303-idx-ef','ef','ef'),
 ('M0303-t41head','Querkraft','Shear force'),
 ('M0303-sym-V','V','V'),
 ('M0303-t42head','Kraftrichtung','Direction of force'),
 ('M0303-idx-xy','xy','xy'),
 ('M0303-t43head','Normalkraft','Axial force'),
 ('M0303-Lab5_17','Schnittgrößen links','Internal forces left'),
 ('M0303-Lab5_18','Schnittgrößen rechts','Internal forces right'),
 ('M0303-Lab5_19','Lasteinwirkungsdauer','Load duration'),
 ('M0303-sym-M','M','M'),
 ('M0303-Lab5_10','KLED','LDC'),
 ('M0303-Tab-kN','[kN]','[kN]'),
 ('M0303-Tab-kNm','[kNm]','[kNm]'),
 ('M0303-LF1','LF 1','LC 1'),
 ('M0303-LF2','LF 2','LC 2'),
 ('M0303-LF3','LF 3','LC 3'),
 ('M0303-LF4','LF 4','LC 4'),
 ('M0303-LF5','LF 5','LC 5'),
 ('M0303-LF6','LF 6','LC 6'),
 ('M0303-LF7','LF 7','LC 7'),
 ('M0303-LF8','LF 8','LC 8'),
 ('M0303-LF9','LF 9','LC 9');
-- Panel of each input box (continueCheck reads the panel button GrpIndex - 1); every number box must be filled.
ALTER TABLE Tab_M0303_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M0303_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M0303_Controls SET MustInput = (InputTyp = 0), GrpIndex = CASE
 WHEN ControlName IN ('txt_Variante','txt_sVM','txt_BetaSr') THEN 1
 WHEN ControlName LIKE '%Binder%' OR ControlName LIKE '%Bauteil1' OR ControlName LIKE '%Kragarm' THEN 2
 WHEN ControlName LIKE '%Stuetze%' OR ControlName LIKE '%Bauteil2' OR ControlName IN ('txt_nd','txt_L_ef') THEN 3 ELSE 4 END;
-- Result panel and report of the corner: inputs, lever arm and screws of the inner and outer plate
-- (StatikM0303_Ausgabe.set_OutputVariablesM0303); the print path reads the same content from Modul0303.xml.
INSERT INTO Tab_TextCodeForOutput (TextKey, TextCode) SELECT column1, '[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul0303[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=10[/FONT]Nachweis nach|[VAR]CodeTimber[/VAR][/LINE]
[LINE]Eckvariante|[VAR]Variante[/VAR][/LINE]
[LINE]Binder|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm, Neigung [VAR]Alfa1[/VAR] °[/LINE]
[LINE]Stütze|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE]Nutzungsklasse|[VAR]NKL[/VAR][/LINE]
[LINE]Erforderlicher Hebelarm|[VAR]xM_eff[/VAR] cm[/LINE]
[LINE]Schrauben Zug-/Druckplatte innen|[VAR]nZD_Innen[/VAR][/LINE]
[LINE]Schrauben Zug-/Druckplatte außen|[VAR]nZD_Aussen[/VAR][/LINE]
[/PARA]' FROM (VALUES ('M0303-D-DIN1052-08'), ('M0303-D-EC'));

-- Modul0601 form: captions, panel checks.
