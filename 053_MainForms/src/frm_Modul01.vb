' Declares only the fields of a Windows Forms form: references to StatikM01, MyDBCom and helper
' objects, colors, radio button tracking, and image and drawing fields, all starting as Nothing or
' default values.
Option Explicit On
Imports StatikM01.CFG_Modul01

Partial Public Class frm_Modul01
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level declares Private fields, so these references are reachable only inside
    ''' frm_Modul01.
    ''' </summary>
    Dim _StatikM_Berechnung_Obj As StatikM01.StatikM01_Berechnung
    Dim _StatikM_Ausgabe_Obj As StatikM01.StatikM01_Ausgabe
    Dim _StatikM_Grafik_Obj As StatikM01.StatikM01_Grafik
    Dim _DBCom As MyDBCom.DBCommands
    Dim _Sprache As MyDBCom.Spracheinstellungen
    Dim _FIRM As String
    Dim _GlobalBackroundColor As Color
    Dim _ComboBoxVerwaltenObj As SteuerelementeVerwalten.ComboBoxVerwalten
    Dim _VM_TreeVerwaltenObj As VMTreeVerwalten.VM_TreeVerwaltenClass
    Dim _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Dim _frmMainMDI As frm_MainMDI
    Dim _TextBoxVerwaltungObj As SteuerelementeVerwalten.TextBoxVerwaltung


    Dim _M01_INTERN As Boolean
    Dim _MovingButtonColor As Color
    Dim _ActivatedButtonColor As Color
    Dim _ModulInitialisierenObj As ModulInitialisierenClass

    ''' <summary>
    ''' These two RadioButton references start as Nothing and must be assigned before any member is
    ''' used.
    ''' </summary>
    Dim OldButton As RadioButton
    Dim CheckedButton As RadioButton
    Dim NachweisM01 As StatikM01.StatikM01_Berechnung.StatikM01
    Dim NameOfCurTBox As String
    Dim CurPanelNr As Integer

    Dim SoluBMP As System.Drawing.Bitmap
    Dim PrintArea As System.Drawing.Graphics

    Dim CurSysBMP As Image
    Dim PicBereiche As Image

    Dim Cur_EC1 As Lastannahmen.EC1Wrapper
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is assigned or given a ReDim;
    ''' reading Length before that throws.
    ''' </summary>
    Dim RegionID_List() As Integer

End Class
