' Partial form class with the constructor, disposal and form-wide state: untyped lists for panels,
' panel buttons and runtime controls, plus a calculation flag and a text-box click flag.
Imports System.Math
Imports OleDb


Partial Public Class frm_Modul03_PRIROTO
    Inherits System.Windows.Forms.Form

    Dim ColOfPanels As New ArrayList
    Dim ColOfPanelButtons As New ArrayList


#Region "M03: Variablen für den Seitenwechsel"
    'ColOfMyControlInM03
    'Kollektionen zum festhalten der erzeugten Laufzeittextfelder im M03
    Public ColOfMyControlInM03 As New ArrayList 'Kollekton zum festhalten der veränderten Laufzeittextfelder
#End Region


    'Berechnung?
    Dim CalculationDone As Boolean = False


#Region "M03: VM-Tree Laufzeit MouseDown Ereignis"

    'True, wenn Textbox angeklickt wurde
    Dim CheckCurrentTextBox As Boolean = True
#End Region


    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before anything else uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is only released when disposing is True, not on the finalizer
        ' path.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Base disposal runs in both cases.
        MyBase.Dispose(disposing)
    End Sub

#Region "Panel P02 mit Control"
#Region "GroupBox grp24"
#End Region
#Region "GroupBox grp23"
#End Region
#Region "GroupBox grp22"
#End Region
#Region "GroupBox grp21"
#End Region
#End Region

End Class
