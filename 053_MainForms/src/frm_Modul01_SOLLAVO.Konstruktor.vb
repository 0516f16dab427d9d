Imports System.Math
Imports MyControls

Partial Public Class frm_Modul01_SOLLAVO
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates all control fields below; until it has run they are Nothing, so
    ''' no code may touch them before this call.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, never from the
        ' finalizer path; components stays Nothing if the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call comes last so the form's window handle and child controls are released
        ' after the component list.
        MyBase.Dispose(disposing)
    End Sub

    Public CheckCurrentTextBox As Boolean = True

    ''' <summary>
    ''' ArrayList is untyped, so each read returns Object and needs a cast; nothing here limits what
    ''' may be added.
    ''' </summary>
    Public ColOfPanels As New ArrayList
    Public ColOfPanelButtons As New ArrayList
    Public ColOfMyControlInM01 As New ArrayList
    Public CalculationDone As Boolean = False

    ''' <summary>
    ''' The bound 3 gives four elements, indices 0 to 3; an index of 4 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public ListeStandortSituation(3) As String

End Class
