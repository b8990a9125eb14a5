' Declares the state of the main ribbon window, a DevExpress RibbonForm, and holds no executable
' code of its own. Most members are WithEvents controls: ribbon pages and groups, bar buttons,
' sub-menus and popup menus, two grids with their views, columns and shared repository editors,
' and WinForms context menus. A small set of plain fields sits between them: a DataAccess
' reference, integer and string values, two Thread slots, a MethodInvoker delegate, an edited date
' and a Ladebalken1 reference. Any ordering or sharing between these values comes from code that
' assigns and reads them, not from the declarations.
Imports GalraLixFTPClient.FTPClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Drawing

Partial Public Class Form1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Dim at class level declares a Private field, so asm is visible only inside Form1 and starts
    ''' as Nothing.
    ''' </summary>
    Dim asm As System.Reflection.Assembly
    ''' <summary>
    ''' Public, so any code holding a Form1 reference can read or replace this DataAccess instance;
    ''' it is Nothing until something assigns it.
    ''' </summary>
    Public GoDB As DataAccess
    ''' <summary>
    ''' FocRH and FocRHAntrag are Integer fields and start at 0 until assigned, so 0 cannot be told
    ''' apart from a value that was never set.
    ''' </summary>
    Public FocRH As Integer
    Public FocRHAntrag As Integer
    ''' <summary>
    ''' A System.Threading.Thread can be started only once, so each new background run needs a fresh
    ''' Thread assigned to this field.
    ''' </summary>
    Private t1 As System.Threading.Thread
    ''' <summary>
    ''' String fields such as _nw start as Nothing, not as an empty string, so code reading them
    ''' before assignment must allow for Nothing.
    ''' </summary>
    Public _nw As String
    ''' <summary>
    ''' Declaring a field WithEvents lets methods attach to its events with a Handles clause, and
    ''' assigning a different object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents StatusLogin As DevExpress.XtraBars.BarStaticItem
    Public SBText As String
    Friend WithEvents BarButton_Hilfe_Login As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A BarEditItem hosts an in-place editor described by a repository item, and the entered value
    ''' is read through its EditValue property.
    ''' </summary>
    Friend WithEvents BarStatic_firmenname As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarButton_OpenFirma2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Login2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_monatminus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_heute As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEdit_datum As DevExpress.XtraBars.BarEditItem
    Friend WithEvents BarButton_monatplus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_allemonate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GridControl2 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' In XtraGrid, repository items carry editor settings that columns reference through
    ''' ColumnEdit, so one repository item can serve several columns at once.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' These WinForms ContextMenuStrip menus sit beside the DevExpress PopupMenu fields, so the
    ''' form uses two separate menu systems with different item types and events.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Visual Basic accepts Unicode letters such as umlauts in identifiers, so these names must
    ''' stay byte-identical wherever they are used, including Handles clauses.
    ''' </summary>
    Friend WithEvents Cont_antrag_öffnen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_antrag_löschen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cont_antrag_neu As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A BarSubItem is a sub-menu that shows links to other bar items rather than running an action
    ''' itself.
    ''' </summary>
    Friend WithEvents Bar_Monatsabschluss As DevExpress.XtraBars.BarSubItem
    Friend WithEvents BarButton_Mo_ausführen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_Mo_zurücksetzen As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarButton_stamm_startorte As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_entfernung As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Boolean fields such as _NWOK and _CheckEin start as False until code sets them.
    ''' </summary>
    Private _NWOK As Boolean
    Friend WithEvents BarButton_hilfe_fernbetreuung As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_rei_exportftp As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarSub_Online As DevExpress.XtraBars.BarSubItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Cont_FTP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarButton_ftp_browser As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_ftp_einstellungen As DevExpress.XtraBars.BarButtonItem
    Public _strreisende As String

    ''' <summary>
    ''' This is a second Thread slot, separate from t1, so two background threads can be tracked at
    ''' the same time.
    ''' </summary>
    Private tt As System.Threading.Thread
    Friend WithEvents BarButton_hilfe_firmasenden As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RepTextBarMitarbeiter As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepDateEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RibbonPageGroup1 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage_Stammdaten As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPage_Hilfe As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Pauschalen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Administration As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Info As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Update As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Support As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButton_stamm_Fremdwa As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButton_stamm_Kurse As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents col_VonKomp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_bisKomp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemPictureEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit
    Friend WithEvents BarButtonDirektDruck As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Ende As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents AbschlussText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents RibbonPageGroup_Orte As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Waehrungen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPage_Datenaustausch As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Reisekosten As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' A RepositoryItemButtonEdit puts buttons inside the editor, and its ButtonClick event fires
    ''' when one of them is pressed.
    ''' </summary>
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents col_ZahlOffen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cont_Bezahlt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonPageGroup_Reisende As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Benutzerverw As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Einstellungen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_ReisendeAusw As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Zahlstatus As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RepositoryItemCheckEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' A RepositoryItemCheckedComboBoxEdit lets the user tick several list items at once, and the
    ''' editor value combines the checked items.
    ''' </summary>
    Friend WithEvents RepositoryItemCheckedComboBoxEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Friend WithEvents RepositoryItemButtonEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Public _CheckEin As Boolean
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents bbiReisendeAusw As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' A DevExpress PopupMenu shows links to bar items and is opened with ShowPopup at a screen
    ''' point, unlike a ContextMenuStrip that holds ToolStrip items.
    ''' </summary>
    Friend WithEvents PopupMenuReisende As DevExpress.XtraBars.PopupMenu
    Friend WithEvents RepositoryItemMemoEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemMemoEdit
    Friend WithEvents bbiMonatsuebersichtMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiMitarbeiterMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBenutzerverwaltungMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHilfeMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiCopyrightMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiProgrammfreiMenu As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHomepage As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Cont_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Copy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Print As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Preview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContLine2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContLine3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cont_AllExp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bbiFernwUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuFW As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiZahlStatus As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuZahlstatus As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiAlle As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiBezahlt As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiHilfeUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuHilfe As DevExpress.XtraBars.PopupMenu
    Friend WithEvents ContLinie4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cont_FibuExport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cont_Code As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RibbonPageGroup_Kostenstellen As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiKostenstelle1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiKostenstelle2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiVersInfo As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiUpdate As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents rpgUpdateLiz As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDatenbankExport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Datenbank As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDatenbankImport As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents col_Sachbezuege As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiAutoNummer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents col_BelegeDienstlich As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_Vorschuss As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_GeldwerterVorteil As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_PersNr As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents col_xBuchungsmonat As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents bbiExportVMA As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiExportCloud As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Cloud As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiCloudInfos As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bbiOffen As DevExpress.XtraBars.BarButtonItem

#Region "Vom Windows Form-Designer generierter Code"

    ''' <summary>
    ''' An IContainer disposes every component added to it when the container itself is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A DefaultLookAndFeel component sets the application-wide default skin and style for
    ''' DevExpress controls that follow the default look and feel.
    ''' </summary>
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents GridControl1 As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    ''' <summary>
    ''' ImageList1 and Images24 are separate image lists, so an image index is valid only for the
    ''' list a control is bound to.
    ''' </summary>
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents Bar_Datei As DevExpress.XtraBars.BarSubItem

#End Region


    ''' <summary>
    ''' MethodInvoker is a parameterless Sub delegate with the signature that Control.Invoke and
    ''' BeginInvoke accept, so work coming from a background thread can run on the UI thread that
    ''' owns the controls.
    ''' </summary>
    Private CallSetEinstellungen As System.Windows.Forms.MethodInvoker
    ''' <summary>
    ''' A Date field starts at Date.MinValue, its default value, until something assigns it.
    ''' </summary>
    Private _datumedit As Date
    ''' <summary>
    ''' PB holds a Ladebalken1 instance and stays Nothing until one is assigned.
    ''' </summary>
    Private PB As Ladebalken1

End Class
