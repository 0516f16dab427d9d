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
 (10101,1,'MSG-T-Hinweis',64,0,'MSG10101'),(10102,1,'MSG-T-Hinweis',64,0,'MSG10102'),
 (10103,1,'MSG-T-Hinweis',48,0,'MSG10103'),(10104,1,'MSG-T-Hinweis',48,0,'MSG10104');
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
 ('MSG10103','Der Schubnachweis am Rand ist mit keinem Hebelarm erfüllbar.','The shear check at the edge cannot be met with any lever arm.'),
 ('MSG10104','Keine Schraube der Liste passt in die Stützenhöhe.','No screw of the list fits the column height.'),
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
('M01-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=10,BOLD[/FONT][LDIS]2[/LDIS][VAR]HeadLine1[/VAR], [VAR]HeadLine2[/VAR][/LINE]
[TAB][COL]20/% L,30/% L,20/% L,30/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=7[/FONT][LDIS]0[/LDIS][TXTID]M01-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR]|[TXTID]M01-R-Lasten[/TXTID]|[VAR]CodeLoads[/VAR][/LINE]
[LINE][TXTID]M01-t26[/TXTID]|[VAR]DachForm[/VAR]|[TXTID]M01-t21[/TXTID]|[VAR]DN[/VAR] °[/LINE]
[LINE][TXTID]M01-t25[/TXTID]|[VAR]H[/VAR] m|[TXTID]M01-t22[/TXTID]|[VAR]eSp[/VAR] cm[/LINE]
[LINE][TXTID]M01-t23[/TXTID]|[VAR]lSp[/VAR] m|[TXTID]M01-t24[/TXTID]|[VAR]A[/VAR] m²[/LINE]
[LINE][VAR]TEXT_WLZ[/VAR]|[VAR]WLZ[/VAR]|[VAR]TEXT_Standortsituation[/VAR]|[VAR]Standortsituation[/VAR][VAR]UNIT_WIND[/VAR][/LINE]
[LINE][TXTID]M01-t35[/TXTID]|[VAR]DefSchnee[/VAR][VAR]ZusatzSchnee[/VAR]|[TXTID]M01-R-Gelaende[/TXTID]|[VAR]HuNN[/VAR] m[/LINE]
[LINE][TXTID]M01-grp32[/TXTID]|[VAR]s0[/VAR] N/m²|[TXTID]M01-t31[/TXTID]|[VAR]g[/VAR] N/m², [VAR]gText[/VAR][/LINE]
[LINE][TXTID]M01-grp43[/TXTID]|[VAR]GL_Text[/VAR] mm[VAR]Mat_GL[/VAR]|[TXTID]M01-grp42[/TXTID]|[VAR]tUK[/VAR] mm[/LINE]
[IF]Druckfest[IS]TRUE[THEN][LINE][TXTID]M01-R-EModul[/TXTID]|[VAR]EDae[/VAR] N/mm²|[TXTID]M01-R-Spannung10[/TXTID]|[VAR]Sig10Dae[/VAR] N/mm²[/LINE][/IF]
[LINE][TXTID]M01-t49[/TXTID]|[VAR]SrWinkel[/VAR] °|[TXTID]M01-R-Anordnung[/TXTID]|[VAR]VarID[/VAR][/LINE]
[LINE][TXTID]M01-R-eSr[/TXTID]|[VAR]eSr[/VAR] cm|[TXTID]M01-R-GeneigtSenkrecht[/TXTID]|[VAR]nSr60[/VAR] / [VAR]nSr90[/VAR][/LINE]
[LINE][TXTID]M01-R-nSr[/TXTID]|[VAR]nSr[/VAR]|[TXTID]M01-R-GL[/TXTID]|[VAR]lfdmGL[/VAR] m[/LINE]
[TAB][COL]20/% L,80/% L[/COL][/TAB]
[LINE][TXTID]M01-grp41[/TXTID]|[VAR]NameDae[/VAR], d = [VAR]dDae[/VAR] mm[/LINE]
[LINE][TXTID]M01-R-VM[/TXTID]|[VAR]Schraube60[/VAR] [VAR]ArtNr[/VAR] [VAR]ZulNr[/VAR][/LINE]
[/PARA]'),
('M03-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul03[/TXTID][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=7[/FONT][LDIS]2[/LDIS][TXTID]M03-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [TXTID]M03-grp11[/TXTID] [VAR]Schnittigkeit[/VAR], [TXTID]M03-lab_t24head[/TXTID] [VAR]ALFA1[/VAR]°, [TXTID]M03-R-KraftZurFaser[/TXTID] [VAR]ALFA2[/VAR]°[/LINE]
[LINE][VAR]BT1_HL[/VAR]|[VAR]Mat1[/VAR] [VAR]FKL1[/VAR], t = [VAR]t1[/VAR] cm, [TXTID]M03-R-KFW[/TXTID] [VAR]KFW1[/VAR]°, k[TIEF]mod[/TIEF] = [VAR]k_mod1[/VAR][/LINE]
[IF]Mat_BT2[IS]H[THEN][LINE][VAR]BT2_HL[/VAR]|[VAR]Mat2[/VAR] [VAR]FKL2[/VAR], t = [VAR]t2[/VAR] cm, [TXTID]M03-R-KFW[/TXTID] [VAR]KFW2[/VAR]°, k[TIEF]mod[/TIEF] = [VAR]k_mod2[/VAR][/LINE][ELSE][LINE][VAR]BT2_HL[/VAR]|[VAR]StGuete[/VAR], t = [VAR]tSt[/VAR] mm, f[TIEF]y,k[/TIEF] = [VAR]f_yk[/VAR] kN/cm², V[TIEF]l,R,d[/TIEF] = [VAR]V_lRd[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M03-R-NutzungEinwirkungen[/TXTID]|[TXTID]M03-grp_NKL[/TXTID] [VAR]NKL[/VAR], [VAR]LED[/VAR], k[TIEF]mod[/TIEF] = [VAR]k_mod_ges[/VAR]; F[TIEF]l,Ed[/TIEF] = [VAR]V_d[/VAR] kN, F[TIEF]ax,Ed[/TIEF] = [VAR]N_d[/VAR] kN[/LINE]
[LINE][TXTID]M03-R-VM[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M03-R-Einbau[/TXTID]|[VAR]Text_vorgebohrt[/VAR], [TXTID]M03-R-Setztiefe[/TXTID] [VAR]s_VM[/VAR] cm[/LINE]
[LINE][TXTID]M03-R-Lochleibung[/TXTID]|f[TIEF]h,1,k[/TIEF] = [VAR]f_h1k[/VAR], f[TIEF]h,1,d[/TIEF] = [VAR]f_h1d[/VAR][IF]Mat_BT2[IS]H[THEN], f[TIEF]h,2,k[/TIEF] = [VAR]f_h2k[/VAR], f[TIEF]h,2,d[/TIEF] = [VAR]f_h2d[/VAR][/IF] kN/cm²[/LINE]
[LINE][TXTID]M03-R-MyAx[/TXTID]|M[TIEF]y,k[/TIEF] = [VAR]M_yk[/VAR] kNcm, M[TIEF]y,d[/TIEF] = [VAR]M_yd[/VAR] kNcm; R[TIEF]ax,k[/TIEF] = [VAR]R_axk_0[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN[/LINE]
[LINE][TXTID]M03-R-Rd[/TXTID]|R[TIEF]d[/TIEF] = [VAR]R_d[/VAR] kN (ΔR[TIEF]d[/TIEF] = [VAR]dR_d[/VAR] kN)[/LINE]
[LINE][TXTID]M03-R-Eta[/TXTID]|[TXTID]M03-R-Abscheren[/TXTID] [VAR]Flad_ZU_Rlad[/VAR][IF]N_d[IS]0.00[THEN][ELSE], [TXTID]M03-R-Herausziehen[/TXTID] [VAR]Faxd_ZU_Raxd[/VAR], [TXTID]M03-R-kombiniert[/TXTID] [VAR]F_ZU_R[/VAR][/IF][/LINE]
[LINE][TXTID]M03-R-Abstaende1[/TXTID]|a[TIEF]1[/TIEF] = [VAR]a1H1[/VAR], a[TIEF]2[/TIEF] = [VAR]a2H1[/VAR], a[TIEF]1,t[/TIEF] = [VAR]a1tH1[/VAR], a[TIEF]1,c[/TIEF] = [VAR]a1cH1[/VAR], a[TIEF]2,t[/TIEF] = [VAR]a2tH1[/VAR], a[TIEF]2,c[/TIEF] = [VAR]a2cH1[/VAR] mm[/LINE]
[IF]Mat_BT2[IS]H[THEN][LINE][TXTID]M03-R-Abstaende2[/TXTID]|a[TIEF]1[/TIEF] = [VAR]a1H2[/VAR], a[TIEF]2[/TIEF] = [VAR]a2H2[/VAR], a[TIEF]1,t[/TIEF] = [VAR]a1tH2[/VAR], a[TIEF]1,c[/TIEF] = [VAR]a1cH2[/VAR], a[TIEF]2,t[/TIEF] = [VAR]a2tH2[/VAR], a[TIEF]2,c[/TIEF] = [VAR]a2cH2[/VAR] mm[/LINE][/IF]
[/PARA]'),
('M06-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul06[/TXTID][/LINE]
[TAB][COL]20/% L,30/% L,20/% L,30/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=6[/FONT][LDIS]0[/LDIS][FIXLH]1[/FIXLH][TXTID]M06-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [VAR]CodeLoads[/VAR]|[TXTID]M06-grp_NKL[/TXTID]|[VAR]NKL[/VAR][/LINE]
[TAB][COL]20/% L,80/% L[/COL][/TAB]
[LINE][VAR]HT_Text[/VAR]|[VAR]Mat_HT[/VAR] [VAR]FKL_HT[/VAR], b/h = [VAR]b_HT[/VAR]/[VAR]h_HT[/VAR] cm; ρ[TIEF]k[/TIEF] = [VAR]ROH_HT[/VAR] kg/m³ (ρ = [VAR]Cal_ROH_HT[/VAR] kg/m³), k[TIEF]mod[/TIEF] = [VAR]k_mod_HT[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_HT[/VAR][/LINE]
[LINE][VAR]NT_Text[/VAR]|[VAR]Mat_NT[/VAR] [VAR]FKL_NT[/VAR], b/h = [VAR]b_NT[/VAR]/[VAR]h_NT[/VAR] cm; ρ[TIEF]k[/TIEF] = [VAR]ROH_NT[/VAR] kg/m³ (ρ = [VAR]Cal_ROH_NT[/VAR] kg/m³), k[TIEF]mod[/TIEF] = [VAR]k_mod_NT[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_NT[/VAR][/LINE]
[TAB][COL]20/% L,30/% L,20/% L,30/% L[/COL][/TAB]
[LINE][TXTID]M06-grp_LED[/TXTID]|[VAR]LED[/VAR]|[TXTID]M06-lab_t31head[/TXTID]|[VAR]V_d[/VAR] kN[/LINE]
[TAB][COL]20/% L,80/% L[/COL][/TAB]
[LINE][TXTID]M06-R-Verbindungsmittel[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[TAB][COL]20/% L,30/% L,20/% L,30/% L[/COL][/TAB]
[LINE][TXTID]M06-grp23[/TXTID]|[IF]Paare[IS]True[THEN][TXTID]M06-opt21B[/TXTID][ELSE][TXTID]M06-opt21A[/TXTID][/IF], n = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR]|[TXTID]M06-R-Querzug[/TXTID]|[IF]QuerZug[IS]True[THEN][TXTID]M06-R-QZja[/TXTID][ELSE][TXTID]M06-R-QZnein[/TXTID][/IF][/LINE]
[LINE][TXTID]M06-R-Rd[/TXTID]|R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN|[TXTID]M06-R-VRd[/TXTID]|[VAR]V_Ed[/VAR] kN[/LINE]
[LINE][TXTID]M06-lab_t22head[/TXTID]|α[TIEF]H[/TIEF] = [VAR]ALFA_H[/VAR] °, α[TIEF]V[/TIEF] = [VAR]ALFA_V[/VAR] °|[TXTID]M06-R-Einschraubwinkel[/TXTID]|[VAR]SrWinkel[/VAR] °[/LINE]
[LINE][TXTID]M06-R-LageHT[/TXTID]|m = [VAR]m_HT[/VAR] cm, s = [VAR]s_HT[/VAR] cm, α = [VAR]ALFA_Sr_HT[/VAR] °|[TXTID]M06-R-LageNT[/TXTID]|m = [VAR]m_NT[/VAR] cm, s = [VAR]s_NT[/VAR] cm, α = [VAR]ALFA_Sr_NT[/VAR] °[/LINE]
[LINE][TXTID]M06-R-Abstaende[/TXTID]|a[TIEF]2[/TIEF] = [VAR]a2[/VAR] cm, a[TIEF]2,c[/TIEF] = [VAR]a2c[/VAR] cm, ε = [VAR]eps_Schnitt[/VAR] °|[TXTID]M06-R-Stahl[/TXTID]|R[TIEF]t,k[/TIEF] = [VAR]maxR_tk[/VAR] kN, R[TIEF]t,d[/TIEF] = [VAR]maxR_td[/VAR] kN, R[TIEF]c,d[/TIEF] = [VAR]maxR_cd[/VAR] kN[/LINE]
[TAB][COL]20/% L,80/% L[/COL][/TAB]
[LINE][TXTID]M06-R-Kennwerte[/TXTID]|d = [VAR]d_Sr[/VAR] mm, x[TIEF]f1k[/TIEF] = [VAR]xf1k[/VAR], f[TIEF]ax,k[/TIEF] = [VAR]f_axk[/VAR] kN/cm² (ρ[TIEF]k[/TIEF] = [VAR]ref_ROH_ax[/VAR] kg/m³), f[TIEF]head,k[/TIEF] = [VAR]f_headk[/VAR] kN/cm² (ρ[TIEF]k[/TIEF] = [VAR]ref_ROH_head[/VAR] kg/m³)[/LINE]
[TAB][COL]15/% L,35/% L,15/% L,35/% L[/COL][/TAB]
[LINE][TXTID]M06-R-Schraube1[/TXTID]|f[TIEF]1,d[/TIEF] = [VAR]f_1HTd1[/VAR] / [VAR]f_1NTd1[/VAR] N/mm², l[TIEF]ef[/TIEF] = [VAR]l_efHT1[/VAR] / [VAR]l_efNT1[/VAR] mm|[IF]Paare[IS]True[THEN][TXTID]M06-R-Schraube2[/TXTID][/IF]|[IF]Paare[IS]True[THEN]f[TIEF]1,d[/TIEF] = [VAR]f_1HTd2[/VAR] / [VAR]f_1NTd2[/VAR] N/mm², l[TIEF]ef[/TIEF] = [VAR]l_efHT2[/VAR] / [VAR]l_efNT2[/VAR] mm[/IF][/LINE]
[LINE]|α = [VAR]Alfa_HT1[/VAR] / [VAR]Alfa_NT1[/VAR] °, β = [VAR]Beta_HT1[/VAR] / [VAR]Beta_NT1[/VAR] °, k[TIEF]ax[/TIEF] = [VAR]k_axHT1[/VAR] / [VAR]k_axNT1[/VAR]||[IF]Paare[IS]True[THEN]α = [VAR]Alfa_HT2[/VAR] / [VAR]Alfa_NT2[/VAR] °, β = [VAR]Beta_HT2[/VAR] / [VAR]Beta_NT2[/VAR] °, k[TIEF]ax[/TIEF] = [VAR]k_axHT2[/VAR] / [VAR]k_axNT2[/VAR][/IF][/LINE]
[LINE]|R[TIEF]ax,d[/TIEF] = [VAR]R_axHTd1[/VAR] / [VAR]R_axNTd1[/VAR] kN, min R[TIEF]ax,d[/TIEF] = [VAR]R_axd1[/VAR] kN||[IF]Paare[IS]True[THEN]R[TIEF]ax,d[/TIEF] = [VAR]R_axHTd2[/VAR] / [VAR]R_axNTd2[/VAR] kN, min R[TIEF]ax,d[/TIEF] = [VAR]R_axd2[/VAR] kN[/IF][/LINE]
[TAB][COL]20/% L,80/% L[/COL][/TAB]
[LINE][TXTID]M06-R-QuerzugNT[/TXTID]|a/h = [VAR]a_ZU_h_NT[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1_NT[/VAR] cm, a[TIEF]0[/TIEF] = [VAR]a_0_NT[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1_NT[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r_NT[/VAR] cm[/LINE]
[IF]QUERZUG_NT[IS]True[THEN][LINE]|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k_NT[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d_NT[/VAR] kN/cm², t[TIEF]ef[/TIEF] = min([VAR]Formel_tef_NT[/VAR]) = [VAR]t_ef_NT[/VAR] cm, k[TIEF]s[/TIEF] = [VAR]k_s_NT[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r_NT[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g_NT[/VAR], R[TIEF]90,d[/TIEF] = [VAR]R_90d_NT[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M06-R-QuerzugHT[/TXTID]|a/h = [VAR]a_ZU_h_HT[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1_HT[/VAR] cm, a[TIEF]0[/TIEF] = [VAR]a_0_HT[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1_HT[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r_HT[/VAR] cm[/LINE]
[IF]QUERZUG_HT[IS]True[THEN][LINE]|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k_HT[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d_HT[/VAR] kN/cm², t[TIEF]ef[/TIEF] = min([VAR]Formel_tef_HT[/VAR]) = [VAR]t_ef_HT[/VAR] cm, k[TIEF]s[/TIEF] = [VAR]k_s_HT[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r_HT[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g_HT[/VAR], R[TIEF]90,d[/TIEF] = [VAR]R_90d_HT[/VAR] kN[/LINE][/IF]
[LINE][TXTID]M06-R-Bearbeiter[/TXTID]|[VAR]NameSB[/VAR][VAR]TelSB[/VAR][VAR]FaxSB[/VAR], [VAR]Datum[/VAR][/LINE]
[LINE][FIXLH]0[/FIXLH][/LINE]
[/PARA]'),
('M07-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul07[/TXTID][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=7[/FONT][TXTID]M07-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [TXTID]M07-btn_P01[/TXTID] [VAR]V_Typ[/VAR][/LINE]
[LINE][VAR]Holz1_Text[/VAR]|[VAR]Mat_1[/VAR] [VAR]FKL_1[/VAR], t = [VAR]t_1[/VAR] mm, ρ[TIEF]k[/TIEF] = [VAR]ROH_1[/VAR] kg/m³, k[TIEF]mod[/TIEF] = [VAR]k_mod_1[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_1[/VAR][/LINE]
[IF]t_S[IS]0[THEN][LINE][VAR]Holz2_Text[/VAR]|[VAR]Mat_2[/VAR] [VAR]FKL_2[/VAR], t = [VAR]t_2[/VAR] mm, ρ[TIEF]k[/TIEF] = [VAR]ROH_2[/VAR] kg/m³, k[TIEF]mod[/TIEF] = [VAR]k_mod_2[/VAR], γ[TIEF]M[/TIEF] = [VAR]GAMMA_M_2[/VAR][/LINE][ELSE][LINE][VAR]Stahl_Text[/VAR]|[VAR]Stahl[/VAR], t = [VAR]t_S[/VAR] mm[/LINE][/IF]
[LINE][TXTID]M07-R-NutzungEinwirkung[/TXTID]|[VAR]NKL[/VAR], [VAR]LED[/VAR]; N[TIEF]d[/TIEF] = [VAR]N_d[/VAR] kN[/LINE]
[LINE][TXTID]M07-R-VM[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M07-btn_P05[/TXTID]|n = [VAR]n_Sr[/VAR], d = [VAR]d_Sr[/VAR] mm, l = [VAR]l_Sr[/VAR] mm ([VAR]Min_L[/VAR] [TXTID]M07-R-bis[/TXTID] [VAR]Max_L[/VAR] mm), [IF]SrParallel[IS]True[THEN][TXTID]M07-opt31A[/TXTID][ELSE][TXTID]M07-opt31B[/TXTID][/IF], [TXTID]M07-lab_t32head[/TXTID] [VAR]ALFA_Sr[/VAR]°, [TXTID]M07-R-Setztiefe[/TXTID] [VAR]s_VM[/VAR] mm[/LINE]
[LINE][TXTID]M07-R-Abstaende[/TXTID]|a[TIEF]1[/TIEF] = [VAR]a1[/VAR], a[TIEF]1,c[/TIEF] = [VAR]a1c[/VAR], a[TIEF]2[/TIEF] = [VAR]a2[/VAR], a[TIEF]2,c[/TIEF] = [VAR]a2c[/VAR] mm[/LINE]
[LINE][TXTID]M07-R-lef[/TXTID]|[TXTID]M07-R-Kopf[/TXTID] [VAR]l_efKopf[/VAR] mm ([VAR]Beta_Kopf[/VAR]°), [TXTID]M07-R-Schaft[/TXTID] [VAR]l_efSchaft[/VAR] mm ([VAR]Beta_Schaft[/VAR]°), [TXTID]M07-R-Spitze[/TXTID] [VAR]l_efSpitze[/VAR] mm ([VAR]Beta_Spitze[/VAR]°)[/LINE]
[LINE][TXTID]M07-R-Rd[/TXTID]|[TXTID]M07-R-jeSr[/TXTID] R[TIEF]ax,k[/TIEF] = [VAR]R_axk[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN; [TXTID]M07-R-Anschluss[/TXTID] R[TIEF]d[/TIEF] = [VAR]R_d[/VAR] kN[/LINE]
[LINE][TXTID]M07-R-Eta[/TXTID]|[VAR]Eta[/VAR]: [IF]NachweisOK[IS]True[THEN][TXTID]M07-R-OK[/TXTID][ELSE][TXTID]M07-R-nichtOK[/TXTID][/IF][/LINE]
[/PARA]'),
('M08-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul08[/TXTID][/LINE]
[TAB][COL]30/% L,70/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=7[/FONT][TXTID]M06-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR], [VAR]CodeLoads[/VAR][/LINE]
[LINE][TXTID]M08-btn_P01[/TXTID]|[VAR]MAT[/VAR] [VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE][TXTID]M08-btn_P02[/TXTID]|h[TIEF]e[/TIEF] = [VAR]h_e[/VAR] cm, c = [VAR]c[/VAR] cm, ε = [VAR]eps[/VAR] °, α = h[TIEF]e[/TIEF]/h = [VAR]alfa[/VAR][/LINE]
[TAB][COL]30/% L,20/% L,30/% L,20/% L[/COL][/TAB]
[LINE][TXTID]M06-grp_NKL[/TXTID]|[VAR]NKL[/VAR]|[TXTID]M06-grp_LED[/TXTID]|[VAR]LED[/VAR][/LINE]
[LINE][TXTID]M08-lab_t31head[/TXTID]|[VAR]V_d[/VAR] kN|[TXTID]M08-R-Ft90[/TXTID]|F[TIEF]t,90,d[/TIEF] = [VAR]F_t90d[/VAR] kN[/LINE]
[LINE][TXTID]M08-R-Rd[/TXTID]|R[TIEF]d[/TIEF] = [VAR]R_d[/VAR] kN|[TXTID]M08-R-maxRd[/TXTID]|R[TIEF]d[/TIEF] = [VAR]max_R_d[/VAR] kN (k[TIEF]v[/TIEF] = 1)[/LINE]
[TAB][COL]30/% L,70/% L[/COL][/TAB]
[LINE][TXTID]M08-btn_P04[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M06-R-Rd[/TXTID]|R[TIEF]ax,k[/TIEF] = [VAR]R_axk[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN, n = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm[/LINE]
[LINE][TXTID]M08-R-Querschnitt[/TXTID]|k[TIEF]n[/TIEF] = [VAR]k_n[/VAR], k[TIEF]90[/TIEF] = [VAR]k_90[/VAR], k[TIEF]ε[/TIEF] = [VAR]k_eps[/VAR], k[TIEF]v[/TIEF] = [VAR]k_v[/VAR], k[TIEF]cr[/TIEF] = [VAR]k_cr[/VAR], b[TIEF]ef[/TIEF] = [VAR]b_ef[/VAR] cm[/LINE]
[LINE]|f[TIEF]v,k[/TIEF] = [VAR]f_vk[/VAR] kN/cm², k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], γ[TIEF]M[/TIEF] = [VAR]g_M[/VAR], f[TIEF]v,d[/TIEF] = [VAR]f_vd[/VAR] kN/cm²[/LINE]
[LINE][TXTID]M06-R-Bearbeiter[/TXTID]|[VAR]NameSB[/VAR][VAR]TelSB[/VAR][VAR]FaxSB[/VAR], [VAR]Datum[/VAR][/LINE]
[/PARA]'),
('M10-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul10[/TXTID][/LINE]
[TAB][COL]22/% L,78/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT][TXTID]M10-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR][/LINE]
[LINE][TXTID]M10-Traeger[/TXTID]|[VAR]Mat[/VAR] [VAR]FKL[/VAR], b/h = [VAR]b[/VAR]/[VAR]h[/VAR] cm[/LINE]
[LINE][TXTID]M10-Belastung[/TXTID]|F[TIEF]90,d[/TIEF] = [VAR]F_90d[/VAR] kN, [TXTID]M10-NKL[/TXTID] [VAR]NKL[/VAR], [VAR]LED[/VAR][/LINE]
[LINE][TXTID]M10-Anschluss[/TXTID]|[VAR]Anschluss[/VAR]: n = [VAR]n[/VAR], h[TIEF]1[/TIEF] = [VAR]h_1[/VAR] cm, a[TIEF]1[/TIEF] = [VAR]a_1[/VAR] cm, a[TIEF]r[/TIEF] = [VAR]a_r[/VAR] cm, a = [VAR]a_0[/VAR] cm, a[TIEF]1[/TIEF]/h = [VAR]a_ZU_h[/VAR][/LINE]
[LINE][TXTID]M10-R-Festigkeit[/TXTID]|f[TIEF]t,90,k[/TIEF] = [VAR]f__t90k[/VAR] kN/cm², k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], [SYM]g[/SYM][TIEF]M[/TIEF] = [VAR]GAMMA_M[/VAR], f[TIEF]t,90,d[/TIEF] = [VAR]f__t90d[/VAR] kN/cm²[/LINE]
[LINE][TXTID]M10-R-Beiwerte[/TXTID]|k[TIEF]s[/TIEF] = [VAR]k_s[/VAR], k[TIEF]r[/TIEF] = [VAR]k_r[/VAR], k[TIEF]g[/TIEF] = [VAR]k_g[/VAR], k[TIEF]g2[/TIEF] = [VAR]k_g2[/VAR], t[TIEF]ef[/TIEF] = [VAR]t_ef[/VAR] cm[/LINE]
[LINE][TXTID]M10-R-Querzug[/TXTID]|F[TIEF]t,90,d[/TIEF] = [VAR]F_t90d[/VAR] kN, R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN, [TXTID]M10-R-Ausnutzung[/TXTID] [VAR]Eta_90[/VAR][/LINE]
[LINE][TXTID]M10-Verstaerkung[/TXTID]|[VAR]n_Sr[/VAR] x [VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M10-R-Schraube[/TXTID]|d = [VAR]d_Sr[/VAR] mm, l = [VAR]l_Sr[/VAR] mm, l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm, R[TIEF]ax,k[/TIEF] = [VAR]R_axk[/VAR] kN, R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN, n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], [TXTID]M10-R-Ausnutzung[/TXTID] [VAR]Eta_Sr[/VAR][/LINE]
[/PARA]'),
('M12-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul12[/TXTID] ([VAR]CodeTimber[/VAR])[/LINE]
[TAB][COL]22/% L,78/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT][TXTID]M12-Traeger[/TXTID]|[VAR]MAT[/VAR] [VAR]FKL[/VAR], [SYM]r[/SYM][TIEF]k[/TIEF] = [VAR]ROH[/VAR] kg/m³, b/h = [VAR]b_T[/VAR]/[VAR]h_T[/VAR] cm[/LINE]
[LINE][TXTID]M12-Auflager[/TXTID]|[VAR]L_Typ[/VAR], b[TIEF]A[/TIEF]/l[TIEF]A[/TIEF] = [VAR]b_L[/VAR]/[VAR]L_L[/VAR] cm, dl[TIEF]A[/TIEF] = [VAR]dL_L[/VAR] cm, l[TIEF]1[/TIEF] = [VAR]L_1[/VAR] cm[/LINE]
[LINE][TXTID]M12-Belastung[/TXTID]|V[TIEF]d[/TIEF] = [VAR]V_d[/VAR] kN, [TXTID]M12-R-NKL[/TXTID] [VAR]NKL[/VAR], [VAR]LED[/VAR]: k[TIEF]mod[/TIEF] = [VAR]k_mod[/VAR], [SYM]g[/SYM][TIEF]M[/TIEF] = [VAR]g_M[/VAR], f[TIEF]c,90,d[/TIEF] = [VAR]f_c90d[/VAR] N/mm², k[TIEF]c,90[/TIEF] = [VAR]k_c90[/VAR][/LINE]
[LINE][TXTID]M12-Verstaerkung[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[LINE][TXTID]M12-R-Anordnung[/TXTID]|n[TIEF]0[/TIEF] · n[TIEF]90[/TIEF] = [VAR]n_0[/VAR] · [VAR]n_90[/VAR] = [VAR]n_Sr[/VAR], n[TIEF]ef[/TIEF] = [VAR]n_ef[/VAR], a[TIEF]1[/TIEF]/a[TIEF]2[/TIEF]/a[TIEF]1,c[/TIEF]/a[TIEF]2,c[/TIEF] = [VAR]a_1[/VAR]/[VAR]a_2[/VAR]/[VAR]a_1c[/VAR]/[VAR]a_2c[/VAR] cm[/LINE]
[LINE][TXTID]M12-R-Herausziehen[/TXTID]|f[TIEF]ax,k[/TIEF] = [VAR]f_axk[/VAR] N/mm² ([SYM]r[/SYM][TIEF]a[/TIEF] = [VAR]ref_ROH_ax[/VAR] kg/m³), f[TIEF]1,k[/TIEF] = [VAR]Formel_f1k[/VAR] = [VAR]f_1k[/VAR] N/mm²[/LINE]
[LINE][TXTID]M12-R-JeSr[/TXTID]|d = [VAR]d_Sr[/VAR] mm, l[TIEF]ef[/TIEF] = [VAR]l_ef[/VAR] mm: min(R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR]; R[TIEF]ki,d[/TIEF] = [VAR]R_kid[/VAR]) = [VAR]R_Srd[/VAR] kN[/LINE]
[LINE][TXTID]M12-R-lef[/TXTID]|l[TIEF]ef,1[/TIEF] = [VAR]Formel_lef1[/VAR] = [VAR]l_ef1[/VAR] mm, l[TIEF]ef,2[/TIEF] = [VAR]Formel_lef2[/VAR] = [VAR]l_ef2[/VAR] mm[/LINE]
[LINE][TXTID]M12-R-Querdruck[/TXTID]|R[TIEF]1,90,d[/TIEF] = [VAR]R_190d[/VAR] kN, R[TIEF]2,90,d[/TIEF] = [VAR]R_290d[/VAR] kN, R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN[/LINE]
[/PARA]'),
('M13-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul13[/TXTID][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=8[/FONT][TXTID]M13-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR]|[TXTID]M13-R-Lastnorm[/TXTID]|[VAR]CodeLoads[/VAR][/LINE]
[LINE][TXTID]M13-grp12[/TXTID]|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm|[TXTID]M13-grp11[/TXTID]|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE][TXTID]M13-lab_t33head[/TXTID]|L = [VAR]LSys[/VAR] m|[TXTID]M13-R-Lasten[/TXTID]|g = [VAR]gLast[/VAR], q = [VAR]p1Last[/VAR] kN/m[/LINE]
[LINE][TXTID]M13-grp_NKL[/TXTID]|[VAR]NKL[/VAR]|[TXTID]M13-R-LED[/TXTID]|[VAR]LED[/VAR][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE][TXTID]M13-R-VM[/TXTID]|[VAR]Schrauben[/VAR][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][TXTID]M13-grp22[/TXTID]|[SYM]a[/SYM] = [VAR]ALFA_SR[/VAR]°|[TXTID]M13-R-sVM[/TXTID]|s = [VAR]s_VM[/VAR] cm[/LINE]
[LINE][TXTID]M13-R-RSr[/TXTID]|R[TIEF]d[/TIEF] = [VAR]R_hord1_t0[/VAR] kN|[TXTID]M13-R-Herausziehen[/TXTID]|R[TIEF]ax,d[/TIEF] = [VAR]R_axd[/VAR] kN[/LINE]
[LINE][TXTID]M13-R-EtaM[/TXTID]|[VAR]mue_M1_t0[/VAR] ([TXTID]M13-R-oben[/TXTID]), [VAR]mue_M2_t0[/VAR] ([TXTID]M13-R-unten[/TXTID])|[TXTID]M13-R-EtaV[/TXTID]|[VAR]mue_V1_t0[/VAR] ([TXTID]M13-R-oben[/TXTID]), [VAR]mue_V2_t0[/VAR] ([TXTID]M13-R-unten[/TXTID])[/LINE]
[LINE][TXTID]M13-R-EtaVM[/TXTID]|[VAR]mue_VM1_t0[/VAR]|[TXTID]M13-R-EI[/TXTID]|EI[TIEF]ef[/TIEF] = [VAR]EI_TFK_t0[/VAR] kNcm²[/LINE]
[LINE][TXTID]M13-R-Durchbiegung[/TXTID] w[TIEF]Q,inst[/TIEF]|[VAR]w_Qinst_1[/VAR] cm ≤ [VAR]zul_w1[/VAR] cm|w[TIEF]fin[/TIEF] - w[TIEF]G,inst[/TIEF]|[VAR]w_Qinst_2[/VAR] cm ≤ [VAR]zul_w2[/VAR] cm[/LINE]
[/PARA]'),
('M14-D-DIN1052-08','[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul14[/TXTID][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=9[/FONT][TXTID]M14-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR]|[TXTID]M14-R-Lastnorm[/TXTID]|[VAR]CodeLoads[/VAR][/LINE]
[LINE][TXTID]M14-btn_P01[/TXTID]|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm|[TXTID]M14-btn_P02[/TXTID] ([VAR]nBauteile[/VAR])|[IF]IsStahl[IS]TRUE[THEN]f[TIEF]y,k[/TIEF] = [VAR]FKL1[/VAR], t/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[ELSE][VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm[/IF][/LINE]
[LINE][TXTID]M14-lab_t13head[/TXTID]|L = [VAR]LSys[/VAR] cm|[TXTID]M14-R-Lasten[/TXTID]|g = [VAR]g[/VAR], q = [VAR]q1[/VAR] kN/m[/LINE]
[LINE][TXTID]M14-grp_NKL[/TXTID]|[VAR]NKL[/VAR]|[TXTID]M14-R-LED[/TXTID]|[VAR]LED[/VAR][/LINE]
[TAB][COL]25/% L,75/% L[/COL][/TAB]
[LINE][TXTID]M14-grp31[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[TAB][COL]25/% L,25/% L,25/% L,25/% L[/COL][/TAB]
[LINE][TXTID]M14-R-eVM[/TXTID]|e = [VAR]eVM[/VAR] cm|[TXTID]M14-R-Einschraubwinkel[/TXTID]|[SYM]a[/SYM] = [VAR]ALFA_Sr[/VAR]°[/LINE]
[LINE][TXTID]M14-R-F90[/TXTID]|F[TIEF]90,d[/TIEF] = [VAR]F_90d[/VAR] kN|[TXTID]M14-R-R90[/TXTID]|R[TIEF]90,d[/TIEF] = [VAR]R_90d[/VAR] kN[/LINE]
[LINE][TXTID]M14-R-EtaTraeger[/TXTID]|[TXTID]M14-R-Biegung[/TXTID] [VAR]Eta_M2[/VAR], [TXTID]M14-R-Schub[/TXTID] [VAR]Eta_V2[/VAR]|[TXTID]M14-R-EtaVerst[/TXTID]|[TXTID]M14-R-Biegung[/TXTID] [VAR]Eta_M1[/VAR], [TXTID]M14-R-Schub[/TXTID] [VAR]Eta_V1[/VAR][/LINE]
[LINE][TXTID]M14-R-Durchbiegung[/TXTID]|w[TIEF]inst[/TIEF] = [VAR]w_inst[/VAR] cm|[TXTID]M14-R-wfin[/TXTID]|w[TIEF]fin[/TIEF] = [VAR]w_fin[/VAR] cm[/LINE]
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
-- insulation 120 mm, boarding 24 mm, battens 60/40 mm, first arrangement); the option boxes name the buttons
-- the form checks on load (roofing 300 N/m², roof area 2·6·8 m², screws at 65°). Linked and InputTyp as for
-- the other modules.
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
 ('txt_Mail','txt_Mail',''),
 ('txt_optDach','txt_optDach','opt24'),
 ('txt_A','txt_A','96'),
 ('txt_optWLZ','txt_optWLZ','opt_WLZ1'),
 ('txt_ddOrt','txt_ddOrt','0'),
 ('txt_qWind','txt_qWind',''),
 ('txt_optg','txt_optg','opt_g1'),
 ('txt_g','txt_g','300'),
 ('txt_opts','txt_opts','opt_s1'),
 ('txt_s','txt_s',''),
 ('txt_chk','txt_chk','0'),
 ('txt_opt4','txt_opt4','opt41'),
 ('txt_E_Dae','txt_E_Dae',''),
 ('txt_Sig10','txt_Sig10',''),
 ('txt_optGLMat','txt_optGLMat','opt_Mat1GL'),
 ('txt_optGL1','txt_optGL1','opt_GL11'),
 ('txt_optGL2','txt_optGL2','opt_GL21'),
 ('txt_AlfaSr','txt_AlfaSr','65'),
 ('txt_DaeName','txt_DaeName','');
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
-- system 010000); the screw boxes show the calculation's connector and are not kept (no Linked); each support's
-- record (TBox_Lager1..5: concrete plate, overhangs, direct support, wall, as the form writes it) is text (T50).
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
 ('txt_MatBauteil1','','0'),('txt_FKLBauteil1','','1'),('txt_MatBauteil2','','0'),('txt_FKLBauteil2','','1'),
 ('txt_LastTyp11','','11##0##201##1##1######3.00##########1.00'),('txt_LastTyp21','',''),('txt_LastTyp31','',''),('txt_VerbundSys','','opt22B'),('txt_Konstruktion','','opt21A'),
 ('TBox_Lager1','','A##0.0##0.0##A##A##'),('TBox_Lager2','','A##0.0##0.0##A##A##'),('TBox_Lager3','','A##0.0##0.0##A##A##'),('TBox_Lager4','','A##0.0##0.0##A##A##'),('TBox_Lager5','','A##0.0##0.0##A##A##'),
 ('txt_SrTyp','',''),('txt_Kopfform','',''),('txt_dSr','',''),('txt_lSr','','');
UPDATE Tab_M06_Controls SET Linked = CASE WHEN ControlName IN ('txt_Kopfform','txt_SrTyp') THEN printf('T50-%02d', rowid) ELSE printf('T10-%02d', rowid) END, InputTyp = CASE WHEN DefaultValue LIKE 'opt%' THEN 2 ELSE 0 END;
UPDATE Tab_M0601_Controls SET Linked = CASE WHEN ControlName LIKE 'txt_LastTyp%' THEN 'MEM-0' || substr(ControlName, 12, 1)
 WHEN ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN '' WHEN ControlName LIKE 'TBox_Lager_' THEN 'T50-0' || substr(ControlName, 11, 1) ELSE printf('T10-%02d', rowid) END,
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
UPDATE Tab_M0601_Controls SET MinDefInclude = 0 WHERE ControlName GLOB 'txt_[bhtlcde]*' AND DefaultValue GLOB '[1-9]*' OR ControlName = 'TBox_L2';
-- Modul0601: panel of each input box (continueCheck reads the panel button GrpIndex - 1): system, connection,
-- members, loads, screw; an empty or zero member size or span (TBox_L2; the overhangs stay optional) marks its box
-- and keeps panels 5 and 6 disabled.
ALTER TABLE Tab_M0601_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M0601_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M0601_Controls SET GrpIndex = CASE WHEN ControlName LIKE 'TBox%' THEN 1 WHEN ControlName IN ('txt_VerbundSys','txt_Konstruktion') THEN 2
 WHEN ControlName LIKE 'txt_LastTyp%' THEN 4 WHEN ControlName IN ('txt_SrTyp','txt_Kopfform','txt_dSr','txt_lSr') THEN 5 ELSE 3 END,
 MustInput = ControlName IN ('TBox_L2','txt_bT1','txt_hT1','txt_bT2','txt_hT2','txt_hBeton');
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
-- Material and strength class boxes keep their list's index (InputTyp 2: a reopened position selects it again);
-- the material comes back first (Linked order), as choosing a material refills the class list with its default
-- class: Nadelholz C24, index 1. Modul0303's load cases: one row box each (six cells, then the load duration).
UPDATE Tab_M03_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M0303_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M06_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M07_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M08_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M10_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M12_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M13_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
UPDATE Tab_M14_Controls SET InputTyp = 2, DefaultValue = CASE WHEN ControlName LIKE 'txt_FKL%' THEN '1' ELSE DefaultValue END,
 Linked = printf('T10-%02d', substr(Linked, 5) + CASE WHEN ControlName LIKE 'txt_FKL%' THEN 1 ELSE -1 END) WHERE ControlName IN ('txt_Mat','txt_FKL','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2');
INSERT INTO Tab_M0303_Controls (ControlName, Linked, DefaultValue, InputTyp) SELECT 'txt_51_' || column1, 'T50-0' || column1, '||||||0', 1
 FROM (VALUES (1),(2),(3),(4),(5),(6),(7),(8),(9));

-- Main window: position panel and dialogs.
-- The position panel and the new-position dialog open with empty boxes (their rows' DefaultValue).
ALTER TABLE Tab_PosVer01_Controls ADD COLUMN DefaultValue TEXT DEFAULT '';
ALTER TABLE Tab_Dialog03_Controls ADD COLUMN DefaultValue TEXT DEFAULT '';
-- Drucken and Druckvorschau start disabled; a module form enables them once it has results.
UPDATE MELLENIA_Tab_MenuLanguage SET Enabled = 0 WHERE MenuItem IN ('MenuItem_0401','MenuItem_0402');
-- Position > Speichern, Speichern unter and Schließen start disabled, as closing a position leaves them.
UPDATE MELLENIA_Tab_MenuLanguage SET Enabled = 0 WHERE MenuItem IN ('MenuItem_0203','MenuItem_0204','MenuItem_0207');

-- Modul01 form: captions, panel checks, position data.
-- Input boxes: the screw boxes take the tree's texts ("d=8.0mm", "L=300mm") and come back last when a
-- position is opened, after the numbers and options (T10) that clear them; the insulation name is text.
-- The list box and the check box keep their index (parameters). GrpIndex is the panel of each box
-- (continueCheck reads panel button GrpIndex - 1); every number box but the wind pressure (the form sets
-- its MustInput with the wind zone) and the four screw boxes must be filled, so the design panel waits
-- for valid inputs and the results panel for a screw. Roofing and snow load in N/m², roof area in m².
UPDATE Tab_M01_Controls SET Linked = printf('T50-%02d', rowid), InputTyp = 1 WHERE ControlName IN ('txt_lSr','txt_dSr');
UPDATE Tab_M01_Controls SET Linked = 'T50-05', InputTyp = 1 WHERE ControlName = 'txt_DaeName';
UPDATE Tab_M01_Controls SET InputTyp = 2 WHERE ControlName IN ('txt_ddOrt','txt_chk');
UPDATE Tab_M01_Controls SET MaxDef = 20000 WHERE ControlName IN ('txt_s','txt_A');
UPDATE Tab_M01_Controls SET MaxDef = 10000 WHERE ControlName = 'txt_g';
ALTER TABLE Tab_M01_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M01_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M01_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_Projekt','txt_Auftrag','txt_Strasse','txt_Ort','txt_Tel','txt_Fax','txt_Mail') THEN 1
 WHEN ControlName IN ('txt_optHoehe','txt_DN','txt_eSp','txt_lSp','txt_lTraufe','txt_A','txt_optDach','txt_optWLZ','txt_ddOrt','txt_qWind') THEN 2
 WHEN ControlName IN ('txt_optg','txt_g','txt_opts','txt_s','txt_HueNN','txt_chk') THEN 3
 WHEN ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp','txt_opt51') THEN 5 ELSE 4 END,
 MustInput = CASE WHEN InputTyp = 0 AND ControlName <> 'txt_qWind' OR ControlName IN ('txt_lSr','txt_dSr','txt_Kopfform','txt_SrTyp') THEN 1 ELSE 0 END;
-- The roofing's name is text (the roofing buttons write it, also into a new position's emptied box); it comes
-- back after the roofing button (T50 after T10), which clears it for free input.
INSERT INTO Tab_M01_Controls (ControlName, Linked, InputTyp) VALUES ('txt_gText', 'T50-06', 1);
-- Captions (German and English) of the labels, group boxes, option buttons, check box and panel buttons
-- the form shows: head, symbol, index and unit of each box as the calculation has them; the first 16
-- characters of a roofing button are its load (the form takes the rest as the roofing's name). The two
-- hidden headings are the result's headline for either insulation; the form hides the packs label. Last
-- the wind texts of the results.
INSERT INTO Tab_M01_Labels VALUES
 ('btn_P01','M01-P01','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P02','M01-P02','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P03','M01-P03','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P04','M01-P04','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P05','M01-P05','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('btn_P06','M01-P06','TT-Keiner',1,1,'Microsoft Sans Serif',9,1,0),
 ('lab_t11head','M01-P01','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M01-t12','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13head','M01-t13','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M01-t14','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15head','M01-t15','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16head','M01-t16','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t17head','M01-t17','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp21','M01-grp21','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('lab_t25head','M01-t25','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t25symbol','M01-h','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t25index','M01-iFirst','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t25unit','M01-m','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp22','M01-grp22','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('lab_t21head','M01-t21','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21symbol','M01-alpha','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t21index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t21unit','M01-Grad','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M01-t22','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22symbol','M01-e','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t22index','M01-iSp','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t22unit','M01-cm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t26head','M01-t26','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt24','M01-opt24','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt25','M01-opt25','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23head','M01-t23','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23symbol','M01-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t23index','M01-iSp','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t23unit','M01-m','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t28head','M01-t28','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t28symbol','M01-l','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t28index','M01-iTr','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t28unit','M01-m','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M01-t24','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24symbol','M01-A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t24index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t24unit','M01-m2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp24','M01-grp24','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('opt_WLZ1','M01-Zone1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_WLZ2','M01-Zone2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_WLZ3','M01-Zone3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_WLZ4','M01-Zone4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_WLZ0','M01-WLZ0','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27head','M01-t27','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t27symbol','M01-q','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t27index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t27unit','M01-kNm2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp31','M01-grp31','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('opt_g1','M01-g1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_g2','M01-g2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_g3','M01-g3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_g4','M01-g4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M01-t31','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31symbol','M01-g','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t31index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t31unit','M01-Nm2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp32','M01-grp32','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('lab_t35h','M01-t35','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s1','M01-Zone1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s2','M01-Zone1a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s3','M01-Zone2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s4','M01-Zone2a','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s5','M01-Zone3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_s6','M01-s6','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('chk_31','01txt31F1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M01-t32','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32symbol','M01-s','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t32index','M01-ik','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t32unit','M01-Nm2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33head','M01-t33','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33symbol','M01-A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t33index','TT-Keiner','TT-Keiner',0,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t33unit','M01-m','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp41','M01-grp41','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('opt41','M01-opt41','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt42','M01-opt42','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M01-t41','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41symbol','M01-d','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t41index','M01-iDae','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t41unit','M01-mm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M01-t42','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42symbol','M01-E','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t42index','M01-iDae','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t42unit','M01-Nmm2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M01-t43','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43symbol','M01-sigma','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t43index','M01-i10','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t43unit','M01-Nmm2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t45head','M01-t45','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t46head','01lab46h','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t47head','01lab47h','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp42','M01-grp42','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('lab_t44head','M01-t44','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44symbol','M01-t','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t44index','M01-iUK','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t44unit','M01-mm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp43','M01-grp43','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,1,0),
 ('opt_Mat1GL','M01-Mat1GL','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_GL11','M01-GL11','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_GL12','M01-GL12','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_GL13','M01-GL13','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_GL14','M01-GL14','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_GL15','M01-GL15','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t48_1','M01-t48','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t48_2','M01-mm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t48_3','M01-Strich','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t48_4','M01-mm','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t49head','M01-t49','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t49symbol','M01-alpha','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,1),
 ('lab_t49index','M01-iSr','TT-Keiner',1,1,'Microsoft Sans Serif',6.75,0,0),
 ('lab_t49unit','M01-Grad','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t51head','M01-t51','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t52head','M01-t52','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t53head','M01-t53','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t54head','M01-t54','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt51A','M01-opt51A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt51B','M01-opt51B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt51C','M01-opt51C','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t61head','M01-t61','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0);
-- Captions of the report (Modul01.xml) and of the results panel (M01-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M01-R-Norm','Nachweis nach','Design code'),
 ('M01-R-Lastannahmen','Lastannahmen nach','Loads to'),
 ('M01-R-Lasten','Lastannahmen','Loads'),
 ('M01-R-Anschrift','Anschrift','Address'),
 ('M01-R-DachLasten','Dach und Lasten','Roof and loads'),
 ('M01-R-Gelaende','Geländehöhe','Altitude'),
 ('M01-R-druckfest','druckfest','pressure-resistant'),
 ('M01-R-Sig10','Druckspannung bei 10 % Stauchung','Compressive stress at 10 % strain'),
 ('M01-R-EModul','E-Modul','Modulus of elasticity'),
 ('M01-R-Spannung10','Spannung bei 10 %','Stress at 10 %'),
 ('M01-R-Ergebnis','Ergebnis','Result'),
 ('M01-R-VM','Verbindungsmittel','Fasteners'),
 ('M01-R-Zulassung','Zulassung','Approval'),
 ('M01-R-SrAnordnung','Schraubenanordnung','Screw arrangement'),
 ('M01-R-Anordnung','Anordnung','Arrangement'),
 ('M01-R-Geneigt','Geneigte Schrauben','Inclined screws'),
 ('M01-R-Senkrecht','Senkrechte Schrauben','Vertical screws'),
 ('M01-R-GeneigtSenkrecht','geneigt / senkrecht','inclined / vertical'),
 ('M01-R-eSr','Schraubenabstand','Screw spacing'),
 ('M01-R-nSr','Anzahl Schrauben','Number of screws'),
 ('M01-R-GL','Konterlatten gesamt','Counter battens in total'),
 ('M01-R-eSrBereiche','Schraubenabstand in den Bereichen 1, 2, 3','Screw spacing in zones 1, 2, 3'),
 ('M01-R-Draufsicht','Dachfläche mit Konterlatten und Schrauben (Draufsicht)','Roof area with counter battens and screws (plan view)'),
 ('M01-R-Bearbeiter','Bearbeiter','Engineer');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M01-P01','Projekt','Project'),
 ('M01-P02','Dach und Wind','Roof and wind'),
 ('M01-P03','Lasten','Loads'),
 ('M01-P04','Dachaufbau','Roof build-up'),
 ('M01-P05','Schraube','Screw'),
 ('M01-P06','Ergebnisse','Results'),
 ('M01-t12','Auftrag','Order'),
 ('M01-t13','Straße','Street'),
 ('M01-t14','PLZ, Ort','Postcode, town'),
 ('M01-t15','Telefon','Phone'),
 ('M01-t16','Fax','Fax'),
 ('M01-t17','E-Mail','E-mail'),
 ('M01-m','m','m'),
 ('M01-cm','cm','cm'),
 ('M01-mm','mm','mm'),
 ('M01-Grad','°','°'),
 ('M01-Nm2','N/m²','N/m²'),
 ('M01-Nmm2','N/mm²','N/mm²'),
 ('M01-iSp','Sp','Sp'),
 ('M01-iDae','Dä','Dä'),
 ('M01-grp21','Gebäude','Building'),
 ('M01-t25','Firsthöhe','Ridge height'),
 ('M01-h','h','h'),
 ('M01-iFirst','First','First'),
 ('M01-grp22','Dach','Roof'),
 ('M01-t21','Dachneigung','Roof pitch'),
 ('M01-alpha','α','α'),
 ('M01-t22','Sparrenabstand','Rafter spacing'),
 ('M01-e','e','e'),
 ('M01-t26','Dachform','Roof form'),
 ('M01-opt24','Satteldach','Gable roof'),
 ('M01-opt25','Pultdach','Mono-pitch roof'),
 ('M01-t23','Sparrenlänge','Rafter length'),
 ('M01-l','l','l'),
 ('M01-t28','Trauflänge','Eaves length'),
 ('M01-iTr','Tr','Tr'),
 ('M01-t24','Dachfläche','Roof area'),
 ('M01-A','A','A'),
 ('M01-m2','m²','m²'),
 ('M01-grp24','Windlast','Wind load'),
 ('M01-Zone1','Zone 1','Zone 1'),
 ('M01-Zone2','Zone 2','Zone 2'),
 ('M01-Zone3','Zone 3','Zone 3'),
 ('M01-Zone4','Zone 4','Zone 4'),
 ('M01-WLZ0','Geschwindigkeitsdruck frei eingeben','Enter the velocity pressure'),
 ('M01-t27','Geschwindigkeitsdruck','Velocity pressure'),
 ('M01-q','q','q'),
 ('M01-kNm2','kN/m²','kN/m²'),
 ('M01-grp31','Eigenlast der Eindeckung','Dead load of the roofing'),
 ('M01-g1','g = 300 N/m²: ' || char(13,10) || 'Leichte Eindeckung','g = 300 N/m²: ' || char(13,10) || 'Light roofing'),
 ('M01-g2','g = 550 N/m²: ' || char(13,10) || 'Dachsteine, Dachziegel','g = 550 N/m²: ' || char(13,10) || 'Concrete or clay tiles'),
 ('M01-g3','g = 750 N/m²: ' || char(13,10) || 'Biberschwanz-Doppeldeckung','g = 750 N/m²: ' || char(13,10) || 'Plain tiles, double lap'),
 ('M01-g4','Eigenlast frei eingeben','Enter the dead load'),
 ('M01-t31','Eindeckung','Roofing'),
 ('M01-g','g','g'),
 ('M01-grp32','Schneelast','Snow load'),
 ('M01-t35','Schneelastzone','Snow load zone'),
 ('M01-Zone1a','Zone 1a','Zone 1a'),
 ('M01-Zone2a','Zone 2a','Zone 2a'),
 ('M01-s6','Schneelast frei eingeben','Enter the snow load'),
 ('01txt31F1','Norddeutsches Tiefland','North German lowland'),
 ('M01-t32','Schneelast auf dem Boden','Ground snow load'),
 ('M01-s','s','s'),
 ('M01-ik','k','k'),
 ('M01-t33','Geländehöhe über NN','Altitude above sea level'),
 ('M01-grp41','Dämmung','Insulation'),
 ('M01-opt41','nicht druckfeste Dämmung','Insulation not pressure-resistant'),
 ('M01-opt42','druckfeste Dämmung','Pressure-resistant insulation'),
 ('M01-t41','Dämmstoffdicke','Insulation thickness'),
 ('M01-d','d','d'),
 ('M01-t42','Elastizitätsmodul','Modulus of elasticity'),
 ('M01-E','E','E'),
 ('M01-t43','Druckspannung bei 10 %','Stress at 10 % strain'),
 ('M01-sigma','σ','σ'),
 ('M01-i10','10','10'),
 ('M01-t45','Bezeichnung des Dämmstoffs','Insulation product'),
 ('01lab46h','Befestigung nicht druckfester Aufsparrendämmung','Fastening of insulation over rafters, not pressure-resistant'),
 ('01lab47h','Befestigung druckfester Aufsparrendämmung','Fastening of pressure-resistant insulation over rafters'),
 ('M01-grp42','Schalung','Boarding'),
 ('M01-t44','Dicke der Schalung','Boarding thickness'),
 ('M01-t','t','t'),
 ('M01-iUK','UK','UK'),
 ('M01-grp43','Konterlatte','Counter batten'),
 ('M01-Mat1GL','Nadelholz C24','Softwood C24'),
 ('M01-GL11','40/60 mm','40/60 mm'),
 ('M01-GL12','60/60 mm','60/60 mm'),
 ('M01-GL13','40/80 mm','40/80 mm'),
 ('M01-GL14','40/100 mm','40/100 mm'),
 ('M01-GL15','Sondermaß','Custom size'),
 ('M01-t48','b / h','b / h'),
 ('M01-Strich','/','/'),
 ('M01-t49','Einschraubwinkel','Screw angle'),
 ('M01-iSr','Sr','Sr'),
 ('M01-t51','Schraubentyp','Screw type'),
 ('M01-t52','Kopfform','Head form'),
 ('M01-t53','Durchmesser','Diameter'),
 ('M01-t54','Länge','Length'),
 ('M01-opt51A','optimierte Anordnung','Optimised arrangement'),
 ('M01-opt51B','Anordnung 1','Arrangement 1'),
 ('M01-opt51C','Anordnung 2','Arrangement 2'),
 ('M01-t61','Anzahl Pakete','Number of packs'),
 ('M01-P-0040','Windlastzone','Wind load zone'),
 ('M01-P-0041','Standort','Site'),
 ('M01-P-0040a','Windlast','Wind load'),
 ('M01-P-0041a','Geschwindigkeitsdruck','Velocity pressure');

-- Modul03 form: captions, panel checks.
-- Captions of frm_Modul03 as LabelInitialisieren sets them before the form loads; the hidden labels
-- lab_t11head..lab_t14head and lab_t25head..lab_t210head hold the texts BauteileSetzen gives the layer
-- options and the member groups. Symbols, indexes and units as the calculation reads the boxes: thicknesses
-- t in cm (steel plate in mm), angles in degrees, forces F_l,Ed and F_ax,Ed in kN, setting depth in cm.
INSERT INTO Tab_M03_Labels VALUES
 ('btn_P01','M03-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P02','M03-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P03','M03-btn_P03','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P04','M03-btn_P04','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P05','M03-btn_P05','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp11','M03-grp11','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11A','M03-opt11A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11B','M03-opt11B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp14','M03-grp14','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt12A','M03-opt12A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt12B','M03-opt12B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp12','M03-grp12','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11head','M03-lab_t11head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M03-lab_t12head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13head','M03-lab_t13head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M03-lab_t14head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt13','M03-lab_t11head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt14','M03-lab_t12head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt15','M03-opt15','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp13','M03-grp13','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt16A','M03-opt16A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt16B','M03-opt16B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15head','M03-lab_t15head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t15symbol','M03-lab_t15symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15index','M03-lab_t15index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t15unit','M03-lab_t15unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16head','M03-lab_t16head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t16symbol','M03-lab_t16symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16index','M03-lab_t16index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t16unit','M03-lab_t16unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t29head','M03-lab_t29head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t210head','M03-lab_t210head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t25head','M03-lab_t25head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t26head','M03-lab_t26head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t27head','M03-lab_t27head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t28head','M03-lab_t28head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('grp21','M03-lab_t29head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp22','M03-lab_t25head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp23','M03-lab_t27head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('lab_MatBauteil1','M03-lab_MatBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_FKLBauteil1','M03-lab_FKLBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_MatBauteil2','M03-lab_MatBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_FKLBauteil2','M03-lab_FKLBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t21head','M03-lab_t21head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t21symbol','M03-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M03-lab_t21index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M03-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M03-lab_t21head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t22symbol','M03-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M03-lab_t22index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M03-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21','M03-opt21','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,0,0),
 ('opt22','M03-opt22','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,0,0),
 ('lab_t23head','M03-lab_t23head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t23symbol','M03-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M03-lab_t23index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M03-lab_t23unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp24','M03-grp24','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M03-lab_t24head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t24symbol','M03-lab_t24symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','M03-lab_t24index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M03-lab_t16unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M03-grp_NKL','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL1','M03-opt_NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M03-opt_NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M03-opt_NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M03-grp_LED','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED1','M03-opt_LED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','M03-opt_LED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','M03-opt_LED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','M03-opt_LED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','M03-opt_LED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M03-grp_Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M03-lab_t31head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t31symbol','M03-lab_t31symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M03-lab_t31index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M03-lab_t31unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M03-lab_t32head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t32symbol','M03-lab_t24symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32index','M03-lab_t32index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32unit','M03-lab_t16unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33head','M03-lab_t33head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t33symbol','M03-lab_t31symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33index','M03-lab_t33index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t33unit','M03-lab_t31unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M03-lab_t41head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M03-lab_t42head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M03-lab_t43head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t44head','M03-lab_t44head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
-- Captions of the report (Modul03.xml) and of the results panel (M03-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M03-R-Norm','Nachweis nach','Design code'),
 ('M03-R-KraftFaser','Winkel der Kraft zur Faser','Angle of the force to the grain'),
 ('M03-R-KraftZurFaser','Kraft zur Faser','force to grain'),
 ('M03-R-KFW','Kraft-Faser-Winkel','Force-grain angle'),
 ('M03-R-fh','Lochleibungsfestigkeit','Embedment strength'),
 ('M03-R-Lochleibung','Lochleibung','Embedment'),
 ('M03-R-Mindestabstaende','Mindestabstände','Minimum spacings'),
 ('M03-R-NutzungEinwirkungen','Nutzung, Einwirkungen','Service, actions'),
 ('M03-R-VM','Verbindungsmittel','Fasteners'),
 ('M03-R-Einbau','Einbau','Installation'),
 ('M03-R-Setztiefe','Setztiefe','setting depth'),
 ('M03-R-My','Fließmoment','Yield moment'),
 ('M03-R-MyAx','Fließmoment, Ausziehen','Yield moment, withdrawal'),
 ('M03-R-lef','Wirksame Längen','Effective lengths'),
 ('M03-R-Kopf','Kopf','head'),
 ('M03-R-Schaft','Schaft','shank'),
 ('M03-R-Spitze','Spitze','tip'),
 ('M03-R-f1k','Ausziehparameter','Withdrawal parameters'),
 ('M03-R-Rax','Ausziehtragfähigkeit','Withdrawal capacity'),
 ('M03-R-RaxSr','Ausziehtragfähigkeit der Schraube','Withdrawal capacity of the screw'),
 ('M03-R-desAnschlusses','des Anschlusses','of the connection'),
 ('M03-R-Rla','Tragfähigkeit auf Abscheren je Scherfuge','Lateral capacity per shear plane'),
 ('M03-R-Rd','Tragfähigkeit','Capacity'),
 ('M03-R-EtaLa','Ausnutzungsgrad Abscheren','Utilisation in shear'),
 ('M03-R-EtaAx','Ausnutzungsgrad Herausziehen','Utilisation in withdrawal'),
 ('M03-R-Eta','Ausnutzungsgrad','Utilisation'),
 ('M03-R-Abscheren','Abscheren','shear'),
 ('M03-R-Herausziehen','Herausziehen','withdrawal'),
 ('M03-R-kombiniert','kombiniert','combined'),
 ('M03-R-Abstaende1','Abstände Bauteil 1','Spacings member 1'),
 ('M03-R-Abstaende2','Abstände Bauteil 2','Spacings member 2');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M03-btn_P01','Verbindung','Connection'),
 ('M03-btn_P02','Bauteile','Members'),
 ('M03-btn_P03','Belastung','Loads'),
 ('M03-btn_P04','Schrauben','Screws'),
 ('M03-btn_P05','Ergebnisse','Results'),
 ('M03-grp11','Schnittigkeit','Shear planes'),
 ('M03-opt11A','einschnittig','single shear'),
 ('M03-opt11B','zweischnittig','double shear'),
 ('M03-grp14','Verschraubung','Screwing'),
 ('M03-opt12A','von einer Seite','from one side'),
 ('M03-opt12B','von beiden Seiten','from both sides'),
 ('M03-grp12','Schichtfolge','Layer sequence'),
 ('M03-lab_t11head','Holz - Holz','timber - timber'),
 ('M03-lab_t12head','Stahlblech - Holz','steel plate - timber'),
 ('M03-lab_t13head','Holz - Holz - Holz','timber - timber - timber'),
 ('M03-lab_t14head','Holz - Stahlblech - Holz','timber - steel plate - timber'),
 ('M03-opt15','Stahlblech außen','steel plate outside'),
 ('M03-grp13','Schraube','Screw'),
 ('M03-opt16A','nicht vorgebohrt','not pre-drilled'),
 ('M03-opt16B','vorgebohrt','pre-drilled'),
 ('M03-lab_t15head','Setztiefe des Kopfes','Setting depth of the head'),
 ('M03-lab_t15symbol','s','s'),
 ('M03-lab_t15index','VM','VM'),
 ('M03-lab_t15unit','cm','cm'),
 ('M03-lab_t16head','Einschraubwinkel','Screw angle'),
 ('M03-lab_t16symbol','β','β'),
 ('M03-lab_t16index','Sr','Sr'),
 ('M03-lab_t16unit','°','°'),
 ('M03-lab_t29head','Seitenholz','Side member'),
 ('M03-lab_t210head','Mittelholz','Middle member'),
 ('M03-lab_t25head','Hauptholz','Main member'),
 ('M03-lab_t26head','Seitenhölzer','Side members'),
 ('M03-lab_t27head','Stahlblech außen','Outer steel plate'),
 ('M03-lab_t28head','Stahlblech innen','Slotted-in steel plate'),
 ('M03-lab_MatBauteil1','Material :','Material :'),
 ('M03-lab_FKLBauteil1','Festigkeitsklasse :','Strength class :'),
 ('M03-lab_t21head','Dicke','Thickness'),
 ('M03-lab_t21symbol','t','t'),
 ('M03-lab_t21index','1','1'),
 ('M03-lab_t21unit','cm','cm'),
 ('M03-lab_t22index','2','2'),
 ('M03-opt21','S 235','S 235'),
 ('M03-opt22','S 355','S 355'),
 ('M03-lab_t23head','Blechdicke','Plate thickness'),
 ('M03-lab_t23index','S','S'),
 ('M03-lab_t23unit','mm','mm'),
 ('M03-grp24','Winkel','Angle'),
 ('M03-lab_t24head','Winkel zwischen den Bauteilen','Angle between the members'),
 ('M03-lab_t24symbol','α','α'),
 ('M03-lab_t24index','B','B'),
 ('M03-grp_NKL','Nutzungsklasse','Service class'),
 ('M03-opt_NKL1','NKL 1','SC 1'),
 ('M03-opt_NKL2','NKL 2','SC 2'),
 ('M03-opt_NKL3','NKL 3','SC 3'),
 ('M03-grp_LED','Lasteinwirkungsdauer','Load duration'),
 ('M03-opt_LED1','ständig','permanent'),
 ('M03-opt_LED2','lang','long-term'),
 ('M03-opt_LED3','mittel','medium-term'),
 ('M03-opt_LED4','kurz','short-term'),
 ('M03-opt_LED5','sehr kurz','instantaneous'),
 ('M03-grp_Belastung','Belastung (Bemessungswerte)','Loads (design values)'),
 ('M03-lab_t31head','Abscherkraft','Lateral force'),
 ('M03-lab_t31symbol','F','F'),
 ('M03-lab_t31index','l,Ed','l,Ed'),
 ('M03-lab_t31unit','kN','kN'),
 ('M03-lab_t32head','Winkel Kraft - Faser','Angle force - grain'),
 ('M03-lab_t32index','F','F'),
 ('M03-lab_t33head','Axialkraft','Axial force'),
 ('M03-lab_t33index','ax,Ed','ax,Ed'),
 ('M03-lab_t41head','Schraubentyp','Screw type'),
 ('M03-lab_t42head','Kopfform','Head'),
 ('M03-lab_t43head','Durchmesser','Diameter'),
 ('M03-lab_t44head','Länge','Length'),
 ('M03-P-0028','Schraube in Vorbohrung eingedreht','Screw driven into a pre-drilled hole'),
 ('M03-P-0029','Schraube ohne Vorbohrung eingedreht','Screw driven without pre-drilling');
-- Panel of each input box (continueCheck reads panel button GrpIndex - 1: P04 opens when panels 1 to 3 hold
-- no error, the results panel P05 when panel 4 holds none either); required boxes: the shear force, the
-- thicknesses (BauteileSetzen clears the error of a hidden member) and the screw length, which stays empty
-- until a screw is chosen in the tree, so the results panel waits for one. The screw's diameter and length
-- boxes hold the tree's texts (d=8.0mm, L=160mm), not numbers.
ALTER TABLE Tab_M03_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M03_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M03_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_Schnittigkeit','txt_Scherfugen','txt_Schichtfolge','txt_Vorgebohrt','txt_sVM','txt_BetaSr') THEN 1
 WHEN ControlName IN ('txt_t1','txt_t2','txt_tSt','txt_Stahlguete','txt_ALFA1','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2') THEN 2
 WHEN ControlName IN ('txt_V_d','txt_N_d','txt_ALFA_XY','txt_LED','txt_NKL') THEN 3 ELSE 4 END,
 MustInput = ControlName IN ('txt_V_d','txt_t1','txt_t2','txt_tSt','txt_lSr');

-- Modul07 form: captions, panel checks.
-- Captions of frm_Modul07 as LabelInitialisieren sets them before the form loads (hidden labels as in
-- Modul03); thicknesses t in cm (the steel plate too: the calculation takes txt_tSt in cm), angles in
-- degrees, forces N_d and V_d in kN, setting depth in cm.
INSERT INTO Tab_M07_Labels VALUES
 ('btn_P01','M07-btn_P01','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P02','M07-btn_P02','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P03','M07-btn_P03','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P04','M07-btn_P04','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P05','M07-btn_P05','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('btn_P06','M07-btn_P06','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp11','M07-grp11','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11A','M07-opt11A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt11B','M07-opt11B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp14','M07-grp14','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt12A','M07-opt12A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt12B','M07-opt12B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp12','M07-grp12','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t11head','M07-lab_t11head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t12head','M07-lab_t12head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t13head','M07-lab_t13head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t14head','M07-lab_t14head','TT-Keiner',0,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt13','M07-lab_t11head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt14','M07-lab_t12head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt15','M07-opt15','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t29head','M07-lab_t29head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t210head','M07-lab_t210head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t25head','M07-lab_t25head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t26head','M07-lab_t26head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t27head','M07-lab_t27head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t28head','M07-lab_t28head','TT-Keiner',0,1,'Microsoft Sans Serif',8.0,0,0),
 ('grp21','M07-lab_t29head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp22','M07-lab_t25head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('grp23','M07-lab_t27head','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,1,0),
 ('lab_MatBauteil1','M07-lab_MatBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_FKLBauteil1','M07-lab_FKLBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_MatBauteil2','M07-lab_MatBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_FKLBauteil2','M07-lab_FKLBauteil1','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t21head','M07-lab_t21head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t21symbol','M07-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21index','M07-lab_t21index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t21unit','M07-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22head','M07-lab_t21head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t22symbol','M07-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22index','M07-lab_t22index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t22unit','M07-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt21','M07-opt21','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,0,0),
 ('opt22','M07-opt22','TT-Keiner',1,1,'Microsoft Sans Serif',9.0,0,0),
 ('lab_t23head','M07-lab_t23head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t23symbol','M07-lab_t21symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23index','M07-lab_t23index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t23unit','M07-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp24','M07-grp24','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24head','M07-lab_t24head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t24symbol','M07-lab_t24symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24index','M07-lab_t24index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t24unit','M07-lab_t24unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp31','M07-grp31','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31A','M07-opt31A','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt31B','M07-opt31B','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31head','M07-lab_t31head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t31symbol','M07-lab_t31symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31index','M07-lab_t31index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t31unit','M07-lab_t21unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32head','M07-lab_t32head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t32symbol','M07-lab_t32symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32index','M07-lab_t32index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t32unit','M07-lab_t24unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_NKL','M07-grp_NKL','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL1','M07-opt_NKL1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL2','M07-opt_NKL2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_NKL3','M07-opt_NKL3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_LED','M07-grp_LED','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED1','M07-opt_LED1','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED2','M07-opt_LED2','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED3','M07-opt_LED3','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED4','M07-opt_LED4','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('opt_LED5','M07-opt_LED5','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('grp_Belastung','M07-grp_Belastung','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41head','M07-lab_t41head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t41symbol','M07-lab_t41symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41index','M07-lab_t41index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t41unit','M07-lab_t41unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42head','M07-lab_t42head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t42symbol','M07-lab_t24symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42index','M07-lab_t42index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t42unit','M07-lab_t24unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43head','M07-lab_t43head','TT-Keiner',1,1,'Microsoft Sans Serif',8.0,0,0),
 ('lab_t43symbol','M07-lab_t43symbol','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43index','M07-lab_t41index','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t43unit','M07-lab_t41unit','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t51head','M07-lab_t51head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t52head','M07-lab_t52head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t53head','M07-lab_t53head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0),
 ('lab_t54head','M07-lab_t54head','TT-Keiner',1,1,'Microsoft Sans Serif',8.25,0,0);
-- Captions of the report (Modul07.xml) and of the results panel (M07-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M07-R-Norm','Nachweis nach','Design code'),
 ('M07-R-Nutzung','Nutzung','Service'),
 ('M07-R-NutzungEinwirkung','Nutzung, Einwirkung','Service, action'),
 ('M07-R-Nd','Normalkraft (Bemessungswert)','Axial force (design value)'),
 ('M07-R-VM','Verbindungsmittel','Fasteners'),
 ('M07-R-nSr','Anzahl Schrauben','Number of screws'),
 ('M07-R-zulL','zulässige Länge','permissible length'),
 ('M07-R-bis','bis','to'),
 ('M07-R-Setztiefe','Setztiefe','setting depth'),
 ('M07-R-Mindestabstaende','Mindestabstände','Minimum spacings'),
 ('M07-R-Abstaende','Abstände','Spacings'),
 ('M07-R-lef','Wirksame Längen','Effective lengths'),
 ('M07-R-Kopf','Kopf','head'),
 ('M07-R-Schaft','Schaft','shank'),
 ('M07-R-Spitze','Spitze','tip'),
 ('M07-R-RdSr','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M07-R-RdAnschluss','Tragfähigkeit des Anschlusses','Capacity of the connection'),
 ('M07-R-Rd','Tragfähigkeit','Capacity'),
 ('M07-R-jeSr','je Schraube','per screw'),
 ('M07-R-Anschluss','Anschluss','connection'),
 ('M07-R-Eta','Ausnutzungsgrad','Utilisation'),
 ('M07-R-Ergebnis','Ergebnis','Result'),
 ('M07-R-OK','Nachweis erfüllt','Check fulfilled'),
 ('M07-R-nichtOK','Nachweis nicht erfüllt','Check not fulfilled');
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M07-btn_P01','Verbindung','Connection'),
 ('M07-btn_P02','Bauteile','Members'),
 ('M07-btn_P03','Anordnung','Arrangement'),
 ('M07-btn_P04','Belastung','Loads'),
 ('M07-btn_P05','Schrauben','Screws'),
 ('M07-btn_P06','Ergebnisse','Results'),
 ('M07-grp11','Schnittigkeit','Shear planes'),
 ('M07-opt11A','einschnittig','single shear'),
 ('M07-opt11B','zweischnittig','double shear'),
 ('M07-grp14','Verschraubung','Screwing'),
 ('M07-opt12A','von einer Seite','from one side'),
 ('M07-opt12B','von beiden Seiten','from both sides'),
 ('M07-grp12','Schichtfolge','Layer sequence'),
 ('M07-lab_t11head','Holz - Holz','timber - timber'),
 ('M07-lab_t12head','Stahlblech - Holz','steel plate - timber'),
 ('M07-lab_t13head','Holz - Holz - Holz','timber - timber - timber'),
 ('M07-lab_t14head','Holz - Stahlblech - Holz','timber - steel plate - timber'),
 ('M07-opt15','Stahlblech außen','steel plate outside'),
 ('M07-lab_t29head','Seitenholz','Side member'),
 ('M07-lab_t210head','Mittelholz','Middle member'),
 ('M07-lab_t25head','Hauptholz','Main member'),
 ('M07-lab_t26head','Seitenhölzer','Side members'),
 ('M07-lab_t27head','Stahlblech außen','Outer steel plate'),
 ('M07-lab_t28head','Stahlblech innen','Slotted-in steel plate'),
 ('M07-lab_MatBauteil1','Material :','Material :'),
 ('M07-lab_FKLBauteil1','Festigkeitsklasse :','Strength class :'),
 ('M07-lab_t21head','Dicke','Thickness'),
 ('M07-lab_t21symbol','t','t'),
 ('M07-lab_t21index','1','1'),
 ('M07-lab_t21unit','cm','cm'),
 ('M07-lab_t22index','2','2'),
 ('M07-opt21','S 235','S 235'),
 ('M07-opt22','S 355','S 355'),
 ('M07-lab_t23head','Blechdicke','Plate thickness'),
 ('M07-lab_t23index','S','S'),
 ('M07-grp24','Winkel','Angle'),
 ('M07-lab_t24head','zwischen den Bauteilen','between the members'),
 ('M07-lab_t24symbol','α','α'),
 ('M07-lab_t24index','B','B'),
 ('M07-lab_t24unit','°','°'),
 ('M07-grp31','Schraubenanordnung','Screw arrangement'),
 ('M07-opt31A','parallel','parallel'),
 ('M07-opt31B','gekreuzt','crossed'),
 ('M07-lab_t31head','Setztiefe des Kopfes','Setting depth of the head'),
 ('M07-lab_t31symbol','s','s'),
 ('M07-lab_t31index','VM','VM'),
 ('M07-lab_t32head','Einschraubwinkel','Screw angle'),
 ('M07-lab_t32symbol','β','β'),
 ('M07-lab_t32index','Sr','Sr'),
 ('M07-grp_NKL','Nutzungsklasse','Service class'),
 ('M07-opt_NKL1','NKL 1','SC 1'),
 ('M07-opt_NKL2','NKL 2','SC 2'),
 ('M07-opt_NKL3','NKL 3','SC 3'),
 ('M07-grp_LED','Lasteinwirkungsdauer','Load duration'),
 ('M07-opt_LED1','ständig','permanent'),
 ('M07-opt_LED2','lang','long-term'),
 ('M07-opt_LED3','mittel','medium-term'),
 ('M07-opt_LED4','kurz','short-term'),
 ('M07-opt_LED5','sehr kurz','instantaneous'),
 ('M07-grp_Belastung','Belastung (Bemessungswerte)','Loads (design values)'),
 ('M07-lab_t41head','Querkraft','Shear force'),
 ('M07-lab_t41symbol','V','V'),
 ('M07-lab_t41index','d','d'),
 ('M07-lab_t41unit','kN','kN'),
 ('M07-lab_t42head','Winkel Kraft - Faser','Angle force - grain'),
 ('M07-lab_t42index','F','F'),
 ('M07-lab_t43head','Normalkraft','Axial force'),
 ('M07-lab_t43symbol','N','N'),
 ('M07-lab_t51head','Schraubentyp','Screw type'),
 ('M07-lab_t52head','Kopfform','Head'),
 ('M07-lab_t53head','Durchmesser','Diameter'),
 ('M07-lab_t54head','Länge','Length');
-- Panel of each input box (continueCheck: P05 opens when panels 1 to 4 hold no error, the results panel P06
-- when panel 5 holds none either); required boxes: the second member's thickness and the screw angle (the form
-- itself requires t1 or the plate thickness by layer sequence) and the screw length, which stays empty until
-- a screw is chosen in the tree; the screw's diameter and length boxes hold texts, as in Modul03.
ALTER TABLE Tab_M07_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M07_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M07_Controls SET GrpIndex = CASE
 WHEN ControlName IN ('txt_Schnittigkeit','txt_Scherfugen','txt_Schichtfolge') THEN 1
 WHEN ControlName IN ('txt_t1','txt_t2','txt_tSt','txt_Stahlguete','txt_ALFA1','txt_MatBauteil1','txt_FKLBauteil1','txt_MatBauteil2','txt_FKLBauteil2') THEN 2
 WHEN ControlName IN ('txt_SrVar','txt_sVM','txt_BetaSr') THEN 3
 WHEN ControlName IN ('txt_V_d','txt_N_d','txt_ALFA_XY','txt_LED','txt_NKL') THEN 4 ELSE 5 END,
 MustInput = ControlName IN ('txt_t2','txt_BetaSr','txt_lSr');
-- Texts of the form's own error numbers (as 4-6 of Modul03): both forces 0, t1 below 0.8, t1 above 1.
INSERT INTO Tab_ErrProvider (TextIndex, D, GB) VALUES (301,'V_d und N_d dürfen nicht beide 0 sein!','V_d and N_d must not both be 0!'),
 (302,'Für dieses Material ist t1 mindestens 0.8!','For this material t1 is at least 0.8!'),(303,'Für dieses Material ist t1 höchstens 1!','For this material t1 is at most 1!');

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
-- chosen in the tree) panel 5. Beams meet at an angle strictly between 0° and 180°. The screw groups at most
-- keep their list's index.
ALTER TABLE Tab_M06_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M06_Controls ADD COLUMN MustInput BOOLEAN;
INSERT INTO Tab_M06_Controls (ControlName, Linked, DefaultValue, InputTyp) VALUES ('txt_nVMGrp', 'T10-22', '', 2);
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
-- Captions of the report (Modul10.xml) and of the results panel (M10-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M10-R-Norm','Nachweis nach','Design code'),
 ('M10-R-F90d','Anschlusskraft rechtwinklig zur Faser','Connection force perpendicular to the grain'),
 ('M10-R-Reihen','Verbindungsmittelreihen','Fastener rows'),
 ('M10-R-a','Abstand vom belasteten Rand','Distance from the loaded edge'),
 ('M10-R-Festigkeit','Festigkeit','Strength'),
 ('M10-R-Beiwerte','Beiwerte','Factors'),
 ('M10-R-Ft90','Querzugkraft','Tension force perpendicular to the grain'),
 ('M10-R-R90','Querzugtragfähigkeit','Capacity in tension perpendicular to the grain'),
 ('M10-R-Querzug','Querzug','Tension perp.'),
 ('M10-R-Eta90','Ausnutzungsgrad Querzug','Utilisation in tension perpendicular to the grain'),
 ('M10-R-EtaSr','Ausnutzungsgrad Schrauben','Utilisation of the screws'),
 ('M10-R-Ausnutzung','Ausnutzung','utilisation'),
 ('M10-R-Schraube','Schraube','Screw'),
 ('M10-R-RSr','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M10-R-nSr','Anzahl Schrauben','Number of screws');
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
-- Captions of the report (Modul12.xml) and of the results panel (M12-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M12-R-Norm','Nachweis nach','Design code'),
 ('M12-R-Vd','Auflagerkraft (Bemessungswert)','Support force (design value)'),
 ('M12-R-fc90','Querdruckfestigkeit','Compressive strength perpendicular to the grain'),
 ('M12-R-Anordnung','Anordnung','Arrangement'),
 ('M12-R-Abstaende','Abstände','Spacings'),
 ('M12-R-Schraube','Schraube','Screw'),
 ('M12-R-Rax','Tragfähigkeit auf Herausziehen','Withdrawal capacity'),
 ('M12-R-Rki','Tragfähigkeit auf Knicken','Buckling capacity'),
 ('M12-R-RSr','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M12-R-R190','Querdrucktragfähigkeit an der Auflagerfläche','Compression capacity perpendicular to the grain at the bearing area'),
 ('M12-R-R290','Querdrucktragfähigkeit in Höhe der Schraubenspitzen','Compression capacity perpendicular to the grain at the level of the screw tips'),
 ('M12-R-R90','Querdrucktragfähigkeit','Compression capacity perpendicular to the grain'),
 ('M12-R-Herausziehen','Herausziehen','Withdrawal'),
 ('M12-R-JeSr','Je Schraube','Per screw'),
 ('M12-R-lef','Wirksame Längen','Effective lengths'),
 ('M12-R-Querdruck','Querdruck','Compression perp.'),
 ('M12-R-NKL','Nutzungsklasse','SC');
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
-- Captions of the report (Modul13.xml) and of the results panel (M13-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M13-R-Norm','Nachweis nach','Design code'),
 ('M13-R-Lastnorm','Lasten nach','Loads to'),
 ('M13-R-System','System und Belastung','System and loading'),
 ('M13-R-Lasten','Lasten','Loads'),
 ('M13-R-LED','Lasteinwirkungsdauer','Load duration'),
 ('M13-R-Material','Material','Material'),
 ('M13-R-zA','Schwerpunktabstand','Centroid distance'),
 ('M13-R-TFK','Tragfähigkeit','load-bearing capacity'),
 ('M13-R-GTK','Gebrauchstauglichkeit','serviceability'),
 ('M13-R-Schraube','Schraube','Screw'),
 ('M13-R-Kopf','Kopf','head'),
 ('M13-R-Spitze','Spitze','tip'),
 ('M13-R-Kombination','Kombination','combination'),
 ('M13-R-Biegung','Biegung','Bending'),
 ('M13-R-Ausnutzung','Ausnutzung','utilisation'),
 ('M13-R-Normalspannung','Normalspannung','normal stress'),
 ('M13-R-Schub','Schub','Shear'),
 ('M13-R-Verbund','Verbundquerschnitt','Composite section'),
 ('M13-R-OhneSchalung','Ohne Schalung zwischen den Bauteilen','No sheathing between the members'),
 ('M13-R-EIef','Wirksame Biegesteifigkeit','Effective bending stiffness'),
 ('M13-R-Verbindung','Verbindung','Connection'),
 ('M13-R-Holz','Holz','timber'),
 ('M13-R-schnittig','schnittig','shear'),
 ('M13-R-RdSr','Tragfähigkeit je Schraube','capacity per screw'),
 ('M13-R-RSr','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M13-R-VM','Verbindungsmittel','Fasteners'),
 ('M13-R-Setztiefe','Setztiefe','setting depth'),
 ('M13-R-sVM','Setztiefe','Setting depth'),
 ('M13-R-Reihen','Reihen','rows'),
 ('M13-R-vorgebohrt','Schrauben vorgebohrt','Screws pre-drilled'),
 ('M13-R-nichtVorgebohrt','Schrauben nicht vorgebohrt','Screws not pre-drilled'),
 ('M13-R-Durchbiegungen','Durchbiegungen','Deflections'),
 ('M13-R-Durchbiegung','Durchbiegung','Deflection'),
 ('M13-R-quasi','quasi-ständig','quasi-permanent'),
 ('M13-R-Schwingung','Schwingung','Vibration'),
 ('M13-R-Bearbeiter','Bearbeiter','Engineer'),
 ('M13-R-Herausziehen','Herausziehen','Withdrawal'),
 ('M13-R-EtaM','Ausnutzung Biegung','Bending utilisation'),
 ('M13-R-EtaV','Ausnutzung Schub','Shear utilisation'),
 ('M13-R-EtaVM','Ausnutzung Schrauben','Screw utilisation'),
 ('M13-R-oben','oben','top'),
 ('M13-R-unten','unten','bottom'),
 ('M13-R-EI','Biegesteifigkeit','Bending stiffness');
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
-- Captions of the report (Modul14.xml) and of the results panel (M14-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M14-R-Norm','Nachweis nach','Design code'),
 ('M14-R-Lastnorm','Lasten nach','Loads to'),
 ('M14-R-System','System und Belastung','System and loading'),
 ('M14-R-Lasten','Lasten','Loads'),
 ('M14-R-LED','Lasteinwirkungsdauer','Load duration'),
 ('M14-R-Lastaufteilung','Lastaufteilung','Load sharing'),
 ('M14-R-EI','Biegesteifigkeit','Bending stiffness'),
 ('M14-R-Lastanteil','Lastanteil','Load share'),
 ('M14-R-qd','Bemessungslast','Design load'),
 ('M14-R-ueberSr','über die Schrauben','through the screws'),
 ('M14-R-QS','Querschnittsnachweise','Cross-section checks'),
 ('M14-R-EtaM','Ausnutzung Biegung','utilisation in bending'),
 ('M14-R-Biegung','Biegung','bending'),
 ('M14-R-Schub','Schub','shear'),
 ('M14-R-Durchbiegungen','Durchbiegungen','Deflections'),
 ('M14-R-Durchbiegung','Durchbiegung','Deflection'),
 ('M14-R-wfin','Enddurchbiegung','Final deflection'),
 ('M14-R-quasi','quasi-ständig','quasi-permanent'),
 ('M14-R-Einschraubwinkel','Einschraubwinkel','Screw angle'),
 ('M14-R-eVM','Schraubenabstand','Screw spacing'),
 ('M14-R-Schrauben','Schrauben','screws'),
 ('M14-R-uebereinander','übereinander','one above the other'),
 ('M14-R-nebeneinander','nebeneinander','side by side'),
 ('M14-R-jeGruppe','je Gruppe','per group'),
 ('M14-R-F90','Kraft je Schraube','Force per screw'),
 ('M14-R-R90','Tragfähigkeit je Schraube','Capacity per screw'),
 ('M14-R-EtaTraeger','Ausnutzung Träger','Beam utilisation'),
 ('M14-R-EtaVerst','Ausnutzung Verstärkung','Reinforcement utilisation'),
 ('M14-R-Bearbeiter','Bearbeiter','Engineer');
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
UPDATE Tab_M14_Controls SET MinDefInclude = 0 WHERE ControlName IN ('txt_LSys','txt_bStahl','txt_hStahl','txt_g');
UPDATE Tab_M14_Controls SET InputTyp = 2 WHERE ControlName IN ('txt_vorgebohrt','txt_SelProfilStahl');
-- A steel reinforcement leaves the timber reinforcement's material and strength class lists without a choice (-1).
UPDATE Tab_M14_Controls SET MinDef = -1 WHERE ControlName IN ('txt_MatBauteil2','txt_FKLBauteil2');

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
-- Captions of the report (Modul0303.xml) and of the results panel (M0303-D-*).
INSERT INTO Tab_Language (TextIndex, D, GB) VALUES
 ('M0303-R-Norm','Nachweis nach','Design code'),
 ('M0303-R-Neigung','Neigung','slope'),
 ('M0303-R-Hebelarm','Erforderlicher Hebelarm','Required lever arm'),
 ('M0303-R-nInnen','Schrauben Zug-/Druckplatte innen','Screws, inner tension/compr. plate'),
 ('M0303-R-nAussen','Schrauben Zug-/Druckplatte außen','Screws, outer tension/compr. plate');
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
 ('M0303-LF9','LF 9','LC 9'),
 ('M0303-ZD-Schraube','Schraube der Zug-/Druckplatten','Screw of the tension/compression plates'),
 ('M0303-ZD-LinksRechts','links / rechts','left / right'),
 ('M0303-ZD-InnenAussen','innen / außen','inner / outer');
-- Panel of each input box (continueCheck reads the panel button GrpIndex - 1); every number box must be filled.
ALTER TABLE Tab_M0303_Controls ADD COLUMN GrpIndex INTEGER;
ALTER TABLE Tab_M0303_Controls ADD COLUMN MustInput BOOLEAN;
UPDATE Tab_M0303_Controls SET MustInput = (InputTyp = 0), GrpIndex = CASE
 WHEN ControlName IN ('txt_Variante','txt_sVM','txt_BetaSr') THEN 1
 WHEN ControlName LIKE '%Binder%' OR ControlName LIKE '%Bauteil1' OR ControlName LIKE '%Kragarm' THEN 2
 WHEN ControlName LIKE '%Stuetze%' OR ControlName LIKE '%Bauteil2' OR ControlName IN ('txt_nd','txt_L_ef') THEN 3 ELSE 4 END;
-- Result panel and report of the corner: inputs, lever arm and screws of the inner and outer plate, the screw and
-- the results of each load case with an entry (StatikM0303_Ausgabe.set_OutputVariablesM0303); the print path reads
-- the same content from Modul0303.xml, with the internal forces of each load case. The panel sets its rows in 6 pt
-- with a fixed row height, so that those of all nine load cases fit.
INSERT INTO Tab_TextCodeForOutput (TextKey, TextCode) SELECT column1, '[PARA][TAB][COL]100/% L[/COL][/TAB][LINE][FONT]NAME=Arial,SIZE=12,BOLD[/FONT][LDIS]4[/LDIS][TXTID]STR-Modul0303[/TXTID][/LINE]
[TAB][COL]40/% L,60/% L[/COL][/TAB]
[LINE][FONT]NAME=Arial,SIZE=6[/FONT][LDIS]0[/LDIS][FIXLH]1[/FIXLH][TXTID]M0303-R-Norm[/TXTID]|[VAR]CodeTimber[/VAR][/LINE]
[LINE][TXTID]M0303-P01[/TXTID]|[VAR]Variante[/VAR][/LINE]
[LINE][TXTID]M0303-P02[/TXTID]|[VAR]FKL1[/VAR], b/h = [VAR]b1[/VAR]/[VAR]h1[/VAR] cm, [TXTID]M0303-R-Neigung[/TXTID] [VAR]Alfa1[/VAR] °[/LINE]
[LINE][TXTID]M0303-P03[/TXTID]|[VAR]FKL2[/VAR], b/h = [VAR]b2[/VAR]/[VAR]h2[/VAR] cm[/LINE]
[LINE][TXTID]M0303-grp_NKL[/TXTID]|[VAR]NKL[/VAR][/LINE]
[LINE][TXTID]M0303-R-Hebelarm[/TXTID]|[VAR]xM_eff[/VAR] cm[/LINE]
[LINE][TXTID]M0303-R-nInnen[/TXTID]|[VAR]nZD_Innen[/VAR][/LINE]
[LINE][TXTID]M0303-R-nAussen[/TXTID]|[VAR]nZD_Aussen[/VAR][/LINE]
[LINE][TXTID]M0303-ZD-Schraube[/TXTID]|[VAR]Schraube[/VAR][/LINE]
[IF]LF1[IS]TRUE[THEN][LINE][TXTID]M0303-LF1[/TXTID], [VAR]KLED1[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i1[/VAR] / [VAR]F_lEd_a1[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd1[/VAR] kN, n = [VAR]n_i1[/VAR] / [VAR]n_a1[/VAR][/LINE][/IF]
[IF]LF2[IS]TRUE[THEN][LINE][TXTID]M0303-LF2[/TXTID], [VAR]KLED2[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i2[/VAR] / [VAR]F_lEd_a2[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd2[/VAR] kN, n = [VAR]n_i2[/VAR] / [VAR]n_a2[/VAR][/LINE][/IF]
[IF]LF3[IS]TRUE[THEN][LINE][TXTID]M0303-LF3[/TXTID], [VAR]KLED3[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i3[/VAR] / [VAR]F_lEd_a3[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd3[/VAR] kN, n = [VAR]n_i3[/VAR] / [VAR]n_a3[/VAR][/LINE][/IF]
[IF]LF4[IS]TRUE[THEN][LINE][TXTID]M0303-LF4[/TXTID], [VAR]KLED4[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i4[/VAR] / [VAR]F_lEd_a4[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd4[/VAR] kN, n = [VAR]n_i4[/VAR] / [VAR]n_a4[/VAR][/LINE][/IF]
[IF]LF5[IS]TRUE[THEN][LINE][TXTID]M0303-LF5[/TXTID], [VAR]KLED5[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i5[/VAR] / [VAR]F_lEd_a5[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd5[/VAR] kN, n = [VAR]n_i5[/VAR] / [VAR]n_a5[/VAR][/LINE][/IF]
[IF]LF6[IS]TRUE[THEN][LINE][TXTID]M0303-LF6[/TXTID], [VAR]KLED6[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i6[/VAR] / [VAR]F_lEd_a6[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd6[/VAR] kN, n = [VAR]n_i6[/VAR] / [VAR]n_a6[/VAR][/LINE][/IF]
[IF]LF7[IS]TRUE[THEN][LINE][TXTID]M0303-LF7[/TXTID], [VAR]KLED7[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i7[/VAR] / [VAR]F_lEd_a7[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd7[/VAR] kN, n = [VAR]n_i7[/VAR] / [VAR]n_a7[/VAR][/LINE][/IF]
[IF]LF8[IS]TRUE[THEN][LINE][TXTID]M0303-LF8[/TXTID], [VAR]KLED8[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i8[/VAR] / [VAR]F_lEd_a8[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd8[/VAR] kN, n = [VAR]n_i8[/VAR] / [VAR]n_a8[/VAR][/LINE][/IF]
[IF]LF9[IS]TRUE[THEN][LINE][TXTID]M0303-LF9[/TXTID], [VAR]KLED9[/VAR]|F[TIEF]l,Ed[/TIEF] = [VAR]F_lEd_i9[/VAR] / [VAR]F_lEd_a9[/VAR] kN, F[TIEF]ax,Rd[/TIEF] = [VAR]F_axRd9[/VAR] kN, n = [VAR]n_i9[/VAR] / [VAR]n_a9[/VAR][/LINE][/IF]
[LINE][FIXLH]0[/FIXLH][/LINE]
[/PARA]' FROM (VALUES ('M0303-D-DIN1052-08'), ('M0303-D-EC'));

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
 ('M0601-ReihenRechts','Schraubenreihen (rechts)','Screw rows (right)'),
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
[LINE][TXTID]M0601-n_Sr[/TXTID]|[VAR]n_Sr[/VAR][/LINE]
[LINE][TXTID]M0601-Reihen[/TXTID]|[VAR]Reihen[/VAR][/LINE]
[LINE][TXTID]M0601-ReihenRechts[/TXTID]|[VAR]ReihenRechts[/VAR][/LINE]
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
[LINE][TXTID]M0601-n_Sr[/TXTID]|[VAR]n_Sr[/VAR][/LINE]
[LINE][TXTID]M0601-Reihen[/TXTID]|[VAR]Reihen[/VAR][/LINE]
[LINE][TXTID]M0601-ReihenRechts[/TXTID]|[VAR]ReihenRechts[/VAR][/LINE]
[LINE][TXTID]M0601-Nachweis[/TXTID]|[VAR]Nachweis[/VAR][/LINE]
[/PARA]');
