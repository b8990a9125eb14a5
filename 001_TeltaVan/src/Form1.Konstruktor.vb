Imports TeltaVan.basManageBase
Imports TeltaVan.basCreateBase

Imports TeltaVan.ReisekostenBase
Imports TeltaVan.Reisekosten.DSReisekosten
Imports TeltaVan.Daten
Imports TeltaVan.Hilfsfunktionen
Imports TeltaVan.ReisekostenDruck

Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI

Imports DevExpress.XtraReports

Partial Public Class Form1

    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region " Vom Windows Form Designer generierter Code "

    Public Sub New()
        MyBase.New()
        FocRH = 0
        FocRHAntrag = 0
        _nw = " (Einplatzversion)"
        SBText = ""
        _NWOK = False
        _strreisende = ""
        _CheckEin = False
        ' The delegate is created here, before any control exists, so it can be handed to other
        ' code to run ShowImport later.
        CallSetEinstellungen = New System.Windows.Forms.MethodInvoker(AddressOf ShowImport)
        ' The round trip through ToShortDateString drops the time part, so a start at 14:30 gives
        ' today at 00:00. Parsing uses the same current culture that formatted the string.
        _datumedit = CDate(System.DateTime.Now.ToShortDateString())

        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' This comes after InitializeComponent so it replaces any icon the designer assigned. If
        ' the file is missing, the designer icon stays.
        If System.IO.File.Exists(Setup.ProgIcon) Then
            Dim ProgIcon As New System.Drawing.Icon(Setup.ProgIcon)
            Me.Icon = ProgIcon
        End If
        ' The skin is applied only when Setup.Skins is enabled; otherwise the default look stays.
        If Setup.Skins Then
            InitLookAndFeel(Setup.Skin)
        End If

        ' Fügen Sie Initialisierungen nach dem Aufruf von InitializeComponent() hinzu.
        Daten.TypHashTable = SetTypeHash()

        ' This must follow InitializeComponent, which creates StatusText and the bar items used
        ' below.
        StatusText.Caption = "Willkommen im solvero Reisekostenprogramm"
        ' This shows the design settings button whatever visibility the designer gave it.
        BarButton_Einstell_design.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

    End Sub

    ' Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose, not when called from the finalizer.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base class must always be disposed, whatever the disposing flag says.
        MyBase.Dispose(disposing)
    End Sub

    ' Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    ' Das Bearbeiten mit dem Code-Editor ist nicht möglich.

#End Region

End Class
