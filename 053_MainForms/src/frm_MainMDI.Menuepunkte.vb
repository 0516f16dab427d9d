' Declares the controls and components of the MDI main form as one part of its partial class: many
' menu items, a main menu and two context menus, a toolbar and two toolbar buttons, folder and
' print dialogs, an error provider, a tooltip, an image list, a print document and an OLE DB
' connection. Every field is Public and WithEvents, so any method of the class can handle their
' events with Handles clauses, and other classes can reach them directly. None is given a value
' here, so each stays Nothing until an instance is assigned.
Imports MainMenuProjekt
Imports TreeViewMS
Imports VMTree_Net
Imports System.Windows.Forms
Imports System.Drawing.Printing

#Region "Imports"
#End Region ' Imports

#Region "frm_MainMDI"
Partial Public Class frm_MainMDI
    Inherits System.Windows.Forms.Form

#Region "Fields"
    ''' <summary>
    ''' Assigning an instance to a WithEvents field attaches the class's Handles-clause handlers to
    ''' it, and assigning a new instance moves them over. Using a field before it is assigned throws
    ''' a NullReferenceException.
    ''' </summary>
    Public WithEvents MenuItem_0204 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0205 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0206 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0400 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0500 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0600 As System.Windows.Forms.MenuItem
    Public WithEvents MDIMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' SetError shows an icon with a message beside a given control, and passing an empty message
    ''' removes it again.
    ''' </summary>
    Public WithEvents MainErrProv As System.Windows.Forms.ErrorProvider
    Public WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' ToolBarButton has no Click event of its own, so clicks on ProjektSpeichern or ProjektOeffnen
    ''' arrive through this toolbar's ButtonClick event, and the handler must tell them apart by
    ''' e.Button.
    ''' </summary>
    Public WithEvents MainToolBar As System.Windows.Forms.ToolBar
    Public WithEvents MenuItem_0207 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Controls that use an ImageList refer to its images by index, so inserting or reordering
    ''' images shifts which picture each index shows.
    ''' </summary>
    Public WithEvents imgList_TreeViewVM As System.Windows.Forms.ImageList
    Public WithEvents MenuItem_0401 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0301 As System.Windows.Forms.MenuItem
    Public WithEvents ProjektSpeichern As System.Windows.Forms.ToolBarButton
    Public WithEvents ProjektOeffnen As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms, and SelectedPath is
    ''' meaningful only in that case.
    ''' </summary>
    Public WithEvents FolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' A ContextMenu raises Popup just before it is shown, which is the point at which item states
    ''' can be adjusted.
    ''' </summary>
    Public WithEvents ContextMenuEinwirkungen As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem0301 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0302 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0303 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0304 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0305 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0306 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0307 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0308 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0309 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0310 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0311 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0312 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0501 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0601 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0602 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0401 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem0201 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0501 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_050101 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_050102 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_0502 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_050201 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_050202 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_050203 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05020301 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05020302 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintDialog works on the PrintDocument set as its Document, and its settings apply to that
    ''' document's printer settings.
    ''' </summary>
    Public WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Public WithEvents ContextMenuLastGrp As System.Windows.Forms.ContextMenu
    Public WithEvents MenuItem00 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem01 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem02 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem03 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem04 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem05 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem06 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem07 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem08 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem09 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05010101 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05010102 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05010103 As System.Windows.Forms.MenuItem
    Public WithEvents MenuItem_05010104 As System.Windows.Forms.MenuItem
#End Region ' Fields

#Region "Properties"
#End Region ' Properties

#Region "Construction and Destruction"
#End Region ' Construction and Destruction

#Region "Methods"
#End Region	' Methods

#Region "Menüs/Strecken"
#Region "Fields"
#End Region

#Region "Properties"
    ''' <summary>
    ''' Calling Print raises PrintPage once per page, and the handler sets e.HasMorePages to True to
    ''' request another page. The unqualified PrintDocument type resolves through the
    ''' System.Drawing.Printing import.
    ''' </summary>
    Public WithEvents PrintDoc As PrintDocument
#End Region

#Region "Construction and Destruction"
#End Region

#Region "Methods"
#End Region
#End Region ' Menüs/Strecken

	''' <summary>
	''' An OleDbConnection must be opened before its commands run and closed afterwards. Being
	''' WithEvents exposes its StateChange and InfoMessage events to the class.
	''' </summary>
	Public WithEvents OleDbConnection1 As OleDb.OleDbConnection

End Class
#End Region ' frm_MainMDI
