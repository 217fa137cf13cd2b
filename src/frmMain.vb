Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms.ImageList

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owns the form's non-control components so that Dispose can release them together; it stays
    ''' Nothing until something is added to it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers bind with Handles clauses, and assigning a new object to one of
    ''' these fields moves those handlers onto the new object automatically.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFNewScreenPlay As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFOpenScreenplay As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSceneCardColors As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lsvScreenplays As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuScreenplayDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuScreenplayExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplayImport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplaytoText As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Save and open dialogs are kept as fields, so the same dialog instance is reused on each call
    ''' and remembers its last folder and file name.
    ''' </summary>
    Friend WithEvents dlgFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgFileOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuAutoTips As System.Windows.Forms.MenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents mnuTutorial As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUserGuide As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplays As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The six numbered screenplay entries are separate fields, so each one can be shown, hidden or
    ''' relabelled on its own.
    ''' </summary>
    Friend WithEvents mnuScreenplay1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplay2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplay3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplay4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplay5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuScreenplay6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAllScreenplays As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFImportFromMac As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFExportForMac As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents menuFileLocation As System.Windows.Forms.MenuItem
    Friend WithEvents menuForceNewLocation As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImportFromFinalDraftAvid As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWhatsNew As System.Windows.Forms.MenuItem
    Friend WithEvents menuSetAutoSaveInterval As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportToFinalDraft As System.Windows.Forms.MenuItem
    Friend WithEvents menuExportToFinalDraft8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents menuImportFromFinalDraft8 As System.Windows.Forms.MenuItem
    Friend WithEvents menuUpdateLicenseQuantity As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDeactivate As System.Windows.Forms.MenuItem
    Friend WithEvents mnuUploadForiPhone As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuDownloadFromiPhone As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFExit As System.Windows.Forms.MenuItem

    Private bTick As Boolean

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for the clipboard, drag and drop, and common
    ''' file dialogs; without STAThread, showing dlgFile or dlgFileOpen can fail.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        ' Run starts the message loop on the default instance of frmMain and returns only when
        ' that form closes, which ends the program.
        System.Windows.Forms.Application.Run(My.Forms.frmMain)
    End Sub

    ''' <summary>
    ''' InitializeComponent creates and wires every control and menu declared above; until it runs,
    ''' those fields are Nothing and any access would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True for an explicit Dispose call and False when called from a finalizer,
        ' where managed objects must not be touched, so components are released only in the first
        ' case.
        If disposing Then
            ' The guard covers a form that never created a components container.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, even when disposing is False, so the form's window handle and
        ' child controls are released in both cases.
        MyBase.Dispose(disposing)
    End Sub

End Class
