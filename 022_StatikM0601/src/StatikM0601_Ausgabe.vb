Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass

''' <summary>
''' Output object of the timber-concrete composite beam (Modul0601): holds what the report
''' needs beside the calculation, the clerk, the formula output and the load case combination,
''' and fills OutputVariables with the inputs and results of a run.
''' </summary>
Public Class StatikM0601_Ausgabe
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
    Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass

    Public Property AusgabeFormelObj As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = value
        End Set
    End Property
    Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = value
        End Set
    End Property
    Public Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
        Get
            Return _LastfallKombinationObj
        End Get
        Set(value As LastfallKombination.LastfallKombinationClass)
            _LastfallKombinationObj = value
        End Set
    End Property

    ''' <summary>
    ''' Ber holds the inputs and results of its last StartCalculation: the span LBeam(1) in cm,
    ''' the loads per beam in kN/cm, the screw rows of the left and the right half (position, count,
    ''' angle), each from its support inward.
    ''' Texts are in the input language, as AusgabeKonstruktor takes this edition's text elements.
    ''' </summary>
    Public Sub set_OutputVariablesM0601(ByVal Ber As StatikM0601_Berechnung)
        Dim Sprache As String = Ber.MyDBCom.KennungSpracheInput
        Dim Lasten As New List(Of String)
        ' Eine Schraubenreihe je Eintrag: Lage und Anzahl
        Dim Reihen = Function(Liste As List(Of Single())) String.Join("; ", Liste.Select(Function(Reihe) "x = " & Reihe(0).ToString("0.0") & " cm: " & Reihe(1).ToString("0")))

        ' Last je Balken in kN/m, mit Klasse der Lasteinwirkungsdauer und Lastgruppe
        For Each Last In Ber.SLasten
            Lasten.Add((Last.val_li * 100).ToString("0.00") & " kN/m (" & Ber.MyDBCom.TextByTextID("000KLED" & Last.EinwirkungKLED, Sprache) & ", " & Last.LastGrpID.ToString("00") & ")")
        Next

        OutputVariables.Clear()

        With OutputVariables
            'System und Querschnitte
            .Add("L", (Ber.LBeam(1) / 100).ToString("0.00"))
            .Add("l_A1", Ber.LSup(0).ToString("0.0"))
            .Add("l_A2", Ber.LSup(1).ToString("0.0"))
            .Add("Mat", Ber.TimberElement.MaterialProperties.MaterialName)
            .Add("FKL", Ber.TimberElement.MaterialProperties.FKLName)
            .Add("b", Ber.TimberElement.Querschnittswerte.b.ToString("0.0"))
            .Add("h", Ber.TimberElement.Querschnittswerte.h.ToString("0.0"))
            .Add("e", Ber.e_Beam.ToString("0.0"))
            .Add("MatDiele", Ber.InterlayerElement.MaterialProperties.MaterialName)
            .Add("FKLDiele", Ber.InterlayerElement.MaterialProperties.FKLName)
            .Add("t_Diele", Ber.InterlayerElement.Querschnittswerte.h.ToString("0.0"))
            .Add("h_c", Ber.ConcreteElement.Querschnittswerte.h.ToString("0.0"))
            .Add("b_c", Ber.ConcreteElement.Querschnittswerte.b.ToString("0.0"))
            .Add("Lasten", String.Join("; ", Lasten))

            'Verbindungsmittel
            .Add("Schraube", Ber.Connector.VM_Typ & " " & Ber.Connector.Kopfform & " " & (Ber.Connector.d_1 * 10).ToString("0.0") & "x" & (Ber.Connector.l_s * 10).ToString("0") & " gem. " & Ber.Connector.ZulNr)
            .Add("ArtNr", Ber.Connector.ArtNr)
            .Add("ALFA_Sr", Ber.ALFA_ConnectorGrad.ToString("0"))
            .Add("R_l_0", Ber.Connector.ShearLoadCapacity.R_l_0.ToString("0.00"))
            .Add("n_Sr", Ber.nSchrauben.ToString("0"))
            .Add("Reihen", Reihen(Ber.iSchraubenListe))
            .Add("ReihenRechts", Reihen(Ber.kSchraubenListe))
            .Add("Nachweis", Ber.MyDBCom.TextByTextID(IIf(Ber.allesOkay, "M0601-Erfuellt", "M0601-NichtErfuellt"), Sprache))

            'Sachbearbeiter, Datum, Norm
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
