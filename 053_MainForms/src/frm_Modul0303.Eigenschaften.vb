' Exposes the form's collaborating objects and settings as properties backed by fields declared
' elsewhere in the partial class. Assigning the calculation object also caches its company string,
' database command object and language settings. Assigning the output object caches its formula
' output object. The matching read-only properties therefore stay empty until those setters have
' run. The bitmap collection and logo are not stored here but read on each access from the main
' MDI form and structure form types, while the remaining properties simply store and return
' helpers and colours.
Imports System.Math
Imports System.Drawing
Imports System.Collections
Imports StatikM0303
Imports MyDBCom
Imports SteuerelementeVerwalten
Imports VMTreeVerwalten
Imports Ausgabe
Imports MaterialVerwalten

Partial Public Class frm_Modul0303
    Inherits System.Windows.Forms.Form

    ' Berechnung, Ausgabe und Grafik_Objekt



    Public Property StatikM_Berechnung_Obj() As StatikM0303.StatikM0303_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(value As StatikM0303.StatikM0303_Berechnung)
            ' The value must not be Nothing, because the next three lines read members of it and
            ' would raise a NullReferenceException.
            _StatikM_Berechnung_Obj = value
            ' These are snapshots taken at assignment time. If the calculation object later
            ' replaces its FIRM, DBCom or Sprache, this form keeps the old values until the setter
            ' is called again.
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            ' Reads through the getter, which returns the field set two lines above, so it yields
            ' the same object as value.
            _Sprache = StatikM_Berechnung_Obj.Sprache

        End Set
    End Property

    Public Property StatikM_Ausgabe_Obj() As StatikM0303.StatikM0303_Ausgabe
        Get
            Return _StatikM_Ausgabe_Obj
        End Get
        Set(value As StatikM0303.StatikM0303_Ausgabe)
            _StatikM_Ausgabe_Obj = value
            ' The same snapshot rule applies: AusgabeFormelObj reflects the output object's
            ' formula object only as of this assignment.
            _AusgabeFormelObj = _StatikM_Ausgabe_Obj.AusgabeFormelObj
        End Set
    End Property

    Public Property StatikM_Grafik_Obj() As StatikM0303.StatikM0303_Grafik
        Get
            Return _StatikM_Grafik_Obj
        End Get
        Set(value As StatikM0303.StatikM0303_Grafik)
            _StatikM_Grafik_Obj = value
        End Set
    End Property

    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    Public ReadOnly Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
    End Property

    Public ReadOnly Property BMPCollection() As ArrayList
        Get
            ' Resolved through the frm_MainMDI type name rather than the frmMainMDI property, so
            ' assigning frmMainMDI does not change which collection is returned.
            Return frm_MainMDI.BMPCollection
        End Get
    End Property

    Public ReadOnly Property LogoBMP() As System.Drawing.Image
        Get
            ' Fetched anew on every read, so a replaced logo on frm_Structure is seen here without
            ' reassigning anything on this form.
            Return frm_Structure.LogoBMP
        End Get
    End Property

    Public Property GlobalBackroundColor As Color
        Get
            Return _GlobalBackroundColor
        End Get
        Set(value As Color)
            _GlobalBackroundColor = value
        End Set
    End Property


    Public Property ComboBoxVerwaltenObj() As SteuerelementeVerwalten.ComboBoxVerwalten
        Get
            Return _ComboBoxVerwaltenObj
        End Get
        Set(value As SteuerelementeVerwalten.ComboBoxVerwalten)
            _ComboBoxVerwaltenObj = value
        End Set
    End Property


    Public Property VM_TreeVerwaltenObj() As VMTreeVerwalten.VM_TreeVerwaltenClass
        Get
            Return _VM_TreeVerwaltenObj
        End Get
        Set(value As VMTreeVerwalten.VM_TreeVerwaltenClass)
            _VM_TreeVerwaltenObj = value
        End Set
    End Property

    Public Property frmMainMDI() As frm_MainMDI
        Get
            Return _frmMainMDI
        End Get
        Set(value As frm_MainMDI)
            _frmMainMDI = value
        End Set
    End Property

    Public Property TextBoxVerwaltungObj() As SteuerelementeVerwalten.TextBoxVerwaltung
        Get
            Return _TextBoxVerwaltungObj
        End Get
        Set(value As SteuerelementeVerwalten.TextBoxVerwaltung)
            _TextBoxVerwaltungObj = value
        End Set
    End Property

    Public Property MaterialVerwObj() As MaterialVerwalten.MaterialVerwaltenClass
        Get
            Return _MaterialVerwObj
        End Get
        Set(value As MaterialVerwalten.MaterialVerwaltenClass)
            _MaterialVerwObj = value
        End Set
    End Property

    Public Property ActivatedButtonColor As Color
        Get
            Return _ActivatedButtonColor
        End Get
        Set(value As Color)
            _ActivatedButtonColor = value
        End Set
    End Property

    Public Property MovingButtonColor As Color
        Get
            Return _MovingButtonColor
        End Get
        Set(value As Color)
            _MovingButtonColor = value
        End Set
    End Property

End Class
