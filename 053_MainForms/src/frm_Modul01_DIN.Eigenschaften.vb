' Exposes the form's shared context as properties, so that other parts of the form can reach the
' calculation, output and UI helper objects. Assigning StatikM_Berechnung_Obj copies its database
' access, language settings, FIRM string and M01_INTERN flag into the form's own fields. Assigning
' StatikM_Ausgabe_Obj does the same for the output formula object. The read-only properties return
' those stored copies, so the two setters must run before DBCom, Sprache, FIRM, M01_INTERN or
' AusgabeFormelObj are read; before that, those properties hold their default values.
Imports StatikElemente
Imports StatikStrukturen
Imports MyDBCom.Spracheinstellungen
Imports MainForms.My.Resources
Imports System.Windows

Partial Public Class frm_Modul01_DIN
    Inherits System.Windows.Forms.Form

#Region "Zugewiesene Objekte des Klasse StatikM01_Berechnung "
    Public Property StatikM_Berechnung_Obj() As StatikM01.StatikM01_Berechnung
        Get
            Return Me._StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Berechnung)
            ' The field is assigned before the calculation object is dereferenced, so assigning
            ' Nothing stores Nothing and then raises NullReferenceException on the next line,
            ' leaving the four cached values unchanged.
            Me._StatikM_Berechnung_Obj = value
            ' These are snapshots taken at assignment time: if the calculation object later
            ' returns different DBCom, Sprache, FIRM or M01_INTERN values, this form keeps the old
            ' ones until the property is assigned again.
            Me._DBCom = Me._StatikM_Berechnung_Obj.DBCom
            Me._Sprache = Me._StatikM_Berechnung_Obj.Sprache
            Me._FIRM = Me._StatikM_Berechnung_Obj.FIRM
            Me._M01_INTERN = Me._StatikM_Berechnung_Obj.M01_INTERN
        End Set
    End Property
#End Region

#Region "Zugewiesene Objekte des Klasse StatikM01_Ausgabe"
    Public Property StatikM_Ausgabe_Obj() As StatikM01.StatikM01_Ausgabe
        Get
            Return Me._StatikM_Ausgabe_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Ausgabe)
            ' Assigning Nothing stores it and then fails when AusgabeFormelObj is read from it.
            Me._StatikM_Ausgabe_Obj = value
            Me._AusgabeFormelObj = Me._StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property
#End Region

#Region "Global Properties"
    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            Return Me._DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return Me._Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return Me._FIRM
        End Get
    End Property

    ''' <summary>
    ''' Not cached in this form: each read goes through to frm_Structure, so it reflects that
    ''' class's current logo.
    ''' </summary>
    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            Return frm_Structure.LogoBMP
        End Get
    End Property

    ''' <summary>
    ''' Also read through on each call, so every module form uses the same list instance that
    ''' frm_MainMDI holds.
    ''' </summary>
    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return Me._AusgabeFormelObj
        End Get
    End Property


    Public ReadOnly Property M01_INTERN As Boolean
        Get
            Return Me._M01_INTERN
        End Get
    End Property

#End Region


#Region "Global Properties"

    ''' <summary>
    ''' These colour and helper properties are plain storage with no side effects; the form's
    ''' controls are not updated when a value is set.
    ''' </summary>
    Public Property GlobalBackroundColor() As Drawing.Color
        Set(ByVal value As Drawing.Color)
            Me._GlobalBackroundColor = value
        End Set
        Get
            Return Me._GlobalBackroundColor
        End Get
    End Property

    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Set(ByVal value As SteuerelementeVerwalten.ComboBoxVerwalten)
            Me._ComboBoxVerwaltenObj = value
        End Set
        Get
            Return Me._ComboBoxVerwaltenObj
        End Get
    End Property


    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Set(ByVal value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            Me._VM_TreeVerwaltenObj = value
        End Set
        Get
            Return Me._VM_TreeVerwaltenObj
        End Get
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Set(ByVal value As frm_MainMDI)
            Me._frmMainMDI = value
        End Set
        Get
            Return Me._frmMainMDI
        End Get
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Set(ByVal value As SteuerelementeVerwalten.TextBoxVerwaltung)
            Me._TextBoxVerwaltungObj = value
        End Set
        Get
            Return Me._TextBoxVerwaltungObj
        End Get
    End Property

    Public Property MovingButtonColor() As Drawing.Color
        Set(ByVal value As Drawing.Color)
            Me._MovingButtonColor = value
        End Set
        Get
            Return Me._MovingButtonColor
        End Get
    End Property

    Public Property ActivatedButtonColor() As Drawing.Color
        Set(ByVal value As Drawing.Color)
            Me._ActivatedButtonColor = value
        End Set
        Get
            Return Me._ActivatedButtonColor
        End Get
    End Property

#End Region


End Class
