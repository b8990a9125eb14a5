Partial Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    Private DSOpen As Boolean = True
    Private NeueReiseAngelegt As Boolean = False
    Private BeköstigungChange As Boolean = False
    Private _auswertung As Boolean = False
    Private _print As Boolean = False
    Private _printall As Boolean = False
    Friend _p_abrechnung As Boolean = False
    Friend _p_einzel As Boolean = False
    Friend _p_lohnsteuer As Boolean = False
    Friend _p_tätigkeit As Boolean = False
    Friend _p_preview As Boolean = False
    Private bVor2014 As Boolean = False
    Private bShowMsg As Boolean = True
    Friend _antrag As Boolean = False
    Friend _antragReiseID As String = ""
    Private _abg As String = ""
    Private Reiseistabgeschlossen As Boolean = False
    Private _vorkm As String = ""
    Private _neueentf As Boolean = False
    Private drucken As Boolean = False
    Private bInMove As Boolean = False
    Private bCheckOnClose As Boolean = True
    Private _rindex As Integer = 0
    Private _artchecked As Integer = 0
    Private bInBelChange As Boolean = False
    Private cBelegdatumTab As String = ""
    Private binLeave As Boolean = False
    Private _bruttochange As Boolean = False

    Public Sub New(Optional ByVal rID As Integer = 0, Optional ByVal _p As Boolean = False, Optional ByVal _pall As Boolean = False, Optional ByVal bCopy As Boolean = False)
        InitializeComponent()
        ReiseID = rID
        _print = _p
        _printall = _pall
        Me._abg = Einstellungen.getKonfigMandant("AbgeschlossenBis")
        bDoCopy = bCopy
        BeginnDatum.Properties.MaxValue = Variablen.LizenzAblaufDatum
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents Images24 As System.Windows.Forms.ImageList
    Friend WithEvents StatusText As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents Abrechnung As DevExpress.XtraEditors.GroupControl
    Public WithEvents Label49 As System.Windows.Forms.Label
    Public WithEvents geldwerterVorteil As System.Windows.Forms.Label
    Public WithEvents AuswertungAuszahlungsbetrag As System.Windows.Forms.Label
    Public WithEvents Label40 As System.Windows.Forms.Label
    Public WithEvents AuswertungSachbezüge As System.Windows.Forms.Label
    Public WithEvents Label41 As System.Windows.Forms.Label
    Public WithEvents Label38 As System.Windows.Forms.Label
    Public WithEvents AuswertungVorschuss As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents AuswertungReisekosten As System.Windows.Forms.Label
    Public WithEvents AuswertungAbzüge As System.Windows.Forms.Label
    Public WithEvents AuswertungKilometer As System.Windows.Forms.Label
    Public WithEvents AuswertungÜbernachtung As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents AuswertungBis As System.Windows.Forms.Label
    Public WithEvents AuswertungVon As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label29 As System.Windows.Forms.Label
    Public WithEvents AuswertungReisender As System.Windows.Forms.Label
    Public WithEvents AuswertungVerpflegung As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents AuswertungBelege As System.Windows.Forms.Label
    Public WithEvents Label39 As System.Windows.Forms.Label
    Public WithEvents AuswertungDienstlich As System.Windows.Forms.Label
    Friend WithEvents line1 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage5 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage6 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage7 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents TabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Public WithEvents WarnungPflichtfelder As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents Label48 As System.Windows.Forms.Label
    Public WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents ReiseArt As DevExpress.XtraEditors.RadioGroup
    Public WithEvents lbFibuBeleg As System.Windows.Forms.Label
    Friend WithEvents BelegnummerDATEV As DevExpress.XtraEditors.TextEdit
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents BeginnUhrzeit As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents EndeUhrzeit As DevExpress.XtraEditors.TimeEdit
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Zweck As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents Tätigkeitsbericht As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Startort As DevExpress.XtraEditors.ComboBoxEdit
End Class
