Imports TeltaVan.TeltaVanBase
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Web
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Preview
Imports DevExpress.XtraReports.UI
Imports ICSharpCode.SharpZipLib.Zip

Partial Public Class ReiseAntrag
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Public, so code outside this form can set it. It holds Nothing, not an empty string, until
    ''' something assigns it.
    ''' </summary>
    Public ReiseID As String

    ''' <summary>
    ''' Nothing until assigned, so reading any column of it first needs a non-Nothing check.
    ''' </summary>
    Dim ExistRow As DataRow

    ''' <summary>
    ''' Typed as the XtraReport base, so any report class can be assigned. The next two fields
    ''' accept only their own report types.
    ''' </summary>
    Public rptAbrechnung As DevExpress.XtraReports.UI.XtraReport
    ''' <summary>
    ''' Being a concrete report type, this field accepts ReportGesamtausdruckAntrag or any class
    ''' derived from it. It is not WithEvents, so no Handles clause can attach to its events.
    ''' </summary>
    Public rptGesamtausdruck As ReportGesamtausdruckAntrag
    ''' <summary>
    ''' Public like the two fields above, so code outside the form can assign it. It stays Nothing
    ''' until then, and any code that uses it must check for that first.
    ''' </summary>
    Public rptGesamtausdruckMail As ReportGesamtausdruckAntragMail

    ''' <summary>
    ''' These labels are Public rather than Friend, so they are reachable from outside this assembly
    ''' as well.
    ''' </summary>
    Public WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents lets methods of this class attach to the control's events with a Handles clause.
    ''' Replacing the field's instance moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Status As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' Public WithEvents like Label1, so code outside the assembly can also replace these labels.
    ''' </summary>
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Friend limits these ribbon buttons to this assembly. Their ItemClick handlers can bind
    ''' through WithEvents.
    ''' </summary>
    Friend WithEvents BarLarge_AntragMail As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLarge_Vorschau As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' In DevExpress, a TextEdit's EditValue is typed Object, so reading a date from this field
    ''' needs a conversion and a Nothing check.
    ''' </summary>
    Friend WithEvents DatumGenehmigt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameGenehmigt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Lab_genehmigt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DatumBeantragt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameBeantragt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GC6 As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' MemoEdit is the multi-line text editor, unlike the single-line TextEdit fields around it.
    ''' </summary>
    Friend WithEvents Kommentar As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Bezeichnung As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents DatumAngelegt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NameAngelegt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TextEdit7 As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BarLarge_abschließen As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLarge_zurück As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLarge_genehmigen As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLarge_ablehnen As DevExpress.XtraBars.BarLargeButtonItem
    ''' <summary>
    ''' PopupMenu is a DevExpress bar menu that is only visible once code shows it.
    ''' </summary>
    Friend WithEvents PopupMenu1 As DevExpress.XtraBars.PopupMenu
    Friend WithEvents BarLarge_reiseerstellen As DevExpress.XtraBars.BarLargeButtonItem
    ''' <summary>
    ''' The ribbon is a tree: the RibbonControl holds RibbonPage1, and the page holds the three
    ''' RibbonPageGroup fields. Buttons appear only through item links added to those groups.
    ''' </summary>
    Friend WithEvents RibbonControl1 As DevExpress.XtraBars.Ribbon.RibbonControl
    Friend WithEvents RibbonPage1 As DevExpress.XtraBars.Ribbon.RibbonPage
    Friend WithEvents RibbonPageGroup_Antrag As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    ''' <summary>
    ''' bbiSave and bbiDelete are plain BarButtonItems, while the buttons above are
    ''' BarLargeButtonItems.
    ''' </summary>
    Friend WithEvents bbiSave As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup_Ausgabe As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents RibbonPageGroup_Status As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bbiDelete As DevExpress.XtraBars.BarButtonItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' Images24 and ImageList1 are two separate image lists, so an image index only means something
    ''' within the list a control uses.
    ''' </summary>
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GC1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GC2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GC3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GC4 As DevExpress.XtraEditors.GroupControl
    ''' <summary>
    ''' CheckArbeitnehmer and CheckUnternehmer are two separate CheckEdits, each with its own
    ''' checked state.
    ''' </summary>
    Friend WithEvents CheckArbeitnehmer As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents CheckUnternehmer As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' A RadioGroup's EditValue is the value of the selected item, or Nothing when no item is
    ''' selected.
    ''' </summary>
    Friend WithEvents ReiseArt As DevExpress.XtraEditors.RadioGroup
    ''' <summary>
    ''' The start is split across two editors, this TimeEdit and the BeginnDatum DateEdit. Code that
    ''' needs a single start moment must read both.
    ''' </summary>
    Friend WithEvents BeginnUhrzeit As DevExpress.XtraEditors.TimeEdit
    ''' <summary>
    ''' The end is split the same way, between this TimeEdit and EndeDatum.
    ''' </summary>
    Friend WithEvents EndeUhrzeit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents Zweck As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents BeginnDatum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EndeDatum As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' A LookUpEdit displays its display member, but its EditValue holds the value member of the
    ''' chosen row.
    ''' </summary>
    Friend WithEvents Reisender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarLarge_AntragDruck As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents Bar_exit As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents BarLarge_save As DevExpress.XtraBars.BarLargeButtonItem
    Friend WithEvents GC5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Zielort As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Startort As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' These TextEdits carry amounts, yet EditValue is Object, so arithmetic on them needs a
    ''' numeric conversion that handles empty input.
    ''' </summary>
    Friend WithEvents Übernachtung As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Fahrtkosten As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Belege As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Verpflegung As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Kosten As DevExpress.XtraEditors.TextEdit
    ''' <summary>
    ''' The form mixes DevExpress LabelControls with plain Windows Forms Labels.
    ''' </summary>
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
End Class
