' Builds the main MDI window's caption from the current project and position held in shared
' holders, and opens a modal dialog over a database connection set up from the current language
' and norm settings. The caption method reads its state only and changes nothing but the window
' and group-box texts.
Imports System.CodeDom.Compiler
Imports System.Windows.Forms

Imports Microsoft.VisualBasic

Imports System.Xml.XPath
Imports MyDBCom
Imports MainMenuProjekt
Imports LoadConfig
Imports Lizenzierung
Imports StatikElemente
Imports GlobaleVariablen
Imports VersionsKonverter
Imports DateiVerwaltung
Imports MyMsgBox
Imports MaterialVerwalten

Partial Public Class frm_MainMDI

    Inherits System.Windows.Forms.Form


#Region "Deklaration"

    Delegate Sub MDIFormResetEventHandler()

    Structure DialogDateiStrukture
        Dim CurTitle As String
        Dim CurExtension As String
        Dim CurDateiTyp As String
    End Structure

#End Region

#Region "prop. Program"

    ''' <summary>
    ''' The caption shows "[---]" without a project name. Otherwise, when SingleModulKey is empty,
    ''' it shows the file name plus the position name or "[---]". When SingleModulKey is set, it
    ''' needs a position name as well, else it shows only "[---]".
    ''' </summary>
    Public Sub set_ProgramNameFromXml()
        ' In VB an empty string equals Nothing, so the empty-string test also catches a missing
        ' name.
        If ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Or ProjekteVerwaltenOberklasse.CurProject.ProjectName Is Nothing Then
            Me.Text = PROGRAMM_NAME + " - " + "[---]"
        Else
            If SingleModulKey = "" Then
                If PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName Is Nothing Or PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "" Then
                    ' Strips the directory and one separator from FileName. For example,
                    ' "C:\P\a.xml" (10 chars) with directory "C:\P" (4) gives Right(…, 10-4-1=5) =
                    ' "a.xml".
                    Me.Text = PROGRAMM_NAME + " - " + Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) + " " + "[---]"
                Else
                    Me.Text = PROGRAMM_NAME + " - " + Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) + " " + "[" + PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName + "]"
                End If
            Else
                If PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName Is Nothing Or PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName = "" Or ProjekteVerwaltenOberklasse.CurProject.ProjectName = "" Then
                    Me.Text = PROGRAMM_NAME + " - " + "[---]"
                Else
                    Me.Text = PROGRAMM_NAME + " - " + Strings.Right(ProjekteVerwaltenOberklasse.CurProject.FileName, Len(ProjekteVerwaltenOberklasse.CurProject.FileName) - Len(ProjekteVerwaltenOberklasse.CurProject.FileDirectory) - 1) + " " + "[" + PositionenVerwaltenMitXmlClass.CurPosition.CurPosProperties.PositionName + "]"
                End If
            End If
        End If

        ' Runs after every branch, so the group box always mirrors the project name, even when it
        ' is empty.
        frmPosVerwaltung.grp_PositionProperties.Text = ProjekteVerwaltenOberklasse.CurProject.ProjectName

    End Sub

#End Region

#Region "ProgrammMenu DokumentEditor"
    Private Sub StartDialogSicherheitsbeiwerte()
        ' Every norm and language identifier comes from the current settings, so the dialog
        ' reflects the active configuration when it opens.
        Dim DemoDBManagement As New DBManagement("SOLLAVO", Sprache.LandesKennungInput, Sprache.LandesKennungOutput, "D", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC5, NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS, NormEinstellungen.NormEinstellungenClass.CurrentNorm.KennungNAD_EC1)
        Dim DemoForm As New frm_kmodManagement(DemoDBManagement)
        DemoForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is released here once the
        ' modal call returns.
        DemoForm.Dispose()
    End Sub

#End Region


End Class
