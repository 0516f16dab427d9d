using System.Windows.Forms;
using MyControls;

namespace StatikStrukturenDefinieren
{
    /// <summary>
    /// Structurformat für die Berechnung von Tragwerkstrukturen mit der Methode der virtuellen Verformung
    /// </summary>
    public class StatikStructurenDefInterface
    {
        #region Matrizen
        /// <summary>
        /// Matrix im lokalen und im globalen Koordinatensystem
        /// </summary>
        public struct MatrizenKoordinatenBezug
        {
            /// <summary>
            /// Both arrays are reference fields, so copying this struct shares the same matrices. A
            /// change through one copy shows up in every copy. Clone the arrays if a copy must be
            /// independent.
            /// </summary>
            public double[,] mtx_Lokal;
            /// <summary>
            /// Filling this array does not update the local matrix above, or the reverse. Keep the
            /// two in step wherever one is rebuilt.
            /// </summary>
            public double[,] mtx_Global;
        }
        /// <summary>
        /// Matrix und ihre Transponierte
        /// </summary>
        public struct MatrizenPaar
        {
            /// <summary>
            /// As with every array field in these structs, a default instance holds null here.
            /// Check it before indexing.
            /// </summary>
            public double[,] mtx;
            /// <summary>
            /// Nothing ties this array to mtx. Rebuild the transpose whenever mtx is replaced or
            /// edited in place.
            /// </summary>
            public double[,] mtx_T;
        }
        #endregion
        #region Besondere statische Systemen
        #region DaemstoffParameter
        /// <summary>
        /// Parameter für einen Dämmstoff, hier: Holzfaser
        /// </summary>
        public struct StatikDaemstoffParameter
        {
            /// <summary>
            /// Elastizitätsmodul in [N/mm²]
            /// </summary>
            public float E_Modul;
            /// <summary>
            /// Dicke des Dämmstoffes in [mm]
            /// </summary>
            public float d;
        }
        #endregion
        /// <summary>
        /// Balken auf elastischer Bettung
        /// </summary>
        public struct StatikParameterBalkenBettung
        {
            /// <summary>
            /// Dämmstoff 1
            /// </summary>
            public StatikDaemstoffParameter Daemmstoff1;
            /// <summary>
            /// Dämmstoff 2 falls nötig
            /// </summary>
            public StatikDaemstoffParameter Daemmstoff2;
            /// <summary>
            /// Elastizitätsmodul des betrachteten Balkenmaterials
            /// </summary>
            public float E_GL;
            /// <summary>
            /// entfernung der einzelnen Auflager in [mm]
            /// </summary>
            public float eSr;
            /// <summary>
            /// Balkenbreite in [mm]
            /// </summary>
            public float b_GL;
            /// <summary>
            /// Balkenhöhe in [mm]
            /// </summary>
            public float h_GL;
            /// <summary>
            /// Max-Moment [Nm]
            /// </summary>
            public float maxM;
            /// <summary>
            /// Min-Moment [Nm]
            /// </summary>
            public float minM;
            /// <summary>
            /// Max-Querkraft [N]
            /// </summary>
            public float maxQ;
            /// <summary>
            /// Sigma-D von GL bestimmt
            /// </summary>
            public float SigmaD;
            /// <summary>
            /// max. Verzerrung des Untergrundes
            /// </summary>
            public float maxEps;
            /// <summary>
            /// für die Berechnung von Sigma-M Druck
            /// </summary>
            public float max_y;
            /// <summary>
            /// 2-Lagig
            /// </summary>
            public bool ZweiLagig;
        }
        #endregion
        #region Wind & Schneelasten nach Eurocode
        #region Teilflächen
        /// <summary>
        /// This is one roof sub-area for snow load. A roof is built from up to three of these:
        /// DF_1, DF_2 and DF_M.
        /// </summary>
        public struct StatikParameterDIN1055T5_2005_Teilflaechen
        {
            /// <summary>
            /// Neigung in GRAD
            /// </summary>
            public float ALFA_Grad;
            /// <summary>
            /// Release mue 1, Norm Tabelle 5
            /// </summary>
            public float mue1;
            /// <summary>
            /// Release mue 2, Norm 4.3.3
            /// </summary>
            public float mue2;
            /// <summary>
            /// Tragkonstruktion zur Vermeidung von Schnee auf einer TF vorhanden ?
            /// </summary>
            public float si;
            /// <summary>
            /// Schneefanggitter vorhanden
            /// </summary>
            public bool Schneefanggitter;
            /// <summary>
            /// Bezugsbreite für Schneefanggitter in [m]
            /// </summary>
            public float b_Fanggitter;
            /// <summary>
            /// Sch-Last durch Umlagerung in kN/m²
            /// </summary>
            public float Se;
            /// <summary>
            /// Fläche der TF in m²
            /// </summary>
            public float Fs;
        }
        #endregion
        /// <summary>
        /// Belastung nach DIN 1055 Teil 5
        /// </summary>
        public struct StatikParameterDIN1055T5_2005
        {
            /// <summary>
            /// Form des Dachs
            /// </summary>
            public int DachformID;
            #region WindBelastung
            /// <summary>
            /// Windzone
            /// </summary>
            public string Zone;
            #endregion
            #region Schneelast
            /// <summary>
            /// Schneezone
            /// </summary>
            public string SLZ_Text;
            /// <summary>
            /// The numeric snow zone ID goes with SLZ_Text. Both must be changed together.
            /// </summary>
            public int SLZ_ID;
            /// <summary>
            /// The region ID goes with RegionText.
            /// </summary>
            public int Region_ID;
            /// <summary>
            /// Region text for calc
            /// </summary>
            public string RegionText;

            /// <summary>
            /// This marks a wind-sheltered location for the snow load calculation. A default
            /// instance is false.
            /// </summary>
            public bool WindgeschuetzteLage;
            /// <summary>
            /// gebäudehöhe über NN
            /// </summary>
            public float A;
            /// <summary>
            /// Schneelast auf horizontaler Grundfläche
            /// </summary>
            public float sk;
            /// <summary>
            /// Schneelast auf dem Dachfanggitter
            /// </summary>
            public float s_Ad;
            #endregion
            /// <summary>
            /// Teilfläche 1
            /// </summary>
            public StatikParameterDIN1055T5_2005_Teilflaechen DF_1;
            /// <summary>
            /// Teilfläche 2
            /// </summary>
            public StatikParameterDIN1055T5_2005_Teilflaechen DF_2;
            /// <summary>
            /// Mittlere Teilfläche bei vierseitigen Dächern
            /// </summary>
            public StatikParameterDIN1055T5_2005_Teilflaechen DF_M;
            /// <summary>
            /// Release mue 3, Norm Tabelle 1
            /// </summary>
            public float mue3;
            /// <summary>
            /// Release mue 4, Norm Tabelle 1
            /// </summary>
            public float mue4;
            /// <summary>
            /// Release mue W, Norm Tabelle 3
            /// </summary>
            public float mueW;
            /// <summary>
            /// Release mue S, Norm 7.3
            /// </summary>
            public float mueS;
            /// <summary>
            /// Breite des Tonnendachs in [m]
            /// </summary>
            public float b_Tonnendach;
            /// <summary>
            /// Dachbreite [m]
            /// </summary>
            public float b1;
            /// <summary>
            /// Dachbreite 2
            /// </summary>
            public float b2;
            /// <summary>
            /// Traufhöhe des Daches in [m]
            /// </summary>
            public float h_TraufFirst;
            /// <summary>
            /// Höhensprung
            /// </summary>
            public float h_Hoehensprung;
            /// <summary>
            /// Höhe des Daches vom Boden aus betrachtet
            /// </summary>
            public float h_Aufbau;
            /// <summary>
            /// Stützweite
            /// </summary>
            public float ls;
        }
        #endregion
        #region Steuerelemente und Kontextmenüs
        /// <summary>
        /// Eigenschaften eines Kontextmenüeintrags
        /// </summary>
        public struct PrivateContextMenuProperties
        {
            /// <summary>
            /// A context menu entry is matched by name. Visible switches it on or off.
            /// </summary>
            public string Name;
            public bool Visible;
        }
        /// <summary>
        /// Steuerelemente für die Auswahl einer Einwirkung in der Kombination
        /// </summary>
        public struct PrivateControlKombi_Einwirkungen
        {
            /// <summary>
            /// This holds the controls for one action in a combination. The PSI factors are stored
            /// as Xi0 to Xi2, with LED as the load duration class.
            /// </summary>
            public int ID;
            /// <summary>
            /// These are references to live Windows Forms controls, not copies. Copying the struct
            /// still points at the same controls.
            /// </summary>
            public System.Windows.Forms.Label SelectedItemLabel;
            public MyControls.MyTextBox SelectedItemTextBox;
            public int LED;
            public float Xi0;
            public float Xi1;
            public float Xi2;
            /// <summary>
            /// This is null by default and lists the items offered for selection.
            /// </summary>
            public string[] Items;
        }
        /// <summary>
        /// Eigenschaften eines Kontextmenüeintrags für Einwirkungen
        /// </summary>
        public struct PrivatePropertiesContextMenuEinwirkungen
        {
            /// <summary>
            /// A menu entry that carries an action, its load duration class and its three
            /// combination factors.
            /// </summary>
            public string MenuItemName;
            public string MenuItemText;
            public int EinwirkungID;
            public string LED_Text;
            public int LED;
            public float Xi0;
            public float Xi1;
            public float Xi2;
            /// <summary>
            /// This is the position of the entry in its list. It must be renewed if the list is
            /// reordered.
            /// </summary>
            public int ListNr;
            /// <summary>
            /// This is a reference to a live menu item. Every copy of the struct shares it.
            /// </summary>
            public System.Windows.Forms.MenuItem MyMenuItem;
        }
        #endregion
        #region Eigenschaften Materialngruppe, Festigkeitsklasse und Material extern

        /// <summary>
        /// Struktur für die Übertragung der Eigenschaften eines Materialdatensatzes
        /// </summary>
        public struct PrivateDatensatzMaterial
        {
            /// <summary>
            /// Name des Materials
            /// </summary>
            public string Name;
            /// <summary>
            /// DatenbankindexDIN1052_08
            /// </summary>
            public int Index;
            /// <summary>
            /// DatenbankindexTabM1
            /// </summary>
            public int IndexTabM1;
            /// <summary>
            /// DatenbankindexTabM2
            /// </summary>
            public int IndexTabM2;
            /// <summary>
            /// SpaltgefahrDIN1052
            /// </summary>
            public bool Spaltgefahr;
            /// <summary>
            /// hws
            /// </summary>
            public bool HWS;
            /// <summary>
            /// This is the default strength class for this material.
            /// </summary>
            public int DefaulFKL;
        }
        /// <summary>
        /// Struktur in der die Werte einer FKL1 und einer FKL 2 abgelegt werden
        /// </summary>
        public struct PrivateListeFKLn
        {
            /// <summary>
            /// Index der FKL
            /// </summary>
            public int Index;
            /// <summary>
            /// Name der Festigkeitsklasse
            /// </summary>
            public string Name;
            /// <summary>
            /// Ausgrenzung zu Tabelle 2 DIN 1052_08
            /// </summary>
            public bool Teil2;
            /// <summary>
            /// maximale NKL des Materials
            /// </summary>
            public int MaxMatNKL;
        }
        /// <summary>
        /// Materialeigenschaften eines Bauteils
        /// </summary>
        public struct PrivateMaterialeigenschaftenBauteil
        {
            /// <summary>
            /// All four parts are embedded by value, so each component holds its own copy of
            /// material, strength class, characteristic values and embedment strength.
            /// </summary>
            public PrivateDatensatzMaterial Material;
            public PrivateListeFKLn FKL;
            public StatikCharakteristischeWerte charWerte;
            public StatikParameterLochleibungsfestigkeit Lockleibung;
            /// <summary>
            /// This is the modification factor for the component. It depends on service class and
            /// load duration.
            /// </summary>
            public float k_mod;
        }
        /// <summary>
        /// Ausgewähltes Material mit Festigkeitsklasse
        /// </summary>
        public struct PrivatePropertiesSelectedMaterial
        {
            /// <summary>
            /// The selected material with its strength class ID and name, which must stay
            /// consistent with each other.
            /// </summary>
            public PrivateDatensatzMaterial Mat;
            public int FKL_ID;
            public string NameFKL;
        }
        /// <summary>
        /// Lochleibungsfestigkeit
        /// </summary>
        public struct StatikParameterLochleibungsfestigkeit
        {
            /// <summary>
            /// k_90 is the factor that, together with f_h0k, gives the embedment strength at the
            /// angle f_hALFAk.
            /// </summary>
            public float k_90;
            public float f_h0k;
            public float f_hALFAk;
        }
        #endregion
        #region Nutzungsklassen

        /// <summary>
        /// Struktur für die Nutzungsklassen, Einwirkung und BemessungsHinweise
        /// </summary>
        public struct PrivateParameterNutzungsEinstufung
        {
            /// <summary>
            /// These are the service class and load duration class. The text fields are their
            /// display forms and the string combines them.
            /// </summary>
            public int NKL;
            public int LED;
            public string ParaStringKLED;
            public string NKL_Text;
            public string LED_Text;
        }
        #endregion  
        #region Abstände

        /// <summary>
        /// Struktur der Abstände der Verbindungsmittel (vm) in x und y Richtung
        /// </summary>
        public struct PrivateVM_Abstaende
        {
            /// <summary>
            /// abstand entfernung c-c x-Richtung
            /// </summary>
            public float a1;
            /// <summary>
            /// relevanter abstand für den endabstand, norm x-achse
            /// </summary>
            public float a1c;
            /// <summary>
            /// abstand entfernung c-c y-Richtung
            /// </summary>
            public float a1t;
            /// <summary>
            ///abstand entfernung c-c x-Richtung
            /// </summary>
            public float a2;
            /// <summary>
            /// relevanter abstand für den endabstand, norm x-achse
            /// </summary>
            public float a2c;
            /// <summary>
            /// abstand entfernung c-c y-Richtung SD-
            /// </summary>
            public float a2t;
            /// <summary>
            /// Bezeichnung der Norm, der die Abstände entstammen, ID
            /// </summary>
            public string Norm;
            /// <summary>
            /// Spaltgefahr Text
            /// </summary>
            public string Spalte;
            /// <summary>
            /// ZusatzText
            /// </summary>
            public string Zusatz;
        }
        #endregion
        #region Holz

        /// <summary>
        /// Struktur für den Querschnitt eines Zimmermannsmäßigen Holzbalkens
        /// </summary>
        public struct StatikParameterHolz
        {
            /// <summary>
            /// Materialeigenschaften
            /// </summary>
            public PrivateMaterialeigenschaftenBauteil MatProp;
            /// <summary>
            /// Winkel für die Berechnung der Lochleibungsfestigkeit zwischen Beanspruchungsrichtung in [GRAD]
            /// </summary>
            public float KF_Winkel;
            /// <summary>
            /// Holzdicke in Richtung der Seitenfläche [mm]
            /// </summary>
            public float t;
            /// <summary>
            /// effektive Holzbreite [mm]
            /// </summary>
            public float b_ef;
            /// <summary>
            /// Holzhöhe [mm]
            /// </summary>
            public float h;
            /// <summary>
            /// Daten der Querschnittswerte
            /// </summary>
            public StatikParameterQuerschnitttswerte Querschnittswerte;
            /// <summary>
            /// Daten für den Spaltnachweis
            /// </summary>
            public StatikParameterHolzSpalten HolzSpalten;
            /// <summary>
            /// falls ein VM in diesem Holzteil mit VM-Schaft liegt ist TRUE
            /// </summary>
            public bool VM_Schaft;
        }
        /// <summary>
        /// Struktur für den Nachweis von Spaltgefahr
        /// </summary>
        public struct StatikParameterHolzSpalten
        {
            /// <summary>
            /// Wurde vom System ein Spalten festgestellt und die Abstände der VM wurden nicht korrekt berechnet?
            /// </summary>
            public bool SpaltGefahr;
            /// <summary>
            /// gibt an ob die vorh. Abst. a1 und a2 nicht ausreichen sodas die Abstände vergrößert werden müssen
            /// </summary>
            public bool VMAbstaendeVergroessern;
            /// <summary>
            /// These are the minimum timber thicknesses of the two parts for the splitting check.
            /// </summary>
            public float Min_t1;
            public float Min_t2;
        }
        #endregion
        #region Stäbe & System

        /// <summary>
        /// Strukur der Querschnittswerte eines Stabes. Ist I_y = 0 so ist der Stab als Box anzusehen.
        /// Box 1: d*t*b
        /// Box 2: b*xi^2 + d*xi^2 - d*(xi - t)^2 - b*(xi - t)^2
        /// </summary>
        public struct StatikParameterQuerschnitttswerte
        {
            /// <summary>
            /// A value-type struct, so every member, timber part and composite layer that embeds it
            /// holds its own copy of all section values.
            /// </summary>
            public int nBauteile;
            public int QuerschnittsID;
            /// <summary>
            /// Width and height are in mm, matching the area in mm².
            /// </summary>
            public float b;

            public float h;
            /// <summary>
            /// The net values with suffix _n follow their gross counterparts.
            /// </summary>
            public float h2c;
            public float Wtor;
            public float minWy_n;
            public float minWz_n;
            public float Wtor_n;
            /// <summary>
            /// Wy im Zugbereich, falls 0 siehe den Wert WzR 
            /// </summary>
            public float Wy_o;

            /// <summary>
            /// Wy im Zdruckeich, falls 0 siehe den Wert WzR
            /// </summary>
            public float Wy_u;

            /// <summary>
            /// Wz linke Biegerandspannung, falls 0 siehe den Wert WyR 
            /// </summary>
            public float Wz_l;
            /// <summary>
            /// By the neighbouring comments, a zero in one section modulus means the value in the
            /// other axis applies. Zero therefore means "look elsewhere", not a real modulus of
            /// zero.
            /// </summary>
            public float Wz_r;

            /// <summary>
            /// netto
            /// </summary>
            public float Wy_n_o;
            /// <summary>
            /// netto
            /// </summary>
            public float Wy_n_u;
            /// <summary>
            /// netto
            /// </summary>
            public float Wz_n_l;
            /// <summary>
            /// netto
            /// </summary>
            public float Wz_n_r;

            /// <summary>
            /// The struct summary treats a zero second moment of area as a box section. Callers
            /// should not read zero here as an error value.
            /// </summary>
            public float Iy;
            public float Iz;
            public float Itor;

            public float Iy_n;
            public float Iz_n;

            public float Itor_n;

            public float i_y;
            public float i_z;

            public float Sy_o;
            public float Sy_u;
            public float Sz_l;
            public float Sz_r;

            public float Sy_o_n;
            public float Sy_u_n;
            public float Sz_l_n;
            public float Sz_r_n;
            /// <summary>
            /// Fläche in [mm²]
            /// </summary>
            public float A;
            public float A_n;

            /// <summary>
            /// These are the flange and web thicknesses for flanged sections.
            /// </summary>
            public float t_Gurt;
            public float t_Steg;

            /// <summary>
            /// Schwerpunkt des gesamten Querschnitts für Nachweise mit Drucklasten
            /// </summary>
            public float zS_ges;
            /// <summary>
            /// The x coordinate of the centroid, paired with zS_ges.
            /// </summary>
            public float xS_ges;
        }

        /// <summary>
        /// Eigenschaften von Stäben
        /// </summary>
        /// 
        public struct StatikVVStabParameter
        {
            public PrivateMaterialeigenschaftenBauteil MaterialParameter;
            /// <summary>
            /// Querschnitt des real definierten Stabes bzw. des Gesamtsystems aus allenTeilstäben
            /// </summary>
            public StatikParameterQuerschnitttswerte Querschnitt;
            /// <summary>
            /// Knoten I
            /// </summary>
            public StatikVVKnotenKoordinaten KnotenI;
            /// <summary>
            /// Knoten K
            /// </summary>
            public StatikVVKnotenKoordinaten KnotenK;
            /// <summary>
            /// Neigung des Stabes gemäß @System.Math [RAD]
            /// </summary>
            public double Neigung;
            /// <summary>
            /// Stablänge [m]
            /// </summary>
            public double Laenge;
            /// <summary>
            /// These are the base member type and the box number, read when the section is a box
            /// with Iy zero.
            /// </summary>
            public int Grundstabtyp;
            public int BoxNr;
        }
        /// <summary>
        /// Koordinaten der Knoten + Auflagertypen
        /// </summary>
        /// 
        public struct StatikVVKnotenKoordinaten
        {
            /// <summary>
            /// aktueller Index in der jeweiligen Schleife, InterneNummer
            /// </summary>
            public int KnotenNr;
            /// <summary>
            /// ID des Knotens
            /// </summary>
            public int ID;
            /// <summary>
            /// x-Koordinate im Weltsystem in [m]
            /// </summary>
            public float x;
            /// <summary>
            /// y-Koordinate im Weltsystem in [m]
            /// </summary>
            public float y;
            /// <summary>
            /// Auflagerbedingungen des Knotens
            /// </summary>
            public StatikVVAuflager FG;
        }
        /// <summary>
        /// Knoten und Stäbe des statischen Systems
        /// </summary>
        public struct StatikPropertiesStatischesSystem
        {
            /// <summary>
            /// These node and member arrays are independent references. Members carry copies of
            /// their end nodes in KnotenI and KnotenK, so editing a node here does not update those
            /// copies.
            /// </summary>
            public StatikVVKnotenKoordinaten[] Knoten;
            /// <summary>
            /// Each element is a struct. Changing an element through Staebe[i].field edits the
            /// array slot itself, but changing a local copy of it does not.
            /// </summary>
            public StatikVVStabParameter[] Staebe;
        }
        /// <summary>
        /// Parameter des Gesamtsystems
        /// </summary>
        public struct StatikVVSystemParameter
        {
            /// <summary>
            /// The count is kept separately from the array length. nStaebe and vvStaebe.Length must
            /// be kept equal by whoever fills this struct.
            /// </summary>
            public int nStaebe;
            public StatikVVStabParameter[] vvStaebe;
            /// <summary>
            /// The count is kept apart from the array. nKnoten must match Knoten.Length for loops
            /// bounded by the count to stay in range.
            /// </summary>
            public int nKnoten;
            public StatikVVKnotenKoordinaten[] Knoten;
        }
        /// <summary>
        /// Querschnittswerte eines Stabes
        /// </summary>
        public struct StatikVVQuerschnitt
        {
            /// <summary>
            /// This is a simple section record with its own ID and no link to the detailed section
            /// values.
            /// </summary>
            public int ID;
            public float b;
            public float d;
            public float A;
            public float W_y;
            public float W_z;
            public float I_y;
            public float I_Z;
        }
        #endregion
        #region Verbindungsmittel
        /// <summary>
        /// Private Eigenschaften eines VMs, Abstände, Abmessungen, Lasten, Werkstoff-
        /// Kennwerte
        /// </summary>
        public struct PrivateVM_Parameter
        {
            /// <summary>
            /// herstellerbezeichnung falls gewollt
            /// </summary>
            public string ArtNr;
            /// <summary>
            /// This is the fastener type as text, with VM_Grp and VM_ID as the numeric keys.
            /// </summary>
            public string VM_Typ;
            /// <summary>
            /// Typ des Verbindungsmittels
            /// </summary>
            public int VM_Grp;
            /// <summary>
            /// This is the database ID within the group VM_Grp.
            /// </summary>
            public int VM_ID;
            /// <summary>
            /// Kopfform
            /// </summary>
            public string Kopfform;
            /// <summary>
            /// Index in MDB
            /// </summary>
            public string KopfformID;
            /// <summary>
            /// Arbeitsdurchmesser (widerstanzsdurchmmesser) des VM im Schaftbereich
            /// </summary>
            public float d_s;
            /// <summary>
            /// These are further diameters besides d_s, in the same unit.
            /// </summary>
            public float d_1;
            public float d_2;
            /// <summary>
            /// Durchmesser des Kopfes des Verbindungsmittels
            /// </summary>
            public float d_k;
            /// <summary>
            /// Teilung des VM in y Richtung
            /// </summary>
            public float k;
            /// <summary>
            /// The field is kept next to the pitch k.
            /// </summary>
            public float P;
            /// <summary>
            /// Breite der Klammer bzw Schenkelbreite Holzschraube d_s, relevant für bestimmtezusätzliche SchwindungsziR_d + Spaltgefahr
            /// </summary>
            public float b;
            /// <summary>
            /// This is the head width, next to the shank width b.
            /// </summary>
            public float bKopf;
            /// <summary>
            /// Schaftlänge Rechteck: Seite 1[mm]
            /// </summary>
            public float l_s;
            /// <summary>
            /// Holzteildicke minus Schaftlänge bzw. minus Schaftlänge und zusätzlich da die Spitze keine beanspruchung erfährt
            /// </summary>
            public float l_ef;
            /// <summary>
            /// minimal am Holzteil zugelässige Gewindelänge 0 für kein Gew
            /// </summary>
            public float Min_lad_ZU_d;
            /// <summary>
            /// The edge distance a2c carried with the fastener. It is separate from the copy in
            /// PrivateVM_Abstaende.
            /// </summary>
            public float a2c;
            public float t_1;
            public string Antrieb;
            /// <summary>
            /// This is a reference to a live tree node, so copies share it.
            /// </summary>
            public System.Windows.Forms.TreeNode VM_Node;
            /// <summary>
            /// Charakteristische Tragfähigkeit des VMs auf Abscheren der 1-Holz Verbindung in [N]
            /// </summary>
            public float xf1k;
            /// <summary>
            /// Charakteristische Tragfähigkeit des VMs auf Abscheren der 2-Holz Verbindung in [N]
            /// </summary>
            public float xf2k;
            /// <summary>
            /// These are characteristic strength values of the fastener.
            /// </summary>
            public float f_1k;
            public float f_2k;
            public float f_uk;
            /// <summary>
            /// Charakteristisches Fließmoment des Stahls
            /// </summary>
            public float M_yk;
            /// <summary>
            /// This is the design counterpart of M_yk.
            /// </summary>
            public float M_yd;
            public float f_tensk;
            public float f_axk;
            public float f_headk;
            /// <summary>
            /// These are the reference densities for the withdrawal and head pull-through values.
            /// </summary>
            public float ref_ROH_ax;
            public float ref_ROH_head;
            /// <summary>
            /// charakteristische Herausziehfestigkeit in [N] pro Schaft
            /// </summary>
            public float R_axk;
            /// <summary>
            /// Bemessungswert Herausziehfestigkeit
            /// </summary>
            public float R_axd;
            /// <summary>
            /// These hold the partial factor and the deformation value of withdrawal.
            /// </summary>
            public float g_Max;
            public float R_axd_DEF;
            /// <summary>
            /// These are numeric class IDs for shank and head, with matching text fields below.
            /// </summary>
            public int TFK_Schaft;
            public int TFK_Kopf;
            public string TFKSchaft;
            public string TFKKopf;
            /// <summary>
            /// Tragfähigkeit eines axial durch Zug belasteten Einzelverbindungsmittel in [N]
            /// </summary>
            public float R_k;
            /// <summary>
            /// This is the design counterpart of R_k, and g_M is its partial factor.
            /// </summary>
            public float R_d;
            public float g_M;
            /// <summary>
            /// Anzahl der Verbindungsmittel: zb. Doppelschraube
            /// </summary>
            public int Anzahl;
            /// <summary>
            /// Bezeichnung des VM
            /// </summary>
            public string VM_Name;
            /// <summary>
            /// Zulassungsnummer
            /// </summary>
            public string ZulNr;
            /// <summary>
            /// These are the name parts and tooltip shown in the user interface.
            /// </summary>
            public string NamePart1;
            public string NamePart2;
            public string ToolTipText;
            /// <summary>
            /// When true, the fastener is round.
            /// </summary>
            public bool VM_Rund;
            public float Beschichtung;
            public string NKL;
            /// <summary>
            /// Index für die Bilder in der TreeView
            /// </summary>
            public int ImgIndex;
            /// <summary>
            /// This reports whether the fastener passed its checks. A default instance is false.
            /// </summary>
            public bool VM_Okay;
        }
        /// <summary>
        /// Struktur für die Dimensionierungsparameter der einzelnen Verbindungsmittel und ihrer Teile
        /// </summary>
        public struct StatikParameterVM_Dimensionierung
        {
            /// <summary>
            /// Korrekturbeiwert ks für die Tragfähigkeit von Vm's
            /// </summary>
            public float s;
            /// <summary>
            /// modifizierter Beiwert für Faserware nach EC5
            /// </summary>
            public float k_mod;
            /// <summary>
            /// true = VM Teil ist auf Druckbelastet
            /// </summary>
            public bool Druck;
            /// <summary>
            /// This holds angle factors for this fastener part, by value.
            /// </summary>
            public StatikParameterSOLLAVO_WT ParaWT;
            /// <summary>
            /// effektive Schaftlänge des VM Kopfes
            /// </summary>
            public float L_ef;
            /// <summary>
            /// Breite des Bauteils: Querschnittsbreite im ArbeitsdurchmesserBereich
            /// </summary>
            public float bBauteil;
            /// <summary>
            /// Gewindeschaftlänge
            /// </summary>
            public float LGewi;
            /// <summary>
            /// MaterialiD von [EC 5] Tab 2.3
            /// </summary>
            public int MatID;
            /// <summary>
            /// ID der Festigkeitsklasse bzw Mat. gem. [EC 5]
            /// </summary>
            public int MatGrpID;
            /// <summary>
            /// Rohwichte von [EC 5] Tab 2.3
            /// </summary>
            public float ROH_Mat;
            /// <summary>
            /// Gamma von [EC 5] Tab 2.3
            /// </summary>
            public float GAMMA_M_Mat;
            /// <summary>
            /// charakteristischer Wert der Tragfähigkeit auf Abscheren pro Schaft des VM Kopfes f1k und Spitze f2k
            /// </summary>
            public float f1k;
            /// <summary>
            /// This is the point-side value, paired with f1k.
            /// </summary>
            public float f2k;
            /// <summary>
            /// These are the design compression and tension values of this part.
            /// </summary>
            public float R_cd;
            public float R_td;
            public float R_axk;
            public float R_axd;


        }
        /// <summary>
        /// Struktur für die Parameter der Verbindungsmittel (VM)
        /// </summary>
        public struct StatikParameterVM_VerbundQuerschnitt
        {
            /// <summary>
            /// Abstand des mechanischenVerbindungsmittels in der x-Achse
            /// </summary>
            public float eVM;
            /// <summary>
            /// Verschiebungsmodul bzw. effektiver SchubmodulDIN1052 [10.8.1]
            /// </summary>
            public float K_ser;
            /// <summary>
            /// The modulus next to K_ser, with R_horVMd as its horizontal design force.
            /// </summary>
            public float K;
            public float R_horVMd;
            /// <summary>
            /// Struktur für die Dimensionierungsparameter der einzelnen Verbindungsmittel und ihrer Teile
            /// </summary>
            public StatikParameterVerbindungsmittelDimensionierung VM_ParaM03;

        }
        /// <summary>
        /// Struktur für die Parameter der Verbindungsmittel (VM) bei Scherverbindung
        /// </summary>
        public struct StatikParameterVerbindungsmittelInScherVerbindung
        {
            /// <summary>
            /// Typ des Verbindungsmittels
            /// </summary>
            public int VM_Grp;
            /// <summary>
            /// InterneID des Verbindungsmittels aus DB
            /// </summary>
            public int VM_ID;
            /// <summary>
            /// Winkel zwischen KFlinie + Faser des Holzes1 in [GRAD]
            /// </summary>
            public float KFWinkelHolz1GRAD;
            /// <summary>
            /// Winkel zwischen KFlinie + Faser des Holzes2 in [GRAD]
            /// </summary>
            public float KFWinkelHolz2GRAD;
            /// <summary>
            /// Winkel zwischen KFlinie und VMAchse in [GRAD]
            /// </summary>
            public float BETA_GRAD;
            /// <summary>
            /// Durchmesser des VM im Schaft in [mm]
            /// </summary>
            public float d;
            /// <summary>
            /// VM-Länge in [mm]
            /// </summary>
            public float L;
            /// <summary>
            /// BreiteDesRechteckigenKopfes
            /// </summary>
            public float b_SH_VMKopf;
            /// <summary>
            /// BreiteDesRechteckigenKopfes
            /// </summary>
            public float b_SH_VMSpitze;
            /// <summary>
            /// effektiver VM Schaftbereich im Kopf
            /// </summary>
            public float L_effKopf;
            /// <summary>
            /// effektiver VM Schaftbereich in der Spitze
            /// </summary>
            public float L_effSpitze;
            /// <summary>
            /// VM Kopfholzdicke
            /// </summary>
            public float sKopf;
            /// <summary>
            /// VM Spitzenholzdicke
            /// </summary>
            public float sSpitze;
            /// <summary>
            /// Gewindeschaftlänge VM Kopfholzteil
            /// </summary>
            public float L_GeWiKopf;
            /// <summary>
            /// Gewindeschaftlänge VM Spitzenholzteil
            /// </summary>
            public float L_GeWiSpitze;
            /// <summary>
            /// Setztiefe in Holz
            /// </summary>
            public float SetzTiefe;
            /// <summary>
            /// erforderliche Gewindelänge in Relation zum Durchmesser der VMschrauben
            /// </summary>
            public float MIN_lad_ZU_d;
            /// <summary>
            /// Parameter des VM im Schaftbereich - Kopf, Beiwerte, kmod und Verform. gemäß Norm
            /// </summary>
            public StatikParameterSOLLAVO_WT ParaWT_SH;
            /// <summary>
            /// Parameter des VM im Schaftbereich - Spitze
            /// </summary>
            public StatikParameterSOLLAVO_WT ParaWT_MH;
            /// <summary>
            /// This is the tensile strength of the fastener steel.
            /// </summary>
            public float f_uk;
            /// <summary>
            /// Charakteristisches Fließmoment des Stahls pro Schaft des VMs in [Nmm]
            /// </summary>
            public float M_yk;
            /// <summary>
            /// Bemessungswert des Fließmoments des Stahls pro Schaft des VMs in [Nmm]
            /// </summary>
            public float M_yd;
            /// <summary>
            /// wenn die Bolzen vorgebohrt sind true sonst false
            /// </summary>
            public bool Vorgebohrt;
            /// <summary>
            /// This is a flag for staples at 30 degrees.
            /// </summary>
            public bool Klammer30;
            /// <summary>
            /// indexwert für den Elastizitätsmodul im Schaft von diversen Typen von VMs gemäß DIN 1052 Tab 25
            /// </summary>
            public int TFK_Schaft;
        }
        /// <summary>
        /// Struktur für die Parameter der Verbindungsmittel (VM)
        /// </summary>
        public struct StatikParameterVerbindungsmittelDimensionierung
        {
            /// <summary>
            /// Typ des Verbindungsmittels
            /// </summary>
            public int VM_Grp;
            /// <summary>
            /// haupt-Schalter der hier abgebildeten Parameterstrukturen
            /// </summary>
            public PrivateVM_Parameter MainParas;

            /// <summary>
            /// Struktur für die Dimensionierungsparameter der einzelnen Verbindungsmittel und ihrer Teile - Spitze
            /// </summary>
            public StatikParameterVM_Dimensionierung VMSpitze;
            /// <summary>
            /// Struktur für die Dimensionierungsparameter der einzelnen Verbindungsmittel und ihrer Teile - Schaft
            /// </summary>
            public StatikParameterVM_Dimensionierung VMSchaft;
            /// <summary>
            /// Struktur für die Dimensionierungsparameter der einzelnen Verbindungsmittel und ihrer Teile - Kopf
            /// </summary>
            public StatikParameterVM_Dimensionierung VMKopf;
            /// <summary>
            /// VM_Setztiefe
            /// </summary>
            public float Setztiefe;
            /// <summary>
            /// is das VM vorgebohrt?
            /// </summary>
            public bool Vorgebohrt;
            /// <summary>
            /// fk2 für mehrschichtige VM-Verbindungen neu rechnen?
            /// </summary>
            public bool f2kRechnen;
            /// <summary>
            /// This is a flag for a turned 30-degree staple.
            /// </summary>
            public bool Klammer30Gedreht;
            /// <summary>
            /// falls eine max Schaftlänge gefragt ist
            /// </summary>
            public float Max_L;
            /// <summary>
            /// minimale Schaftlänge
            /// </summary>
            public float Min_L;
            /// <summary>
            /// Minimale 2-Hoölzer-Verbindungsmittel Länge
            /// </summary>
            public float Min_tSH;
            /// <summary>
            /// Minimale 3-Hoölzer-Verbindungsmittel Länge
            /// </summary>
            public float Min_tMH;
            /// <summary>
            /// Winkel des VM-Typs in GRAD
            /// </summary>
            public float ALFA_VM_GRAD;
            /// <summary>
            /// Winkel ALFA_VM_GRAD Umgerechnet von GRAD in Radiand
            /// </summary>
            public float ALFA_VM_RAD;
            /// <summary>
            /// Abständestruktur a1 + a2
            /// </summary>
            public PrivateVM_Abstaende aVM;
            /// <summary>
            /// wenn alle Parameter von 1 genommen werden, dann wird die holzdicke eben so genommen und die setztiefe im VM ermittelt, anders herum wird eine mindestholzdicke aus der Setztiefe ermittelt und geschaut ob sie vorhanden ist
            /// </summary>
            public bool von1zu2;
        }
        #endregion
        #region Verbund mit elastischen VM's und Teilquerschnitten

        /// <summary>
        /// Struktur für die einzelnen Teilquerschnitte eines verbundquerschnittes
        /// </summary>
        public struct PrivateParameterVerbundTeilquerschnitt2
        {
            /// <summary>
            /// Struktur in der die Werte aller TFK's der Bauteile abgelegt werden
            /// </summary>
            public PrivateParameterVerbundTeilquerschnitt1 TFK;

            /// <summary>
            /// Struktur in der die Werte aller GTK's der Bauteile abgelegt werden
            /// </summary>
            public PrivateParameterVerbundTeilquerschnitt1 GTK;

            /// <summary>
            /// Abstand der Bauteil-Nulllinie zur ENL der TFK
            /// </summary>
            public float z0;
            /// <summary>
            /// Abstand der Bauteil-Nulllinie zur Verbundfuge
            /// </summary>
            public float z0i;
            /// <summary>
            /// E-Modul des Querschnittes
            /// </summary>
            public float E;

            /// <summary>
            /// Eigenschaften des Querschnitts
            /// </summary>
            public StatikParameterQuerschnitttswerte QGeo;
            /// <summary>
            /// Flächenträgheitsmoment im Verbund
            /// </summary>
            public float I_n;
            /// <summary>
            /// netto Fläche des Querschnitts = A 
            /// </summary>
            public float A_n;
            /// <summary>
            /// Eigenschaften des Verbundmittels im Teilquerschnitt
            /// </summary>
            public StatikParameterVM_VerbundQuerschnitt VM;
            /// <summary>
            /// These are the selected material and its characteristic values for this layer, by
            /// value.
            /// </summary>
            public PrivatePropertiesSelectedMaterial SelMat;
            public StatikCharakteristischeWerte CharWerte;

        }
        /// <summary>
        /// Struktur für die Abstände der Verbundquerschnitte bzw. Bezugslinen des Verbundquerschnitts
        /// </summary>
        public struct PrivateParameterVerbundTeilquerschnitt1
        {
            /// <summary>
            /// The TFK and GTK fields of the layer each hold their own gamma and zAi. Both are
            /// stored so that the two reference states can be evaluated side by side.
            /// </summary>
            public float gamma;
            public float zAi;

        }
        /// <summary>
        /// Struktur für die Parameter der Querschnittswerte im Verbund
        /// </summary>
        public struct StatikParameterVerbundQuerschnitt
        {
            /// <summary>
            /// Untere und obere Teilquerschnitte/Gurte
            /// </summary>
            public PrivateParameterVerbundTeilquerschnitt2[] TQS;
            /// <summary>
            /// Knicklänge in Holzaxialrichtung in [mm]
            /// </summary>
            public float L_ef;
            /// <summary>
            /// Index des Querschnittes
            /// </summary>
            public int QuerschnittID;
            /// <summary>
            /// This and the next field keep the effective bending stiffness for the two states
            /// named by TFK and GTK in each layer.
            /// </summary>
            public float EI_ef_TFK;
            public float EI_ef_GTK;
        }
        /// <summary>
        /// Struktur für die Spannungen im Verbundquerschnitt
        /// </summary>
        public struct StatikSpannungenVerbundQuerschnitt
        {
            /// <summary>
            /// Teilsicherheit des Verbundverbindungsmittels i pro Nachweis
            /// </summary>
            public float gammaM;
            /// <summary>
            /// This is typed as object, so any boxed value fits and the default is null. Readers
            /// must check for null and cast to the stored type before using it as a number.
            /// </summary>
            public object k_def;
            /// <summary>
            /// Index der LF-Kombination aus denen Bemessungswerte berechnet wurden
            /// </summary>
            public float M_id;
            /// <summary>
            /// Bemessungsmoment
            /// </summary>
            public float Md;
            /// <summary>
            /// Beiwert zur Herabsetzung der Biegefestigkeit
            /// </summary>
            public float k_mod_M;

            /// <summary>
            /// This is the index that belongs to the design shear force.
            /// </summary>
            public float V_id;
            /// <summary>
            /// Bemessungsquerkraft
            /// </summary>
            public float Vd;
            /// <summary>
            /// Beiwert zur Herabsetzung der Schubbruchzettigkeit
            /// </summary>
            public float k_mod_V;

            /// <summary>
            /// This is the index that belongs to the design axial force.
            /// </summary>
            public float N_id;
            /// <summary>
            /// Bemessungsnormalkraft
            /// </summary>
            public float Nd;
            /// <summary>
            /// Beiwert zur Herabsetzung der Druckfestigkeit
            /// </summary>
            public float k_mod_n;
            /// <summary>
            /// Index der LF-Kombination aus denen Bemessungswerte berechnet wurden
            /// </summary>
            public int LF_Kombi_M;
            /// <summary>
            /// Index der LF-Kombination aus denen Bemessungswerte berechnet wurden
            /// </summary>
            public int LF_Kombi_V;
            /// <summary>
            /// Index der LF-Kombination aus denen Bemessungswerte berechnet wurden
            /// </summary>
            public int LF_Kombi_N;

            /// <summary>
            /// Max. Biegespannung am oberen und unteren TFK des Querschnitts
            /// </summary>
            public float SigmaMo;
            /// <summary>
            /// This is the bottom-edge value, paired with SigmaMo.
            /// </summary>
            public float SigmaMu;
            /// <summary>
            /// Norm. Spg im Teilqu
            /// </summary>
            public float SigmaN;
            /// <summary>
            /// Schubspg
            /// </summary>
            public float Tau;

            /// <summary>
            /// Kraft im Verbundmittel
            /// </summary>
            public float F_VM;
            /// <summary>
            /// These are utilisation ratios for bending, axial force, shear and the fastener.
            /// </summary>
            public float NUE_M;
            public float NUE_N;
            public float NUE_V;
            public float NUE_VM;
        }
        #endregion
        #region Schnittgrößen & Lastabtragung
        /// <summary>
        /// Schnittgrößen eines Knotenpaares nacch Abstraktion auf den Stab hinauf
        /// Einheiten: Schnittgrößen: Nmm und N
        ///            Koordinaten : m
        /// </summary>
        public struct StatikVVStabSchnittgroessen
        {
            /// <summary>
            /// The units are N and Nmm for forces and m for coordinates, per the summary. Mixing in
            /// kN or kNm here would scale results by 1000.
            /// </summary>
            public double f_Stab;
            public double w_Stab;
            public double N_Stab;
            public double Q_Stab;
            public double M_Stab;
        }
        /// <summary>
        /// Vektoren für die Description des Lastbildes auf den diskretisierten Elementen, also den (Sub-) Stäben
        /// </summary>
        public struct StatikVVElementLastPara
        {
            /// <summary>
            /// All values are double, unlike most float fields elsewhere. Copying them into float
            /// fields loses precision.
            /// </summary>
            public double A;
            public double b;
            public double c;
            public double L;
            public double q;
        }
        /// <summary>
        /// Schnittgrößen am Element, also am Sub-Stab
        /// </summary>
        public struct StatikVVElementRandSchnittgroessen
        {
            /// <summary>
            /// Index 1 and 2 are the two ends of the sub-member element.
            /// </summary>
            public double V1;
            public double V2;
            public double M1;
            public double M2;
        }

        /// <summary>
        /// Auflager; Werte:  0=frei, 1=fest, 2=Feder, 3=Auflast
        /// </summary>
        public struct StatikVVAuflager
        {
            /// <summary>
            /// Going by the struct summary, H, V and M with their IDs follow the coding 0=free,
            /// 1=fixed, 2=spring, 3=imposed load. A default instance is therefore free in every
            /// direction.
            /// </summary>
            public float H;
            public float V;
            public float M;
            /// <summary>
            /// The ID fields carry the support type code from the struct summary. The float fields
            /// beside them hold the matching value, such as a spring stiffness or an imposed load.
            /// </summary>
            public int H_ID;
            public int V_ID;
            public int M_ID;
            /// <summary>
            /// wichtig zB für Lagerreaktionen bei Gelenkstäben,. Wenn das Lager nicht um sein Auflagerwinkel (rechtwinkELIG ZUM SEITENABSAND) gedreht ist, werden Lagerreaktionen entstehen.
            /// </summary>
            public float WinkelLokalRAD;
        }

        /// <summary>
        /// Information eines STabes am Knoten  in Elementkoordinaten x
        /// </summary>
        public struct StatikVVStabRandschnittgroessen
        {
            /// <summary>
            /// The i and k suffixes are the two member ends, matching KnotenI and KnotenK of the
            /// member.
            /// </summary>
            public double fi;
            public double fk;
            public double wi;
            public double wk;
            public double Ni;
            public double Nk;
            public double Qi;
            public double Qk;
            public double Mi;
            public double Mk;
        }
        /// <summary>
        /// Struktur für die Last am Stab
        /// </summary>
        public struct StatikVVStabLastParameter
        {
            /// <summary>
            /// The suffixes i and k pair with the member ends. The a, b and c prefixes are
            /// positions or lengths along the member that go with each load value.
            /// </summary>
            public double F_i;
            public double aF_i;
            public double bF_i;
            public double p_i;
            public double ap_i;
            public double p_k;
            public double bp_k;
            public double cp;
            public double N_i;
            public double aN_i;
            public double bN_i;
            public double n__i;
            public double n__k;
            public double an__i;
            public double bn__k;
            public double cn;
            public double M_i;
            public double aM_i;
            public double bM_i;
        }

        /// <summary>
        /// struktur für die Einheitslastfälle
        /// </summary>
        public struct StatikVVEinheitslastfaelle
        {
            /// <summary>
            /// This is null by default and shared by reference on copy. It holds one unit-load
            /// vector for this case.
            /// </summary>
            public float[] mtx_UnitLoad;
            /// <summary>
            /// wichtig für Schraubenberechnungen
            /// </summary>
            public StatikVVStabRandschnittgroessen[] RS_ELF;
            /// <summary>
            /// wichtig für Schraubenberechnungen
            /// </summary>
            public StatikVVLagerReaktionen[] LR_ESL;

        }
        /// <summary>
        /// Ergebnisse eines Einzellastfalls
        /// </summary>
        public struct StatikVVErgebnisseEinzellastfälle
        {
            /// <summary>
            /// ID and LinkID refer to database records. LinkFactor scales the linked load, so a
            /// value of zero removes its contribution.
            /// </summary>
            public int ID;
            public int LinkID;
            public float LinkFaktor;
            public int GrpID;
            public int KLED_ID;
            public string Name;
            /// <summary>
            /// This is an integer direction code. Its meaning is fixed by the code that creates the
            /// loads, not by this struct.
            /// </summary>
            public int Direction;
            /// <summary>
            /// This is null until filled. It is one load description per member, so its index
            /// follows the member order.
            /// </summary>
            public StatikVVStabLastParameter[] StabLasten;
            /// <summary>
            /// This two-dimensional array is shared by reference when the struct is copied. Results
            /// from one load case written through a copy change the original too.
            /// </summary>
            public StatikVVStabSchnittgroessen[,] SS_ELF;
            public StatikVVLagerReaktionen[] LR_ESL;
        }
        /// <summary>
        /// Stablast mit ihren Schnittgrößen und Lagerreaktionen
        /// </summary>
        public struct PrivateStatikStablast
        {
            public string LastBezeichnung;
            public int Gruppe;
            public int KLED;
            public int Direction;
            public int DB_ID;
            public int LinkDB_ID;
            /// <summary>
            /// This is the member index the load sits on. It must stay valid if members are
            /// renumbered.
            /// </summary>
            public int StabNr;
            /// <summary>
            /// Left and right ordinates with their coordinates describe a linear load. Equal
            /// ordinates give a uniform load.
            /// </summary>
            public float LastOrdinateLinks;
            public float LastOrdinateRechts;
            public float LastKoordinateLinks;
            public float LastKoordinateRechts;
            /// <summary>
            /// This scales the whole load. With the default value of zero the load contributes
            /// nothing.
            /// </summary>
            public float LastFaktor;
            public int LastTyp;
            /// <summary>
            /// This is shared by reference like SS_ELF in the single-load-case results. Copying a
            /// PrivateStatikStablast does not duplicate its internal forces.
            /// </summary>
            public StatikVVStabSchnittgroessen[,] SS_ELF;
            public StatikVVLagerReaktionen[] LR_ESL;
        }
        /// <summary>
        /// Lagerreaktionen
        /// </summary>
        public struct StatikVVLagerReaktionen
        {
            /// <summary>
            /// These are stored as double. The float fields of StatikVVAuflager are a different
            /// struct and hold the support definition, not the result.
            /// </summary>
            public double Lager_H;
            public double Lager_V;
            public double Lager_M;
        }
        /// <summary>
        /// Verformungen und zugehörige LF-Kombinationen
        /// </summary>
        public struct StatikPropertiesVerformungen
        {
            /// <summary>
            /// Each deflection has a combination index among LF_Kombi_10 to _14, stored in the same
            /// order as the deflections.
            /// </summary>
            public float w_charakt_1;
            public float w_charakt_2;
            public float w_quasi_staendig;
            public float w_schwingen;
            public float w_stahlbau;
            /// <summary>
            /// This is the index of the governing combination. A default of zero cannot be told
            /// apart from combination zero.
            /// </summary>
            public int LF_Kombi_10;
            public int LF_Kombi_11;
            public int LF_Kombi_12;
            public int LF_Kombi_13;
            public int LF_Kombi_14;
        }
        #endregion
        #region Euro Code Structure
        /// <summary>
        /// The result of one resistance check, holding the characteristic value, design value,
        /// partial factor and the equation text.
        /// </summary>
        public struct StatikErgebnisTragfaehigkeit
        {
            /// <summary>
            /// char. Wert vom Widerstand eines mechanischen Verbindungsmittels
            /// </summary>
            public float R_k;
            /// <summary>
            /// Bemessungswert vom Widerstand eines mechanischen Verbindungsmittels
            /// </summary>
            public float R_d;
            /// <summary>
            /// zugehörige Teilsicherheit
            /// </summary>
            public float gamma_M;
            /// <summary>
            /// String für die Gleichung zum Widerstand eines mechanischen Verbindungsmittels
            /// </summary>
            public string Gleichung;
            /// <summary>
            /// String der verwendeten abwärts kompatiblen Norm
            /// </summary>
            public string Zusatz;
            /// <summary>
            /// This flag marks whether the value comes from the EC5 path. The Zusatz text names the
            /// backward-compatible standard otherwise.
            /// </summary>
            public bool dR_EC5;
        }

        /// <summary>
        /// Struktur zur Berechnung des beanspruchbarkeitsmoments und des Nachweises für die vh Spannung und die definierte Biegespannung nach EC5 10.1
        /// </summary>
        /// 
        public struct StatikParameter1045_kd
        {
            /// <summary>
            /// Bemessungsmoment in [Nmm]
            /// </summary>
            public float M_Ed;

            /// <summary>
            /// Normalkraft in [N]
            /// </summary>
            public float N_Ed;

            /// <summary>
            /// Achsabstand des Stahls im Verbundquerschnitt Richtung Oberseite in [mm]
            /// </summary>
            public float z_s1;
            /// <summary>
            /// Querschnittsbreite b in [mm]
            /// </summary>
            public float b;

            /// <summary>
            /// Querschnittshöhe h in [mm]
            /// </summary>
            public float h;

            /// <summary>
            /// This and the next field complete the section data for the resistance moment check.
            /// Units follow those of the fields above them.
            /// </summary>
            public float d;
            public float M_Eds;

            /// <summary>
            /// Beiwert der zur Herabsetzung der Biegefestigkeit
            /// </summary>
            public float k_d;
            /// <summary>
            /// Paired with k_d above, as a second coefficient of the same check.
            /// </summary>
            public float k_s;
            /// <summary>
            /// Querschnittsfläche des Stahl in [mm^2]
            /// </summary>
            public float A_s1;
            /// <summary>
            /// Festigkeitsklasse
            /// </summary>
            public string FKL;
        }
        #endregion
        #region Schrauben in Holz

        /// <summary>
        /// Parameter für die Teile der Schraubenberechnung zb L_efSp, L_efGL, ggfls R-dk, R_kd_Druck, R_kd_Zug usw ...
        /// </summary>
        public struct StatikSchraubenParameterBerechnung
        {
            /// <summary>
            /// GL and Sp suffixes are the two timber parts of the screw calculation. Each quantity
            /// exists once per part.
            /// </summary>
            public float sGL;
            public float sSp;
            public float l_efGL;
            public float l_efSp;
            public float freeL;
            public float min_LSr;
            public float RohSrKopf;
            public float RohSrSpitze;
            public float f_1kGL;
            public float f_1kSp;
            public float f_2k;
            public int MatGrpIndexGL;
            public int MatGrpIndexSp;
            public float k_modGL;
            public float k_modSp;
            /// <summary>
            /// Tension and compression pull-out values are kept per part. The combined tension
            /// value is held in R_axk_Zug.
            /// </summary>
            public float R_axkGL_Zug;
            public float R_axkSp_Zug;
            public float R_axk_Zug;
            public float R_axkGL_Druck;
            public float R_axkSp_Druck;
            public float R_kid;
            public float SrFaserWinkel;
            /// <summary>
            /// This is embedded by value, so each calculation keeps its own copy of the angle
            /// factors.
            /// </summary>
            public StatikParameterSOLLAVO_WT ParaWT;
        }
        #endregion
        #region Stahl
        /// <summary>
        /// Parameter für ein Vollprofil aus Stahl
        /// </summary>
        public struct StatikParameterStahl
        {
            /// <summary>
            /// Stegdicke falls Flachstahl: Bredite des Flachstahl
            /// </summary>
            public float t;
            /// <summary>
            /// Höhe des Querschnitts
            /// </summary>
            public float h;
            /// <summary>
            /// Bezeichnung and ProfilName are separate strings. One is not derived from the other
            /// here.
            /// </summary>
            public string Bezeichnung;
            public string ProfilName;
            public int MatID;
            public float ALFA_L;
            /// <summary>
            /// charakteristischer Wert der Streckgrenze
            /// </summary>
            public float f_yk;
            /// <summary>
            /// When true, t is read as the flat bar width, per the comment on t.
            /// </summary>
            public bool Flachstahl;
            public StatikParameterQuerschnitttswerte Querschnittswerte;
        }
        #endregion
        #region LK + BÜs
        /// <summary>
        /// Lastgruppentyp
        /// </summary>
        public struct StatikPropertiesLastgruppe
        {
            /// <summary>
            /// Identifikationsnummer des Lastgruppe
            /// </summary>
            public int ID;
            /// <summary>
            /// This is a short, not an int. Stored values must fit in 16 bits.
            /// </summary>
            public short LGrpBed;
            /// <summary>
            /// A text line, kept alongside the numeric ID.
            /// </summary>
            public string MatrixLine;
            /// <summary>
            /// Beschreibung der Lastgruppe
            /// </summary>
            public string Text;
        }

        /// <summary>
        /// Extremale Schnittgrößen für die Bemessung in den Materialeigenschaften / Innengrenzzustände
        /// </summary>
        public struct StatikVVExtremaleSchnittgroessen
        {
            /// <summary>
            /// The minimum and maximum are held as separate full sets. Each component is an extreme
            /// on its own, and the components of one set need not come from the same combination.
            /// </summary>
            public StatikVVStabSchnittgroessen MinSS;
            public StatikVVStabSchnittgroessen MaxSS;
        }

        /// <summary>
        /// Extremale Lagerreaktionen für die Bemessung in den Materialeigenschaften / Innengrenzzustände (Schrauben)
        /// </summary>
        public struct StatikVVExtremaleLagerreaktionen
        {
            /// <summary>
            /// As with internal forces, each component here is an extreme on its own.
            /// </summary>
            public StatikVVLagerReaktionen MinLR;
            public StatikVVLagerReaktionen MaxLR;
        }

        /// <summary>
        /// Struktur für die Bemessungsschnittgrößen
        /// </summary>
        public struct StatikPropertiesBemessungsschnittgroessen
        {
            /// <summary>
            /// Member, interval and combination together locate this design value. KLED and k_mod
            /// belong to that combination.
            /// </summary>
            public int Stab;
            public int Intervall;
            public int Kombination;
            /// <summary>
            /// k_mod must match the KLED in the next field. Changing one without the other gives a
            /// wrong design strength.
            /// </summary>
            public float k_mod;
            public int KLED;
            public StatikVVStabSchnittgroessen SG;
        }

        /// <summary>
        /// Struktur vom Typ Lastfall
        /// </summary>
        public struct StatikPropertiesLastfall
        {
            /// <summary>
            /// Laufende eindeutige Nummer des Lastfalls
            /// </summary>
            public int ID_LF;
            /// <summary>
            /// Beschreibung des Lastfalls
            /// </summary>
            public string Beschreibung;
            /// <summary>
            /// The minimum and maximum partial factors allow favourable and unfavourable
            /// application of the same load case.
            /// </summary>
            public float g_FMin;
            public float g_FMax;
            /// <summary>
            /// The three PSI combination factors belong to this load case and are used when it acts
            /// as an accompanying action.
            /// </summary>
            public float PSI_0;
            public float PSI_1;
            public float PSI_2;
            public int KLED;
            /// <summary>
            /// Als außergewöhnlich deklarierter Lastfall
            /// </summary>
            public bool Aussergew;
            /// <summary>
            /// Index der Lastgruppe
            /// </summary>
            public int LGrp;
            /// <summary>
            /// The array is null until assigned. Two load cases copied from one another share the
            /// same internal-force table unless it is cloned.
            /// </summary>
            public StatikVVStabSchnittgroessen[,] SG;
        }
        /// <summary>
        /// Kombination für die jeweiligen Lastfälle
        /// </summary>
        public struct StatikPropertiesLastfallKombination
        {
            /// <summary>
            /// Only combinations with this flag set are evaluated. A default instance is false and
            /// is skipped.
            /// </summary>
            public bool Berechnen;
            public int KLED;
            public int KombinationID;
            /// <summary>
            /// There is one factor per load case. The factor at position i scales the forces of
            /// load case i, so this array should be as long as the load case list.
            /// </summary>
            public float[] KombinationsBeiwert;
            /// <summary>
            /// This is shared on copy like the load case array. A combination that is meant to
            /// differ from its source needs its own array.
            /// </summary>
            public StatikVVStabSchnittgroessen[,] SG;
        }
        #endregion
        #region Tablle + böse Dinge

        /// <summary>
        /// These are the characteristic material values. Strengths and moduli are per material, and
        /// MatGrpIndex with MatIndex locate the record.
        /// </summary>
        public struct StatikCharakteristischeWerte
        {
            /// <summary>
            /// Name
            /// </summary>
            public string Name;
            /// <summary>
            /// char. Biegefestigkeit des Holzmaterials
            /// </summary>
            public float f_mk;

            /// <summary>
            /// char. Biegefestigkeit des Holzmaterials senkrecht zu den Fasern
            /// </summary>
            public float f_mzk;

            /// <summary>
            /// char. Zugfestigkeit des Holzmaterials
            /// </summary>
            public float f_t0k;

            /// <summary>
            /// char. Zugfestigkeit des Holzmaterials
            /// </summary>
            public float f_t90k;

            /// <summary>
            /// char. Druckfestigkeit des Holzmaterials
            /// </summary>
            public float f_c0k;

            /// <summary>
            /// char. Druckfestigkeit des Holzmaterials senkrecht zu den Fasern
            /// </summary>
            public float f_c90k;

            /// <summary>
            /// char. Schubfestigkeit des Holzmaterials
            /// </summary>
            public float f_vk;

            /// <summary>
            /// Rollschubfestigkeit
            /// </summary>
            public float f_Rk;

            /// <summary>
            /// Mittelwert des Elastizitätsmodus in Faserrichtung
            /// </summary>
            public float E_0mean;

            /// <summary>
            /// Mittelwert des Elastizitätsmodus senkrecht zu den Fasern
            /// </summary>
            public float E_90mean;

            /// <summary>
            /// 5-Prozent-Quantil des Elastizitätsmodus
            /// </summary>
            public float E_005;

            /// <summary>
            /// Schubmodul
            /// </summary>
            public float G_mean;

            /// <summary>
            /// Rohwichte des Materials
            /// </summary>
            public float ROH;

            /// <summary>
            /// Index der Materialgruppe
            /// </summary>
            public int MatGrpIndex;

            /// <summary>
            /// Index der Materialieneigen-Schaften aus der MDB innerhalb der jeweiligen
            /// Materialgruppe
            /// </summary>
            public int MatIndex;
            /// <summary>
            /// The highest service class allowed for this material. It appears again in
            /// PrivateListeFKLn, so both copies must agree.
            /// </summary>
            public int MaxMatNKL;

            /// <summary>
            /// Teilsicherheitsbeiwert für Material
            /// </summary>
            public float GAMMA_M;

            /// <summary>
            /// Beiwert für die Berechnung der Lochleibungsfestigkeit
            /// </summary>
            public float k_h_My;

            /// <summary>
            /// Paired with k_h_My, for the other axis.
            /// </summary>
            public float k_h_Mz;
        }
        #endregion
        /// <summary>
        /// Struktur für die Berechnung von Beiwerten nach DIN 1052 Abs. 10.3.1, etc
        /// </summary>
        public struct StatikDIN1052Abs10_3_1
        {
            /// <summary>
            /// The slenderness values per DIN 1052 10.3.1, with k_c the resulting buckling
            /// coefficient.
            /// </summary>
            public float lamda;
            public float lamda_relc;
            public float k;
            public float k_c;
            public float BETA_c;
        }
        /// <summary>
        /// Struktur für die Berechnung von Beiwerten nach DIN 1052 Abs. 10.3.2
        /// </summary>
        public struct StatikDIN1052Abs10_3_2
        {
            /// <summary>
            /// The lateral torsional buckling values per 10.3.2.
            /// </summary>
            public float i_m;
            public float l_ef;
            public float k_m;
            public float Lamda_relm;
        }
        /// <summary>
        /// This combines the buckling values for both axes with the lateral torsional buckling set.
        /// The nue fields are utilisation ratios per force component.
        /// </summary>
        public struct StatikDIN1052Abs10_3_3
        {
            public StatikDIN1052Abs10_3_1 KnickParaY;
            public StatikDIN1052Abs10_3_1 KnickParaZ;
            public StatikDIN1052Abs10_3_2 KippPara;
            public float k_red;
            public float h_ZU_b;
            public float nueMy;
            public float nueMz;
            public float nueVz;
            public float nueVy;
            public float nueV;
        } 

        /// <summary>
        /// These are axial and lateral factors for screws at the angles ALFA and BETA, in degrees.
        /// The 0 and 90 variants are the limits between which the SH value lies.
        /// </summary>
        public struct StatikParameterSOLLAVO_WT
        {
            public float ALFA_Grad;
            public float BETA_Grad;
            public float kaxSH0;
            public float kaxSH90;
            public float kaxSH;
            public float klaSH0;
            public float klaSH90;
            public float klaSH;
            public float kaxHH;
            public float k_laSH;
            /// <summary>
            /// Eps is scaled by EpsFaktor where it is used.
            /// </summary>
            public float Eps;
            public float EpsFaktor;
            public bool SH;
        }

        /// <summary>
        /// A material ID paired with its characteristic values, held by value.
        /// </summary>
        public struct StatikVVMaterial
        {
            public int ID;
            public StatikCharakteristischeWerte charWerte;
        }

        /// <summary>
        /// Struktur für die Scher-Verbindung mit mechanischen Verbindungsmitteln
        /// </summary>
        /// <remarks></remarks>
        public struct StatikParameterScherVerbindung
        {
            /// <summary>
            /// Struktur in der die Parameter des Verbindungsmittels stehen
            /// </summary>
            public StatikParameterVerbindungsmittelDimensionierung VM;

            /// <summary>
            /// Struktur in der die Parameter des Holz 1 stehen
            /// </summary>
            public StatikParameterHolz Holz1;

            /// <summary>
            /// Struktur in der die Parameter des Holz 2 stehen
            /// </summary>
            public StatikParameterHolz Holz2;

            /// <summary>
            /// Struktur in der die Parameter des Holz 3 stehen
            /// </summary>
            public StatikParameterHolz Holz3;

            /// <summary>
            /// ist eine Zwischenschicht vorhanden?
            /// </summary>
            public bool ZwischenSchichtVorh;

            /// <summary>
            /// ist eine Holzverstärkung im Stoß vorhanden
            /// </summary>
            public bool VerstaerkungVorh;

            /// <summary>
            /// Wie ist die Zwischenschicht ausgebildet
            /// </summary>
            public bool StarreZwischenSchicht;

            /// <summary>
            /// Struktur in der die Abmessungen der Holzverstärkung stehen
            /// </summary>
            public StatikParameterHolz Verstaerkung;

            /// <summary>
            /// Struktur in der die Abmessungen der Stahlverstärkung stehen
            /// </summary>
            public StatikParameterStahl Stahl;
            /// <summary>
            /// This array is null by default and is shared by reference on copy.
            /// </summary>
            public StatikErgebnisTragfaehigkeit[] BemWerte;
            public StatikErgebnisTragfaehigkeit NW_Stahl;
            public StatikErgebnisTragfaehigkeit NW_Klebefuge;

            /// <summary>
            /// Maximale VM-Länge der verwendeten Verbindungsmittel - Schaftlänge
            /// </summary>
            public float max_l;

            /// <summary>
            /// Minimale VM-Länge der verwendeten Verbindungsmittel Schaftlänge
            /// </summary>
            public float min_l;

            /// <summary>
            /// Winkel in RAD, der VM
            /// </summary>
            public float ALFA_RAD;
            /// <summary>
            /// These are angles in radians and the angles between the timber parts.
            /// </summary>
            public float ALFA_XY_RAD;
            public float BETA_H1;
            public float BETA_H2;
            /// <summary>
            /// This is the combined modification factor.
            /// </summary>
            public float kModGes;
            public string V_Typ;
            /// <summary>
            /// This multiplies the shear plane count. A default of zero removes all shear planes.
            /// </summary>
            public int ScherflaechenMultiplikator;
            /// <summary>
            /// This is an exponent used in the check.
            /// </summary>
            public int Potenz;
            /// <summary>
            /// These are the withdrawal values with their partial factor.
            /// </summary>
            public float R_axk;
            public float R_axd;
            public float g_M;
            /// <summary>
            /// These are the increases in resistance, characteristic and design.
            /// </summary>
            public float dR_k;
            public float dR_d;
            /// <summary>
            /// The total resistance result, held by value.
            /// </summary>
            public StatikErgebnisTragfaehigkeit R_ges;
            /// <summary>
            /// soll eine Messagbox angezeigt werden, falls fehler auftretten
            /// </summary>
            public bool MessageOnError;
            /// <summary>
            /// Faktor für den Seileffekt
            /// </summary>
            public float FaktorRopeEffect;
        }

        /// <summary>
        /// Struktur für die min und max Schnittgrößen aus jeder Kombination
        /// </summary>
        public struct StatikParameterSchnittgroessen
        {
            /// <summary>
            /// Bemessungsmoment um z-Achse
            /// </summary>
            public float Mz;
            /// <summary>
            /// Bemessungsmoment um y-Achse
            /// </summary>
            public float My;
            /// <summary>
            /// Bemessungsmoment für die Torsion um x-Achse
            /// </summary>
            public float Mt;
            /// <summary>
            /// Each force group has its own k_mod, KLED and combination index, because the extremes
            /// can come from different combinations.
            /// </summary>
            public float k_mod_M;

            /// <summary>
            /// Bemessungsquerkraft, Qz
            /// </summary>
            public float Qz;
            /// <summary>
            /// Bemessungsquerkraft, Qy
            /// </summary>
            public float Qy;
            /// <summary>
            /// This is the modification factor that belongs to shear.
            /// </summary>
            public float k_mod_Q;

            /// <summary>
            /// Normalkraft
            /// </summary>
            public float N;

            /// <summary>
            /// The KLED, Kombi and k_mod fields are grouped by force: M for moments, Q or V for
            /// shear, N for axial force.
            /// </summary>
            public int KLED_Q;

            public int KLED_M;

            public int KLED_N;

            /// <summary>
            /// These are the combination indices of the moment, shear and axial extremes.
            /// </summary>
            public int Kombi_M;
            public int Kombi_V;
            public int Kombi_N;

        }

        /// <summary>
        /// Struktur für die Spannungen eines Stabes
        /// </summary>
        public struct StatikParameterStabSpannungen
        {
            /// <summary>
            /// Randbiegespannung
            /// </summary>
            public float SigBy;
            /// <summary>
            /// The y and z suffixes are the two bending axes. The p and s pairs are two values of
            /// the same stress kind.
            /// </summary>
            public float SigBz;
            /// <summary>
            /// Druckspg
            /// </summary>
            public float SigDp;
            /// <summary>
            /// The second compression value, paired with SigDp.
            /// </summary>
            public float SigDs;
            /// <summary>
            /// Zugspg
            /// </summary>
            public float SigZp;
            /// <summary>
            /// The second tension value, paired with SigZp.
            /// </summary>
            public float SigZs;
            /// <summary>
            /// These are the shear stresses in z and y.
            /// </summary>
            public float TauZ;
            public float TauY;
            /// <summary>
            /// Torsionschubspannung
            /// </summary>
            public float TauTOR;
        }

        /// <summary>
        /// Strukuur für die Wind-Parameter
        /// </summary>
        /// 
        public struct StatikParameterWindParameter
        {
            /// <summary>
            /// Staudruck in der liehgenden höhe in [kN/m²]
            /// </summary>
            public float qWind;
            /// <summary>
            /// Flächenkräfte auf die entsprechenden TF's aufgrund des Windbeiwerts
            /// </summary>
            public StatikParameterWindbeiwerte cpWerte;
        }

        /// <summary>
        /// Liste für die Berechungsg der Spannung und den Beiwerten cp
        /// </summary>
        public struct StatikParameterWindbeiwerte
        {
            /// <summary>
            /// These coefficients are for the different roof zones. The arrays c_pe01 and c_pe10
            /// are the two table columns and are null until set.
            /// </summary>
            public float Druck;
            public float Sog;
            public float Rand;
            public float Eck;
            public float Normal;
            /// <summary>
            /// erste Spalte
            /// </summary>
            public float[] c_pe01;
            /// <summary>
            /// zweite Spalte
            /// </summary>
            public float[] c_pe10;
        }
    }
}
