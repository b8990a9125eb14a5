Partial Public Class ReportAbrechnung
    Inherits DevExpress.XtraReports.UI.XtraReport

    'Hinweis: Die folgende Prozedur ist für den Microsoft Windows Forms Designer erforderlich. Sie können sie mit dem Windows Forms-Designer ändern.
    'Verwenden Sie NICHT den Code Editor zum Ändern.
    'Note: The following procedure is required by the Microsoft Windows Forms Designer. You can modify this procedure using the Windows Forms Designer.
    'Do not modify it using the Code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand
        Me.XrPanel5 = New DevExpress.XtraReports.UI.XRPanel
        Me.TabMitfData = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow18 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell18 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell27 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell20 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell26 = New DevExpress.XtraReports.UI.XRTableCell
        Me.DataSetReisenMitfahrer1 = New DataSetReisenMitfahrer
        Me.OleDbDataAdapter1 = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbSelectCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbConnection1 = New System.Data.OleDb.OleDbConnection
        Me.ReportHeader = New DevExpress.XtraReports.UI.ReportHeaderBand
        Me.XrPanel1 = New DevExpress.XtraReports.UI.XRPanel
        Me.KMGesamt = New DevExpress.XtraReports.UI.XRLabel
        Me.Fahrzeug = New DevExpress.XtraReports.UI.XRLabel
        Me.FahrzeugArt = New DevExpress.XtraReports.UI.XRLabel
        Me.lbFahrzeugArt = New DevExpress.XtraReports.UI.XRLabel
        Me.lbGefKM = New DevExpress.XtraReports.UI.XRLabel
        Me.lbFahrzeug = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel16 = New DevExpress.XtraReports.UI.XRLabel
        Me.TaetBeginn = New DevExpress.XtraReports.UI.XRLabel
        Me.Abfahrtsort = New DevExpress.XtraReports.UI.XRLabel
        Me.Zielort = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel1 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel2 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel3 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel4 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel5 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel6 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel7 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel8 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel9 = New DevExpress.XtraReports.UI.XRLabel
        Me.Reisender = New DevExpress.XtraReports.UI.XRLabel
        Me.Reiseanlass = New DevExpress.XtraReports.UI.XRLabel
        Me.Art = New DevExpress.XtraReports.UI.XRLabel
        Me.Belegnummer = New DevExpress.XtraReports.UI.XRLabel
        Me.Reisebeginn = New DevExpress.XtraReports.UI.XRLabel
        Me.Reiseende = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel11 = New DevExpress.XtraReports.UI.XRLabel
        Me.PersNr = New DevExpress.XtraReports.UI.XRLabel
        Me.MitfahrerTable = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow17 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell12 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell28 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell14 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell16 = New DevExpress.XtraReports.UI.XRTableCell
        Me.lbMitfahrer = New DevExpress.XtraReports.UI.XRLabel
        Me.ReportFooter = New DevExpress.XtraReports.UI.ReportFooterBand
        Me.XrLabel24 = New DevExpress.XtraReports.UI.XRLabel
        Me.Umbruch = New DevExpress.XtraReports.UI.XRPageBreak
        Me.XrPanel2 = New DevExpress.XtraReports.UI.XRPanel
        Me.XrLine2 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLine1 = New DevExpress.XtraReports.UI.XRLine
        Me.XrLabel26 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel28 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel27 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel25 = New DevExpress.XtraReports.UI.XRLabel
        Me.XrPanel3 = New DevExpress.XtraReports.UI.XRPanel
        Me.Hinweis_mehrfach = New DevExpress.XtraReports.UI.XRLabel
        Me.XrLabel10 = New DevExpress.XtraReports.UI.XRLabel
        Me.TitelLohnsteuerinfos = New DevExpress.XtraReports.UI.XRLabel
        Me.Direktbesteuerung = New DevExpress.XtraReports.UI.XRLabel
        Me.Beköstigung = New DevExpress.XtraReports.UI.XRLabel
        Me.TitelLohnsteuer3 = New DevExpress.XtraReports.UI.XRLabel
        Me.TitelLohnsteuer2 = New DevExpress.XtraReports.UI.XRLabel
        Me.TitelLohnsteuer1 = New DevExpress.XtraReports.UI.XRLabel
        Me.Pauschalbesteuerung = New DevExpress.XtraReports.UI.XRLabel
        Me.XrTable2 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow16 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell10 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell61 = New DevExpress.XtraReports.UI.XRTableCell
        Me.Auszahlungsbetrag = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTable1 = New DevExpress.XtraReports.UI.XRTable
        Me.XrTableRow1 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell63 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell7 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell1 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell2 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell3 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell78 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow2 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell64 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell8 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell4 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell5 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell6 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell79 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow3 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell65 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell9 = New DevExpress.XtraReports.UI.XRTableCell
        Me.kmBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell11 = New DevExpress.XtraReports.UI.XRTableCell
        Me.kmNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell80 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow4 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell66 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell13 = New DevExpress.XtraReports.UI.XRTableCell
        Me.VerpflegungBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.VerpflegungVorsteuer = New DevExpress.XtraReports.UI.XRTableCell
        Me.VerpflegungNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell81 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow5 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell67 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell17 = New DevExpress.XtraReports.UI.XRTableCell
        Me.ÜbernachtungBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell19 = New DevExpress.XtraReports.UI.XRTableCell
        Me.ÜbernachtungNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell82 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow6 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell68 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell21 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell22 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell23 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell24 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell83 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow7 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell69 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell25 = New DevExpress.XtraReports.UI.XRTableCell
        Me.BelegeBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.BelegeVorsteuer = New DevExpress.XtraReports.UI.XRTableCell
        Me.BelegeNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell84 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow8 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell70 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell29 = New DevExpress.XtraReports.UI.XRTableCell
        Me.FrühstückBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.FrühstückVorsteuer = New DevExpress.XtraReports.UI.XRTableCell
        Me.FrühstückNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell85 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow9 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell71 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell33 = New DevExpress.XtraReports.UI.XRTableCell
        Me.AbzügeBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.AbzügeVorsteuer = New DevExpress.XtraReports.UI.XRTableCell
        Me.AbzügeNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell86 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow10 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell72 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell37 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell38 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell39 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell40 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell87 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow11 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell73 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell41 = New DevExpress.XtraReports.UI.XRTableCell
        Me.ReisekostenBrutto = New DevExpress.XtraReports.UI.XRTableCell
        Me.ReisekostenVorsteuer = New DevExpress.XtraReports.UI.XRTableCell
        Me.ReisekostenNetto = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell88 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow12 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell74 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell45 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell46 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell47 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell48 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell89 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow13 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell75 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell49 = New DevExpress.XtraReports.UI.XRTableCell
        Me.Vorschüsse = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell51 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell52 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell90 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow14 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell76 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell53 = New DevExpress.XtraReports.UI.XRTableCell
        Me.Direktzahlungen = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell55 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell56 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell91 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableRow15 = New DevExpress.XtraReports.UI.XRTableRow
        Me.XrTableCell77 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell57 = New DevExpress.XtraReports.UI.XRTableCell
        Me.Sachbezüge = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell59 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell60 = New DevExpress.XtraReports.UI.XRTableCell
        Me.XrTableCell92 = New DevExpress.XtraReports.UI.XRTableCell
        Me.gh1 = New DevExpress.XtraReports.UI.GroupHeaderBand
        Me.XrPanel4 = New DevExpress.XtraReports.UI.XRPanel
        CType(Me.TabMitfData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSetReisenMitfahrer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MitfahrerTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel5})
        Me.Detail.Height = 17
        Me.Detail.Name = "Detail"
        Me.Detail.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.Detail.PrintOnEmptyDataSource = False
        Me.Detail.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPanel5
        '
        Me.XrPanel5.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel5.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.TabMitfData})
        Me.XrPanel5.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel5.Name = "XrPanel5"
        Me.XrPanel5.Size = New System.Drawing.Size(685, 17)
        Me.XrPanel5.StylePriority.UseBorders = False
        '
        'TabMitfData
        '
        Me.TabMitfData.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.TabMitfData.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabMitfData.Location = New System.Drawing.Point(150, 0)
        Me.TabMitfData.Name = "TabMitfData"
        Me.TabMitfData.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow18})
        Me.TabMitfData.Size = New System.Drawing.Size(317, 21)
        Me.TabMitfData.StylePriority.UseBorders = False
        Me.TabMitfData.StylePriority.UseFont = False
        '
        'XrTableRow18
        '
        Me.XrTableRow18.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell18, Me.XrTableCell27, Me.XrTableCell20, Me.XrTableCell26})
        Me.XrTableRow18.Name = "XrTableRow18"
        Me.XrTableRow18.Weight = 1
        '
        'XrTableCell18
        '
        Me.XrTableCell18.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ReisenMitfahrer.AnzahlMitfahrer", "")})
        Me.XrTableCell18.Name = "XrTableCell18"
        Me.XrTableCell18.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell18.StylePriority.UseTextAlignment = False
        Me.XrTableCell18.Text = "XrTableCell18"
        Me.XrTableCell18.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell18.Weight = 0.15772870662460567
        '
        'XrTableCell27
        '
        Me.XrTableCell27.Name = "XrTableCell27"
        Me.XrTableCell27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell27.Weight = 0.025236593059936908
        '
        'XrTableCell20
        '
        Me.XrTableCell20.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ReisenMitfahrer.Namen", "")})
        Me.XrTableCell20.Name = "XrTableCell20"
        Me.XrTableCell20.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell20.StylePriority.UseTextAlignment = False
        Me.XrTableCell20.Text = "XrTableCell20"
        Me.XrTableCell20.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell20.Weight = 0.6056782334384858
        '
        'XrTableCell26
        '
        Me.XrTableCell26.DataBindings.AddRange(New DevExpress.XtraReports.UI.XRBinding() {New DevExpress.XtraReports.UI.XRBinding("Text", Nothing, "ReisenMitfahrer.AnzahlKM", "")})
        Me.XrTableCell26.Name = "XrTableCell26"
        Me.XrTableCell26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell26.StylePriority.UseTextAlignment = False
        Me.XrTableCell26.Text = "XrTableCell26"
        Me.XrTableCell26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell26.Weight = 0.2113564668769716
        '
        'DataSetReisenMitfahrer1
        '
        Me.DataSetReisenMitfahrer1.DataSetName = "DataSetReisenMitfahrer"
        Me.DataSetReisenMitfahrer1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'OleDbDataAdapter1
        '
        Me.OleDbDataAdapter1.SelectCommand = Me.OleDbSelectCommand1
        Me.OleDbDataAdapter1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "ReisenMitfahrer", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("Namen", "Namen")})})
        '
        'OleDbSelectCommand1
        '
        Me.OleDbSelectCommand1.CommandText = "SELECT Namen, Anzahlkm FROM ReisenMitfahrer"
        Me.OleDbSelectCommand1.Connection = Me.OleDbConnection1
        '
        'ReportHeader
        '
        Me.ReportHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel1})
        Me.ReportHeader.Height = 258
        Me.ReportHeader.Name = "ReportHeader"
        '
        'XrPanel1
        '
        Me.XrPanel1.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.KMGesamt, Me.Fahrzeug, Me.FahrzeugArt, Me.lbFahrzeugArt, Me.lbGefKM, Me.lbFahrzeug, Me.XrLabel16, Me.TaetBeginn, Me.Abfahrtsort, Me.Zielort, Me.XrLabel1, Me.XrLabel2, Me.XrLabel3, Me.XrLabel4, Me.XrLabel5, Me.XrLabel6, Me.XrLabel7, Me.XrLabel8, Me.XrLabel9, Me.Reisender, Me.Reiseanlass, Me.Art, Me.Belegnummer, Me.Reisebeginn, Me.Reiseende, Me.XrLabel11, Me.PersNr})
        Me.XrPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel1.Name = "XrPanel1"
        Me.XrPanel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrPanel1.Size = New System.Drawing.Size(685, 258)
        Me.XrPanel1.StylePriority.UseBorders = False
        '
        'KMGesamt
        '
        Me.KMGesamt.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.KMGesamt.BorderWidth = 0
        Me.KMGesamt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KMGesamt.Location = New System.Drawing.Point(475, 108)
        Me.KMGesamt.Name = "KMGesamt"
        Me.KMGesamt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.KMGesamt.Size = New System.Drawing.Size(208, 17)
        Me.KMGesamt.StylePriority.UseBorders = False
        Me.KMGesamt.Text = "KMGesamt"
        Me.KMGesamt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Fahrzeug
        '
        Me.Fahrzeug.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.Fahrzeug.BorderWidth = 0
        Me.Fahrzeug.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fahrzeug.Location = New System.Drawing.Point(475, 83)
        Me.Fahrzeug.Name = "Fahrzeug"
        Me.Fahrzeug.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Fahrzeug.Size = New System.Drawing.Size(208, 17)
        Me.Fahrzeug.StylePriority.UseBorders = False
        Me.Fahrzeug.Text = "Fahrzeug"
        Me.Fahrzeug.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'FahrzeugArt
        '
        Me.FahrzeugArt.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.FahrzeugArt.BorderWidth = 0
        Me.FahrzeugArt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FahrzeugArt.Location = New System.Drawing.Point(475, 58)
        Me.FahrzeugArt.Name = "FahrzeugArt"
        Me.FahrzeugArt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FahrzeugArt.Size = New System.Drawing.Size(208, 17)
        Me.FahrzeugArt.StylePriority.UseBorders = False
        Me.FahrzeugArt.Text = "Fahrzeugart"
        Me.FahrzeugArt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lbFahrzeugArt
        '
        Me.lbFahrzeugArt.BorderWidth = 0
        Me.lbFahrzeugArt.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFahrzeugArt.Location = New System.Drawing.Point(367, 58)
        Me.lbFahrzeugArt.Name = "lbFahrzeugArt"
        Me.lbFahrzeugArt.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbFahrzeugArt.Size = New System.Drawing.Size(108, 17)
        Me.lbFahrzeugArt.Text = "Fahrzeugart:"
        Me.lbFahrzeugArt.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lbGefKM
        '
        Me.lbGefKM.BorderWidth = 0
        Me.lbGefKM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbGefKM.Location = New System.Drawing.Point(367, 108)
        Me.lbGefKM.Name = "lbGefKM"
        Me.lbGefKM.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbGefKM.Size = New System.Drawing.Size(108, 17)
        Me.lbGefKM.Text = "gefahrene KM:"
        Me.lbGefKM.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'lbFahrzeug
        '
        Me.lbFahrzeug.BorderWidth = 0
        Me.lbFahrzeug.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbFahrzeug.Location = New System.Drawing.Point(367, 83)
        Me.lbFahrzeug.Name = "lbFahrzeug"
        Me.lbFahrzeug.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbFahrzeug.Size = New System.Drawing.Size(108, 17)
        Me.lbFahrzeug.Text = "Fahrzeug:"
        Me.lbFahrzeug.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel16
        '
        Me.XrLabel16.BorderWidth = 0
        Me.XrLabel16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel16.Location = New System.Drawing.Point(17, 208)
        Me.XrLabel16.Name = "XrLabel16"
        Me.XrLabel16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel16.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel16.Text = "Tätigkeitsbeginn:"
        Me.XrLabel16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'TaetBeginn
        '
        Me.TaetBeginn.BorderWidth = 0
        Me.TaetBeginn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TaetBeginn.Location = New System.Drawing.Point(150, 208)
        Me.TaetBeginn.Name = "TaetBeginn"
        Me.TaetBeginn.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TaetBeginn.Size = New System.Drawing.Size(217, 17)
        Me.TaetBeginn.Text = "Tätigkeitsbeginn"
        Me.TaetBeginn.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Abfahrtsort
        '
        Me.Abfahrtsort.BorderWidth = 0
        Me.Abfahrtsort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Abfahrtsort.Location = New System.Drawing.Point(150, 158)
        Me.Abfahrtsort.Name = "Abfahrtsort"
        Me.Abfahrtsort.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Abfahrtsort.Size = New System.Drawing.Size(217, 17)
        Me.Abfahrtsort.Text = "Abfahrtsort"
        Me.Abfahrtsort.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Zielort
        '
        Me.Zielort.BorderWidth = 0
        Me.Zielort.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Zielort.Location = New System.Drawing.Point(150, 183)
        Me.Zielort.Name = "Zielort"
        Me.Zielort.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Zielort.Size = New System.Drawing.Size(217, 17)
        Me.Zielort.Text = "Zielort"
        Me.Zielort.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel1
        '
        Me.XrLabel1.BackColor = System.Drawing.Color.Black
        Me.XrLabel1.BorderWidth = 0
        Me.XrLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel1.ForeColor = System.Drawing.Color.White
        Me.XrLabel1.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel1.Name = "XrLabel1"
        Me.XrLabel1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel1.Size = New System.Drawing.Size(684, 20)
        Me.XrLabel1.Text = " 1. Angaben zur Reise"
        Me.XrLabel1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'XrLabel2
        '
        Me.XrLabel2.BorderWidth = 0
        Me.XrLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel2.Location = New System.Drawing.Point(17, 33)
        Me.XrLabel2.Name = "XrLabel2"
        Me.XrLabel2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel2.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel2.Text = "Name:"
        Me.XrLabel2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel3
        '
        Me.XrLabel3.BorderWidth = 0
        Me.XrLabel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel3.Location = New System.Drawing.Point(17, 58)
        Me.XrLabel3.Name = "XrLabel3"
        Me.XrLabel3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel3.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel3.Text = "Art:"
        Me.XrLabel3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel4
        '
        Me.XrLabel4.BorderWidth = 0
        Me.XrLabel4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel4.Location = New System.Drawing.Point(17, 83)
        Me.XrLabel4.Name = "XrLabel4"
        Me.XrLabel4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel4.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel4.Text = "Beleg:"
        Me.XrLabel4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel5
        '
        Me.XrLabel5.BorderWidth = 0
        Me.XrLabel5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel5.Location = New System.Drawing.Point(17, 108)
        Me.XrLabel5.Name = "XrLabel5"
        Me.XrLabel5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel5.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel5.Text = "Beginn der Reise:"
        Me.XrLabel5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel6
        '
        Me.XrLabel6.BorderWidth = 0
        Me.XrLabel6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel6.Location = New System.Drawing.Point(17, 133)
        Me.XrLabel6.Name = "XrLabel6"
        Me.XrLabel6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel6.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel6.Text = "Ende der Reise:"
        Me.XrLabel6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel7
        '
        Me.XrLabel7.BorderWidth = 0
        Me.XrLabel7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel7.Location = New System.Drawing.Point(17, 158)
        Me.XrLabel7.Name = "XrLabel7"
        Me.XrLabel7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel7.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel7.Text = "Abfahrtsort:"
        Me.XrLabel7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel8
        '
        Me.XrLabel8.BorderWidth = 0
        Me.XrLabel8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel8.Location = New System.Drawing.Point(17, 183)
        Me.XrLabel8.Name = "XrLabel8"
        Me.XrLabel8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel8.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel8.Text = "Zielort:"
        Me.XrLabel8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel9
        '
        Me.XrLabel9.BorderWidth = 0
        Me.XrLabel9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel9.Location = New System.Drawing.Point(17, 233)
        Me.XrLabel9.Name = "XrLabel9"
        Me.XrLabel9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel9.Size = New System.Drawing.Size(133, 17)
        Me.XrLabel9.Text = "Reiseanlass:"
        Me.XrLabel9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Reisender
        '
        Me.Reisender.BorderWidth = 0
        Me.Reisender.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reisender.Location = New System.Drawing.Point(150, 33)
        Me.Reisender.Name = "Reisender"
        Me.Reisender.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Reisender.Size = New System.Drawing.Size(217, 17)
        Me.Reisender.Text = "Reisender"
        Me.Reisender.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Reiseanlass
        '
        Me.Reiseanlass.BorderWidth = 0
        Me.Reiseanlass.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reiseanlass.Location = New System.Drawing.Point(150, 233)
        Me.Reiseanlass.Multiline = True
        Me.Reiseanlass.Name = "Reiseanlass"
        Me.Reiseanlass.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Reiseanlass.Size = New System.Drawing.Size(533, 25)
        Me.Reiseanlass.Text = "Reiseanlass"
        Me.Reiseanlass.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Art
        '
        Me.Art.BorderWidth = 0
        Me.Art.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Art.Location = New System.Drawing.Point(150, 58)
        Me.Art.Name = "Art"
        Me.Art.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Art.Size = New System.Drawing.Size(217, 17)
        Me.Art.Text = "Art"
        Me.Art.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Belegnummer
        '
        Me.Belegnummer.BorderWidth = 0
        Me.Belegnummer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Belegnummer.Location = New System.Drawing.Point(150, 83)
        Me.Belegnummer.Name = "Belegnummer"
        Me.Belegnummer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Belegnummer.Size = New System.Drawing.Size(217, 17)
        Me.Belegnummer.Text = "Belegnummer"
        Me.Belegnummer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Reisebeginn
        '
        Me.Reisebeginn.BorderWidth = 0
        Me.Reisebeginn.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reisebeginn.Location = New System.Drawing.Point(150, 108)
        Me.Reisebeginn.Name = "Reisebeginn"
        Me.Reisebeginn.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Reisebeginn.Size = New System.Drawing.Size(217, 17)
        Me.Reisebeginn.Text = "Reisebeginn"
        Me.Reisebeginn.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'Reiseende
        '
        Me.Reiseende.BorderWidth = 0
        Me.Reiseende.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reiseende.Location = New System.Drawing.Point(150, 133)
        Me.Reiseende.Name = "Reiseende"
        Me.Reiseende.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Reiseende.Size = New System.Drawing.Size(217, 17)
        Me.Reiseende.Text = "Reiseende"
        Me.Reiseende.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel11
        '
        Me.XrLabel11.BorderWidth = 0
        Me.XrLabel11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel11.Location = New System.Drawing.Point(367, 33)
        Me.XrLabel11.Name = "XrLabel11"
        Me.XrLabel11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel11.Size = New System.Drawing.Size(108, 17)
        Me.XrLabel11.Text = "Personal-Nr.:"
        Me.XrLabel11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'PersNr
        '
        Me.PersNr.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.PersNr.BorderWidth = 0
        Me.PersNr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PersNr.Location = New System.Drawing.Point(475, 33)
        Me.PersNr.Name = "PersNr"
        Me.PersNr.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.PersNr.Size = New System.Drawing.Size(208, 17)
        Me.PersNr.StylePriority.UseBorders = False
        Me.PersNr.Text = "PersNr"
        Me.PersNr.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'MitfahrerTable
        '
        Me.MitfahrerTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.MitfahrerTable.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.MitfahrerTable.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MitfahrerTable.Location = New System.Drawing.Point(150, 2)
        Me.MitfahrerTable.Name = "MitfahrerTable"
        Me.MitfahrerTable.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow17})
        Me.MitfahrerTable.Size = New System.Drawing.Size(317, 17)
        Me.MitfahrerTable.StylePriority.UseBackColor = False
        Me.MitfahrerTable.StylePriority.UseBorders = False
        Me.MitfahrerTable.StylePriority.UseFont = False
        '
        'XrTableRow17
        '
        Me.XrTableRow17.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell12, Me.XrTableCell28, Me.XrTableCell14, Me.XrTableCell16})
        Me.XrTableRow17.Name = "XrTableRow17"
        Me.XrTableRow17.Weight = 1
        '
        'XrTableCell12
        '
        Me.XrTableCell12.Name = "XrTableCell12"
        Me.XrTableCell12.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell12.StylePriority.UseTextAlignment = False
        Me.XrTableCell12.Text = "Anzahl"
        Me.XrTableCell12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell12.Weight = 0.15772870662460567
        '
        'XrTableCell28
        '
        Me.XrTableCell28.Name = "XrTableCell28"
        Me.XrTableCell28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell28.Weight = 0.025236593059936908
        '
        'XrTableCell14
        '
        Me.XrTableCell14.Name = "XrTableCell14"
        Me.XrTableCell14.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell14.Text = "Namen"
        Me.XrTableCell14.Weight = 0.6025236593059937
        '
        'XrTableCell16
        '
        Me.XrTableCell16.Name = "XrTableCell16"
        Me.XrTableCell16.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell16.StylePriority.UseTextAlignment = False
        Me.XrTableCell16.Text = "KM"
        Me.XrTableCell16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopRight
        Me.XrTableCell16.Weight = 0.21451104100946372
        '
        'lbMitfahrer
        '
        Me.lbMitfahrer.BorderWidth = 0
        Me.lbMitfahrer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbMitfahrer.Location = New System.Drawing.Point(17, 2)
        Me.lbMitfahrer.Name = "lbMitfahrer"
        Me.lbMitfahrer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.lbMitfahrer.Size = New System.Drawing.Size(108, 17)
        Me.lbMitfahrer.Text = "Mitfahrer:"
        Me.lbMitfahrer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'ReportFooter
        '
        Me.ReportFooter.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLabel24, Me.Umbruch, Me.XrPanel2, Me.XrPanel3})
        Me.ReportFooter.Height = 693
        Me.ReportFooter.Name = "ReportFooter"
        '
        'XrLabel24
        '
        Me.XrLabel24.BackColor = System.Drawing.Color.Black
        Me.XrLabel24.BorderWidth = 0
        Me.XrLabel24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel24.ForeColor = System.Drawing.SystemColors.Window
        Me.XrLabel24.Location = New System.Drawing.Point(0, 467)
        Me.XrLabel24.Name = "XrLabel24"
        Me.XrLabel24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel24.Size = New System.Drawing.Size(684, 20)
        Me.XrLabel24.Text = " 3. Erklärungen"
        Me.XrLabel24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Umbruch
        '
        Me.Umbruch.Location = New System.Drawing.Point(0, 617)
        Me.Umbruch.Name = "Umbruch"
        Me.Umbruch.Visible = False
        '
        'XrPanel2
        '
        Me.XrPanel2.Borders = CType(((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel2.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrLine2, Me.XrLine1, Me.XrLabel26, Me.XrLabel28, Me.XrLabel27, Me.XrLabel25})
        Me.XrPanel2.Location = New System.Drawing.Point(0, 488)
        Me.XrPanel2.Name = "XrPanel2"
        Me.XrPanel2.Size = New System.Drawing.Size(685, 129)
        Me.XrPanel2.StylePriority.UseBorders = False
        '
        'XrLine2
        '
        Me.XrLine2.BorderWidth = 0
        Me.XrLine2.ForeColor = System.Drawing.Color.Gray
        Me.XrLine2.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.XrLine2.Location = New System.Drawing.Point(392, 86)
        Me.XrLine2.Name = "XrLine2"
        Me.XrLine2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrLine2.Size = New System.Drawing.Size(266, 2)
        '
        'XrLine1
        '
        Me.XrLine1.BorderColor = System.Drawing.Color.Black
        Me.XrLine1.BorderWidth = 0
        Me.XrLine1.ForeColor = System.Drawing.Color.Gray
        Me.XrLine1.LineStyle = System.Drawing.Drawing2D.DashStyle.Dot
        Me.XrLine1.Location = New System.Drawing.Point(17, 86)
        Me.XrLine1.Name = "XrLine1"
        Me.XrLine1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrLine1.Size = New System.Drawing.Size(266, 2)
        '
        'XrLabel26
        '
        Me.XrLabel26.BorderWidth = 0
        Me.XrLabel26.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel26.Location = New System.Drawing.Point(392, 21)
        Me.XrLabel26.Name = "XrLabel26"
        Me.XrLabel26.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel26.Size = New System.Drawing.Size(266, 41)
        Me.XrLabel26.Text = "Die Reisekostenabrechnung wird genehmigt und zur Zahlung freigegeben"
        Me.XrLabel26.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel28
        '
        Me.XrLabel28.BorderWidth = 0
        Me.XrLabel28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel28.Location = New System.Drawing.Point(392, 96)
        Me.XrLabel28.Name = "XrLabel28"
        Me.XrLabel28.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel28.Size = New System.Drawing.Size(266, 17)
        Me.XrLabel28.Text = "Datum/Unterschrift des Vorgesetzten"
        Me.XrLabel28.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel27
        '
        Me.XrLabel27.BorderWidth = 0
        Me.XrLabel27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel27.Location = New System.Drawing.Point(17, 96)
        Me.XrLabel27.Name = "XrLabel27"
        Me.XrLabel27.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel27.Size = New System.Drawing.Size(266, 17)
        Me.XrLabel27.Text = "Datum/Unterschrift des Reisenden"
        Me.XrLabel27.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrLabel25
        '
        Me.XrLabel25.BorderWidth = 0
        Me.XrLabel25.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel25.Location = New System.Drawing.Point(17, 21)
        Me.XrLabel25.Name = "XrLabel25"
        Me.XrLabel25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel25.Size = New System.Drawing.Size(266, 42)
        Me.XrLabel25.Text = "Die Richtigkeit der erklärten Reisekosten und der Abrechnung wird bestätigt"
        Me.XrLabel25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrPanel3
        '
        Me.XrPanel3.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel3.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.Hinweis_mehrfach, Me.XrLabel10, Me.TitelLohnsteuerinfos, Me.Direktbesteuerung, Me.Beköstigung, Me.TitelLohnsteuer3, Me.TitelLohnsteuer2, Me.TitelLohnsteuer1, Me.Pauschalbesteuerung, Me.XrTable2, Me.XrTable1})
        Me.XrPanel3.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel3.Name = "XrPanel3"
        Me.XrPanel3.Size = New System.Drawing.Size(685, 467)
        Me.XrPanel3.StylePriority.UseBorders = False
        '
        'Hinweis_mehrfach
        '
        Me.Hinweis_mehrfach.Borders = DevExpress.XtraPrinting.BorderSide.None
        Me.Hinweis_mehrfach.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinweis_mehrfach.Location = New System.Drawing.Point(17, 375)
        Me.Hinweis_mehrfach.Name = "Hinweis_mehrfach"
        Me.Hinweis_mehrfach.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Hinweis_mehrfach.Size = New System.Drawing.Size(650, 17)
        Me.Hinweis_mehrfach.StylePriority.UseBorders = False
        Me.Hinweis_mehrfach.StylePriority.UseFont = False
        Me.Hinweis_mehrfach.Text = "Hinweis: An einem Tag wurden mehrere Reisen durchgeführt. Bitte beachten Sie weit" & _
            "ere Reisekostenabrechnungen zu Beginn oder Ende der Reise."
        Me.Hinweis_mehrfach.Visible = False
        '
        'XrLabel10
        '
        Me.XrLabel10.BackColor = System.Drawing.Color.Black
        Me.XrLabel10.BorderWidth = 0
        Me.XrLabel10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrLabel10.ForeColor = System.Drawing.Color.White
        Me.XrLabel10.Location = New System.Drawing.Point(0, 0)
        Me.XrLabel10.Name = "XrLabel10"
        Me.XrLabel10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrLabel10.Size = New System.Drawing.Size(684, 20)
        Me.XrLabel10.Text = " 2. Reisekosten (in EUR)"
        Me.XrLabel10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TitelLohnsteuerinfos
        '
        Me.TitelLohnsteuerinfos.BorderWidth = 0
        Me.TitelLohnsteuerinfos.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLohnsteuerinfos.Location = New System.Drawing.Point(17, 392)
        Me.TitelLohnsteuerinfos.Name = "TitelLohnsteuerinfos"
        Me.TitelLohnsteuerinfos.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TitelLohnsteuerinfos.Size = New System.Drawing.Size(233, 12)
        Me.TitelLohnsteuerinfos.Text = "Nachrichtliche Lohnsteuerinformationen:"
        Me.TitelLohnsteuerinfos.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Direktbesteuerung
        '
        Me.Direktbesteuerung.BorderWidth = 0
        Me.Direktbesteuerung.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direktbesteuerung.Location = New System.Drawing.Point(267, 425)
        Me.Direktbesteuerung.Name = "Direktbesteuerung"
        Me.Direktbesteuerung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Direktbesteuerung.Size = New System.Drawing.Size(100, 13)
        Me.Direktbesteuerung.Text = "Direktbesteuerung"
        Me.Direktbesteuerung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'Beköstigung
        '
        Me.Beköstigung.BorderWidth = 0
        Me.Beköstigung.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Beköstigung.Location = New System.Drawing.Point(267, 408)
        Me.Beköstigung.Name = "Beköstigung"
        Me.Beköstigung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Beköstigung.Size = New System.Drawing.Size(100, 13)
        Me.Beköstigung.Text = "Beköstigung"
        Me.Beköstigung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'TitelLohnsteuer3
        '
        Me.TitelLohnsteuer3.BorderWidth = 0
        Me.TitelLohnsteuer3.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLohnsteuer3.Location = New System.Drawing.Point(17, 442)
        Me.TitelLohnsteuer3.Name = "TitelLohnsteuer3"
        Me.TitelLohnsteuer3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TitelLohnsteuer3.Size = New System.Drawing.Size(225, 13)
        Me.TitelLohnsteuer3.Text = "Arbeitslohn aus Pauschalen (Pauschalbesteuerung)"
        Me.TitelLohnsteuer3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TitelLohnsteuer2
        '
        Me.TitelLohnsteuer2.BorderWidth = 0
        Me.TitelLohnsteuer2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLohnsteuer2.Location = New System.Drawing.Point(17, 425)
        Me.TitelLohnsteuer2.Name = "TitelLohnsteuer2"
        Me.TitelLohnsteuer2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TitelLohnsteuer2.Size = New System.Drawing.Size(225, 13)
        Me.TitelLohnsteuer2.Text = "Arbeitslohn aus Pauschalen (Direktbesteuerung)"
        Me.TitelLohnsteuer2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'TitelLohnsteuer1
        '
        Me.TitelLohnsteuer1.BorderWidth = 0
        Me.TitelLohnsteuer1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitelLohnsteuer1.Location = New System.Drawing.Point(17, 408)
        Me.TitelLohnsteuer1.Name = "TitelLohnsteuer1"
        Me.TitelLohnsteuer1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.TitelLohnsteuer1.Size = New System.Drawing.Size(191, 13)
        Me.TitelLohnsteuer1.Text = "Sachbezüge aus Beköstigungen"
        Me.TitelLohnsteuer1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        '
        'Pauschalbesteuerung
        '
        Me.Pauschalbesteuerung.BorderWidth = 0
        Me.Pauschalbesteuerung.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pauschalbesteuerung.Location = New System.Drawing.Point(267, 442)
        Me.Pauschalbesteuerung.Name = "Pauschalbesteuerung"
        Me.Pauschalbesteuerung.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Pauschalbesteuerung.Size = New System.Drawing.Size(100, 13)
        Me.Pauschalbesteuerung.Text = "Pauschalbesteuerung"
        Me.Pauschalbesteuerung.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTable2
        '
        Me.XrTable2.BorderWidth = 0
        Me.XrTable2.Location = New System.Drawing.Point(3, 350)
        Me.XrTable2.Name = "XrTable2"
        Me.XrTable2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable2.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow16})
        Me.XrTable2.Size = New System.Drawing.Size(368, 20)
        Me.XrTable2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        '
        'XrTableRow16
        '
        Me.XrTableRow16.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrTableRow16.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell10, Me.XrTableCell61, Me.Auszahlungsbetrag})
        Me.XrTableRow16.Name = "XrTableRow16"
        Me.XrTableRow16.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow16.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow16.Weight = 1
        '
        'XrTableCell10
        '
        Me.XrTableCell10.Name = "XrTableCell10"
        Me.XrTableCell10.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell10.Weight = 0.04076086956521739
        '
        'XrTableCell61
        '
        Me.XrTableCell61.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell61.Name = "XrTableCell61"
        Me.XrTableCell61.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell61.Text = "AUSZAHLUNGSBETRAG"
        Me.XrTableCell61.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell61.Weight = 0.529891304347826
        '
        'Auszahlungsbetrag
        '
        Me.Auszahlungsbetrag.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auszahlungsbetrag.Name = "Auszahlungsbetrag"
        Me.Auszahlungsbetrag.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Auszahlungsbetrag.Text = "Auszahlungsbetrag"
        Me.Auszahlungsbetrag.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.Auszahlungsbetrag.Weight = 0.42934782608695654
        '
        'XrTable1
        '
        Me.XrTable1.BackColor = System.Drawing.Color.Transparent
        Me.XrTable1.BorderWidth = 0
        Me.XrTable1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTable1.Location = New System.Drawing.Point(3, 33)
        Me.XrTable1.Name = "XrTable1"
        Me.XrTable1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTable1.Rows.AddRange(New DevExpress.XtraReports.UI.XRTableRow() {Me.XrTableRow1, Me.XrTableRow2, Me.XrTableRow3, Me.XrTableRow4, Me.XrTableRow5, Me.XrTableRow6, Me.XrTableRow7, Me.XrTableRow8, Me.XrTableRow9, Me.XrTableRow10, Me.XrTableRow11, Me.XrTableRow12, Me.XrTableRow13, Me.XrTableRow14, Me.XrTableRow15})
        Me.XrTable1.Size = New System.Drawing.Size(678, 300)
        Me.XrTable1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        '
        'XrTableRow1
        '
        Me.XrTableRow1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.XrTableRow1.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell63, Me.XrTableCell7, Me.XrTableCell1, Me.XrTableCell2, Me.XrTableCell3, Me.XrTableCell78})
        Me.XrTableRow1.Name = "XrTableRow1"
        Me.XrTableRow1.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow1.Weight = 0.06666666666666667
        '
        'XrTableCell63
        '
        Me.XrTableCell63.Name = "XrTableCell63"
        Me.XrTableCell63.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell63.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell63.Weight = 0.02654867256637168
        '
        'XrTableCell7
        '
        Me.XrTableCell7.Name = "XrTableCell7"
        Me.XrTableCell7.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell7.Weight = 0.2920353982300885
        '
        'XrTableCell1
        '
        Me.XrTableCell1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell1.Name = "XrTableCell1"
        Me.XrTableCell1.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell1.Text = "Betrag"
        Me.XrTableCell1.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell1.Weight = 0.22271386430678466
        '
        'XrTableCell2
        '
        Me.XrTableCell2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell2.Name = "XrTableCell2"
        Me.XrTableCell2.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell2.Text = "Vorsteuer"
        Me.XrTableCell2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell2.Weight = 0.23156342182890854
        '
        'XrTableCell3
        '
        Me.XrTableCell3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell3.Name = "XrTableCell3"
        Me.XrTableCell3.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell3.Text = "Netto"
        Me.XrTableCell3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell3.Weight = 0.21091445427728614
        '
        'XrTableCell78
        '
        Me.XrTableCell78.Name = "XrTableCell78"
        Me.XrTableCell78.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell78.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell78.Weight = 0.016224188790560472
        '
        'XrTableRow2
        '
        Me.XrTableRow2.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell64, Me.XrTableCell8, Me.XrTableCell4, Me.XrTableCell5, Me.XrTableCell6, Me.XrTableCell79})
        Me.XrTableRow2.Name = "XrTableRow2"
        Me.XrTableRow2.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow2.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow2.Weight = 0.06666666666666667
        '
        'XrTableCell64
        '
        Me.XrTableCell64.Name = "XrTableCell64"
        Me.XrTableCell64.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell64.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell64.Weight = 0.025073746312684365
        '
        'XrTableCell8
        '
        Me.XrTableCell8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell8.Name = "XrTableCell8"
        Me.XrTableCell8.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell8.Text = "Pauschalen"
        Me.XrTableCell8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell8.Weight = 0.3864306784660767
        '
        'XrTableCell4
        '
        Me.XrTableCell4.Name = "XrTableCell4"
        Me.XrTableCell4.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell4.Weight = 0.2831858407079646
        '
        'XrTableCell5
        '
        Me.XrTableCell5.Name = "XrTableCell5"
        Me.XrTableCell5.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell5.Weight = 0.2935103244837758
        '
        'XrTableCell6
        '
        Me.XrTableCell6.Name = "XrTableCell6"
        Me.XrTableCell6.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell6.Text = "XrTableCell6"
        Me.XrTableCell6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.XrTableCell6.Weight = 0.004424778761061947
        '
        'XrTableCell79
        '
        Me.XrTableCell79.Name = "XrTableCell79"
        Me.XrTableCell79.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell79.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell79.Weight = 0.007374631268436578
        '
        'XrTableRow3
        '
        Me.XrTableRow3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow3.BorderColor = System.Drawing.SystemColors.ControlText
        Me.XrTableRow3.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell65, Me.XrTableCell9, Me.kmBrutto, Me.XrTableCell11, Me.kmNetto, Me.XrTableCell80})
        Me.XrTableRow3.Name = "XrTableRow3"
        Me.XrTableRow3.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow3.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow3.Weight = 0.06666666666666667
        '
        'XrTableCell65
        '
        Me.XrTableCell65.Name = "XrTableCell65"
        Me.XrTableCell65.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell65.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell65.Weight = 0.02654867256637168
        '
        'XrTableCell9
        '
        Me.XrTableCell9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell9.Name = "XrTableCell9"
        Me.XrTableCell9.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell9.Text = "Kilometergeld"
        Me.XrTableCell9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell9.Weight = 0.2920353982300885
        '
        'kmBrutto
        '
        Me.kmBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kmBrutto.Name = "kmBrutto"
        Me.kmBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.kmBrutto.Text = "kmBrutto"
        Me.kmBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.kmBrutto.Weight = 0.22271386430678466
        '
        'XrTableCell11
        '
        Me.XrTableCell11.Name = "XrTableCell11"
        Me.XrTableCell11.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell11.Weight = 0.23156342182890854
        '
        'kmNetto
        '
        Me.kmNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kmNetto.Name = "kmNetto"
        Me.kmNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.kmNetto.Text = "kmNetto"
        Me.kmNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.kmNetto.Weight = 0.21091445427728614
        '
        'XrTableCell80
        '
        Me.XrTableCell80.Name = "XrTableCell80"
        Me.XrTableCell80.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell80.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell80.Weight = 0.016224188790560472
        '
        'XrTableRow4
        '
        Me.XrTableRow4.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell66, Me.XrTableCell13, Me.VerpflegungBrutto, Me.VerpflegungVorsteuer, Me.VerpflegungNetto, Me.XrTableCell81})
        Me.XrTableRow4.Name = "XrTableRow4"
        Me.XrTableRow4.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow4.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow4.Weight = 0.06666666666666667
        '
        'XrTableCell66
        '
        Me.XrTableCell66.Name = "XrTableCell66"
        Me.XrTableCell66.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell66.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell66.Weight = 0.02654867256637168
        '
        'XrTableCell13
        '
        Me.XrTableCell13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell13.Name = "XrTableCell13"
        Me.XrTableCell13.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell13.Text = "Pauschale für  Verpflegung"
        Me.XrTableCell13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell13.Weight = 0.2920353982300885
        '
        'VerpflegungBrutto
        '
        Me.VerpflegungBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerpflegungBrutto.Name = "VerpflegungBrutto"
        Me.VerpflegungBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.VerpflegungBrutto.Text = "VerpflegungBrutto"
        Me.VerpflegungBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.VerpflegungBrutto.Weight = 0.22271386430678466
        '
        'VerpflegungVorsteuer
        '
        Me.VerpflegungVorsteuer.Name = "VerpflegungVorsteuer"
        Me.VerpflegungVorsteuer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.VerpflegungVorsteuer.StylePriority.UseTextAlignment = False
        Me.VerpflegungVorsteuer.Text = "VerpflegungVorsteuer"
        Me.VerpflegungVorsteuer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.VerpflegungVorsteuer.Weight = 0.23156342182890854
        '
        'VerpflegungNetto
        '
        Me.VerpflegungNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerpflegungNetto.Name = "VerpflegungNetto"
        Me.VerpflegungNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.VerpflegungNetto.Text = "VerpflegungNetto"
        Me.VerpflegungNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.VerpflegungNetto.Weight = 0.21091445427728614
        '
        'XrTableCell81
        '
        Me.XrTableCell81.Name = "XrTableCell81"
        Me.XrTableCell81.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell81.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell81.Weight = 0.016224188790560472
        '
        'XrTableRow5
        '
        Me.XrTableRow5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow5.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell67, Me.XrTableCell17, Me.ÜbernachtungBrutto, Me.XrTableCell19, Me.ÜbernachtungNetto, Me.XrTableCell82})
        Me.XrTableRow5.Name = "XrTableRow5"
        Me.XrTableRow5.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow5.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow5.Weight = 0.06666666666666667
        '
        'XrTableCell67
        '
        Me.XrTableCell67.Name = "XrTableCell67"
        Me.XrTableCell67.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell67.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell67.Weight = 0.02654867256637168
        '
        'XrTableCell17
        '
        Me.XrTableCell17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell17.Name = "XrTableCell17"
        Me.XrTableCell17.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell17.Text = "Pauschale für Übernachtung"
        Me.XrTableCell17.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell17.Weight = 0.2920353982300885
        '
        'ÜbernachtungBrutto
        '
        Me.ÜbernachtungBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbernachtungBrutto.Name = "ÜbernachtungBrutto"
        Me.ÜbernachtungBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ÜbernachtungBrutto.Text = "ÜbernachtungBrutto"
        Me.ÜbernachtungBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ÜbernachtungBrutto.Weight = 0.22271386430678466
        '
        'XrTableCell19
        '
        Me.XrTableCell19.Name = "XrTableCell19"
        Me.XrTableCell19.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell19.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell19.Weight = 0.23156342182890854
        '
        'ÜbernachtungNetto
        '
        Me.ÜbernachtungNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ÜbernachtungNetto.Name = "ÜbernachtungNetto"
        Me.ÜbernachtungNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ÜbernachtungNetto.Text = "ÜbernachtungNetto"
        Me.ÜbernachtungNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ÜbernachtungNetto.Weight = 0.21091445427728614
        '
        'XrTableCell82
        '
        Me.XrTableCell82.Name = "XrTableCell82"
        Me.XrTableCell82.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell82.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell82.Weight = 0.016224188790560472
        '
        'XrTableRow6
        '
        Me.XrTableRow6.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell68, Me.XrTableCell21, Me.XrTableCell22, Me.XrTableCell23, Me.XrTableCell24, Me.XrTableCell83})
        Me.XrTableRow6.Name = "XrTableRow6"
        Me.XrTableRow6.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow6.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow6.Weight = 0.06666666666666667
        '
        'XrTableCell68
        '
        Me.XrTableCell68.Name = "XrTableCell68"
        Me.XrTableCell68.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell68.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell68.Weight = 0.02654867256637168
        '
        'XrTableCell21
        '
        Me.XrTableCell21.Name = "XrTableCell21"
        Me.XrTableCell21.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell21.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell21.Weight = 0.2920353982300885
        '
        'XrTableCell22
        '
        Me.XrTableCell22.Name = "XrTableCell22"
        Me.XrTableCell22.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell22.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell22.Weight = 0.22271386430678466
        '
        'XrTableCell23
        '
        Me.XrTableCell23.Name = "XrTableCell23"
        Me.XrTableCell23.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell23.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell23.Weight = 0.23156342182890854
        '
        'XrTableCell24
        '
        Me.XrTableCell24.Name = "XrTableCell24"
        Me.XrTableCell24.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell24.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell24.Weight = 0.21091445427728614
        '
        'XrTableCell83
        '
        Me.XrTableCell83.Name = "XrTableCell83"
        Me.XrTableCell83.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell83.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell83.Weight = 0.016224188790560472
        '
        'XrTableRow7
        '
        Me.XrTableRow7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow7.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell69, Me.XrTableCell25, Me.BelegeBrutto, Me.BelegeVorsteuer, Me.BelegeNetto, Me.XrTableCell84})
        Me.XrTableRow7.Name = "XrTableRow7"
        Me.XrTableRow7.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow7.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow7.Weight = 0.06666666666666667
        '
        'XrTableCell69
        '
        Me.XrTableCell69.Name = "XrTableCell69"
        Me.XrTableCell69.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell69.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell69.Weight = 0.02654867256637168
        '
        'XrTableCell25
        '
        Me.XrTableCell25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell25.Name = "XrTableCell25"
        Me.XrTableCell25.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell25.Text = "Einzelbelege"
        Me.XrTableCell25.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell25.Weight = 0.2920353982300885
        '
        'BelegeBrutto
        '
        Me.BelegeBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BelegeBrutto.Name = "BelegeBrutto"
        Me.BelegeBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.BelegeBrutto.Text = "BelegeBrutto"
        Me.BelegeBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.BelegeBrutto.Weight = 0.22271386430678466
        '
        'BelegeVorsteuer
        '
        Me.BelegeVorsteuer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BelegeVorsteuer.Name = "BelegeVorsteuer"
        Me.BelegeVorsteuer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.BelegeVorsteuer.Text = "BelegeVorsteuer"
        Me.BelegeVorsteuer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.BelegeVorsteuer.Weight = 0.23156342182890854
        '
        'BelegeNetto
        '
        Me.BelegeNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BelegeNetto.Name = "BelegeNetto"
        Me.BelegeNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.BelegeNetto.Text = "BelegeNetto"
        Me.BelegeNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.BelegeNetto.Weight = 0.21091445427728614
        '
        'XrTableCell84
        '
        Me.XrTableCell84.Name = "XrTableCell84"
        Me.XrTableCell84.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell84.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell84.Weight = 0.016224188790560472
        '
        'XrTableRow8
        '
        Me.XrTableRow8.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell70, Me.XrTableCell29, Me.FrühstückBrutto, Me.FrühstückVorsteuer, Me.FrühstückNetto, Me.XrTableCell85})
        Me.XrTableRow8.Name = "XrTableRow8"
        Me.XrTableRow8.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow8.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow8.Weight = 0.06666666666666667
        '
        'XrTableCell70
        '
        Me.XrTableCell70.Name = "XrTableCell70"
        Me.XrTableCell70.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell70.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell70.Weight = 0.02654867256637168
        '
        'XrTableCell29
        '
        Me.XrTableCell29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell29.Name = "XrTableCell29"
        Me.XrTableCell29.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell29.Text = "./. Verpflegungsanteil"
        Me.XrTableCell29.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell29.Weight = 0.2920353982300885
        '
        'FrühstückBrutto
        '
        Me.FrühstückBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrühstückBrutto.Name = "FrühstückBrutto"
        Me.FrühstückBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FrühstückBrutto.Text = "FrühstückBrutto"
        Me.FrühstückBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.FrühstückBrutto.Weight = 0.22271386430678466
        '
        'FrühstückVorsteuer
        '
        Me.FrühstückVorsteuer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrühstückVorsteuer.Name = "FrühstückVorsteuer"
        Me.FrühstückVorsteuer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FrühstückVorsteuer.Text = "FrühstückVorsteuer"
        Me.FrühstückVorsteuer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.FrühstückVorsteuer.Weight = 0.23156342182890854
        '
        'FrühstückNetto
        '
        Me.FrühstückNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrühstückNetto.Name = "FrühstückNetto"
        Me.FrühstückNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.FrühstückNetto.Text = "FrühstückNetto"
        Me.FrühstückNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.FrühstückNetto.Weight = 0.21091445427728614
        '
        'XrTableCell85
        '
        Me.XrTableCell85.Name = "XrTableCell85"
        Me.XrTableCell85.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell85.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell85.Weight = 0.016224188790560472
        '
        'XrTableRow9
        '
        Me.XrTableRow9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow9.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell71, Me.XrTableCell33, Me.AbzügeBrutto, Me.AbzügeVorsteuer, Me.AbzügeNetto, Me.XrTableCell86})
        Me.XrTableRow9.Name = "XrTableRow9"
        Me.XrTableRow9.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow9.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow9.Weight = 0.06666666666666667
        '
        'XrTableCell71
        '
        Me.XrTableCell71.Name = "XrTableCell71"
        Me.XrTableCell71.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell71.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell71.Weight = 0.02654867256637168
        '
        'XrTableCell33
        '
        Me.XrTableCell33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell33.Name = "XrTableCell33"
        Me.XrTableCell33.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell33.Text = "./. Sonstige Abzüge"
        Me.XrTableCell33.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell33.Weight = 0.2920353982300885
        '
        'AbzügeBrutto
        '
        Me.AbzügeBrutto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbzügeBrutto.Name = "AbzügeBrutto"
        Me.AbzügeBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AbzügeBrutto.Text = "AbzügeBrutto"
        Me.AbzügeBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.AbzügeBrutto.Weight = 0.22271386430678466
        '
        'AbzügeVorsteuer
        '
        Me.AbzügeVorsteuer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbzügeVorsteuer.Name = "AbzügeVorsteuer"
        Me.AbzügeVorsteuer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AbzügeVorsteuer.Text = "AbzügeVorsteuer"
        Me.AbzügeVorsteuer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.AbzügeVorsteuer.Weight = 0.23156342182890854
        '
        'AbzügeNetto
        '
        Me.AbzügeNetto.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AbzügeNetto.Name = "AbzügeNetto"
        Me.AbzügeNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.AbzügeNetto.Text = "AbzügeNetto"
        Me.AbzügeNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.AbzügeNetto.Weight = 0.21091445427728614
        '
        'XrTableCell86
        '
        Me.XrTableCell86.Name = "XrTableCell86"
        Me.XrTableCell86.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell86.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell86.Weight = 0.016224188790560472
        '
        'XrTableRow10
        '
        Me.XrTableRow10.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell72, Me.XrTableCell37, Me.XrTableCell38, Me.XrTableCell39, Me.XrTableCell40, Me.XrTableCell87})
        Me.XrTableRow10.Name = "XrTableRow10"
        Me.XrTableRow10.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow10.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow10.Weight = 0.06666666666666667
        '
        'XrTableCell72
        '
        Me.XrTableCell72.Name = "XrTableCell72"
        Me.XrTableCell72.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell72.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell72.Weight = 0.02654867256637168
        '
        'XrTableCell37
        '
        Me.XrTableCell37.Name = "XrTableCell37"
        Me.XrTableCell37.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell37.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell37.Weight = 0.2920353982300885
        '
        'XrTableCell38
        '
        Me.XrTableCell38.Name = "XrTableCell38"
        Me.XrTableCell38.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell38.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell38.Weight = 0.22271386430678466
        '
        'XrTableCell39
        '
        Me.XrTableCell39.Name = "XrTableCell39"
        Me.XrTableCell39.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell39.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell39.Weight = 0.23156342182890854
        '
        'XrTableCell40
        '
        Me.XrTableCell40.Name = "XrTableCell40"
        Me.XrTableCell40.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell40.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell40.Weight = 0.21091445427728614
        '
        'XrTableCell87
        '
        Me.XrTableCell87.Name = "XrTableCell87"
        Me.XrTableCell87.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell87.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell87.Weight = 0.016224188790560472
        '
        'XrTableRow11
        '
        Me.XrTableRow11.BackColor = System.Drawing.Color.Yellow
        Me.XrTableRow11.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell73, Me.XrTableCell41, Me.ReisekostenBrutto, Me.ReisekostenVorsteuer, Me.ReisekostenNetto, Me.XrTableCell88})
        Me.XrTableRow11.Name = "XrTableRow11"
        Me.XrTableRow11.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow11.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow11.Weight = 0.06666666666666667
        '
        'XrTableCell73
        '
        Me.XrTableCell73.Name = "XrTableCell73"
        Me.XrTableCell73.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell73.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell73.Weight = 0.02654867256637168
        '
        'XrTableCell41
        '
        Me.XrTableCell41.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell41.Name = "XrTableCell41"
        Me.XrTableCell41.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell41.Text = "REISEKOSTEN GESAMT"
        Me.XrTableCell41.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell41.Weight = 0.2920353982300885
        '
        'ReisekostenBrutto
        '
        Me.ReisekostenBrutto.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReisekostenBrutto.Name = "ReisekostenBrutto"
        Me.ReisekostenBrutto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReisekostenBrutto.Text = "ReisekostenBrutto"
        Me.ReisekostenBrutto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ReisekostenBrutto.Weight = 0.22271386430678466
        '
        'ReisekostenVorsteuer
        '
        Me.ReisekostenVorsteuer.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReisekostenVorsteuer.Name = "ReisekostenVorsteuer"
        Me.ReisekostenVorsteuer.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReisekostenVorsteuer.Text = "ReisekostenVorsteuer"
        Me.ReisekostenVorsteuer.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ReisekostenVorsteuer.Weight = 0.23156342182890854
        '
        'ReisekostenNetto
        '
        Me.ReisekostenNetto.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReisekostenNetto.Name = "ReisekostenNetto"
        Me.ReisekostenNetto.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.ReisekostenNetto.Text = "ReisekostenNetto"
        Me.ReisekostenNetto.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.ReisekostenNetto.Weight = 0.21091445427728614
        '
        'XrTableCell88
        '
        Me.XrTableCell88.Name = "XrTableCell88"
        Me.XrTableCell88.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell88.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell88.Weight = 0.016224188790560472
        '
        'XrTableRow12
        '
        Me.XrTableRow12.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell74, Me.XrTableCell45, Me.XrTableCell46, Me.XrTableCell47, Me.XrTableCell48, Me.XrTableCell89})
        Me.XrTableRow12.Name = "XrTableRow12"
        Me.XrTableRow12.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow12.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow12.Weight = 0.06666666666666667
        '
        'XrTableCell74
        '
        Me.XrTableCell74.Name = "XrTableCell74"
        Me.XrTableCell74.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell74.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell74.Weight = 0.02654867256637168
        '
        'XrTableCell45
        '
        Me.XrTableCell45.Name = "XrTableCell45"
        Me.XrTableCell45.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell45.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell45.Weight = 0.2920353982300885
        '
        'XrTableCell46
        '
        Me.XrTableCell46.Name = "XrTableCell46"
        Me.XrTableCell46.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell46.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell46.Weight = 0.22271386430678466
        '
        'XrTableCell47
        '
        Me.XrTableCell47.Name = "XrTableCell47"
        Me.XrTableCell47.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell47.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell47.Weight = 0.23156342182890854
        '
        'XrTableCell48
        '
        Me.XrTableCell48.Name = "XrTableCell48"
        Me.XrTableCell48.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell48.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell48.Weight = 0.21091445427728614
        '
        'XrTableCell89
        '
        Me.XrTableCell89.Name = "XrTableCell89"
        Me.XrTableCell89.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell89.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell89.Weight = 0.016224188790560472
        '
        'XrTableRow13
        '
        Me.XrTableRow13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow13.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell75, Me.XrTableCell49, Me.Vorschüsse, Me.XrTableCell51, Me.XrTableCell52, Me.XrTableCell90})
        Me.XrTableRow13.Name = "XrTableRow13"
        Me.XrTableRow13.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow13.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow13.Weight = 0.06666666666666667
        '
        'XrTableCell75
        '
        Me.XrTableCell75.Name = "XrTableCell75"
        Me.XrTableCell75.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell75.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell75.Weight = 0.02654867256637168
        '
        'XrTableCell49
        '
        Me.XrTableCell49.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell49.Name = "XrTableCell49"
        Me.XrTableCell49.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell49.Text = "./. erhaltene Vorschüsse"
        Me.XrTableCell49.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell49.Weight = 0.2920353982300885
        '
        'Vorschüsse
        '
        Me.Vorschüsse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vorschüsse.Name = "Vorschüsse"
        Me.Vorschüsse.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Vorschüsse.Text = "Vorschüsse"
        Me.Vorschüsse.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.Vorschüsse.Weight = 0.22271386430678466
        '
        'XrTableCell51
        '
        Me.XrTableCell51.Name = "XrTableCell51"
        Me.XrTableCell51.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell51.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell51.Weight = 0.23156342182890854
        '
        'XrTableCell52
        '
        Me.XrTableCell52.Name = "XrTableCell52"
        Me.XrTableCell52.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell52.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell52.Weight = 0.21091445427728614
        '
        'XrTableCell90
        '
        Me.XrTableCell90.Name = "XrTableCell90"
        Me.XrTableCell90.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell90.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell90.Weight = 0.016224188790560472
        '
        'XrTableRow14
        '
        Me.XrTableRow14.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell76, Me.XrTableCell53, Me.Direktzahlungen, Me.XrTableCell55, Me.XrTableCell56, Me.XrTableCell91})
        Me.XrTableRow14.Name = "XrTableRow14"
        Me.XrTableRow14.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow14.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow14.Weight = 0.06666666666666667
        '
        'XrTableCell76
        '
        Me.XrTableCell76.Name = "XrTableCell76"
        Me.XrTableCell76.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell76.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell76.Weight = 0.02654867256637168
        '
        'XrTableCell53
        '
        Me.XrTableCell53.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell53.Name = "XrTableCell53"
        Me.XrTableCell53.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell53.Text = "./. Direktzahlungen durch die Firma"
        Me.XrTableCell53.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell53.Weight = 0.3185840707964602
        '
        'Direktzahlungen
        '
        Me.Direktzahlungen.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Direktzahlungen.Name = "Direktzahlungen"
        Me.Direktzahlungen.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Direktzahlungen.Text = "Direktzahlungen"
        Me.Direktzahlungen.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.Direktzahlungen.Weight = 0.19616519174041297
        '
        'XrTableCell55
        '
        Me.XrTableCell55.Name = "XrTableCell55"
        Me.XrTableCell55.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell55.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell55.Weight = 0.23156342182890854
        '
        'XrTableCell56
        '
        Me.XrTableCell56.Name = "XrTableCell56"
        Me.XrTableCell56.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell56.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell56.Weight = 0.21091445427728614
        '
        'XrTableCell91
        '
        Me.XrTableCell91.Name = "XrTableCell91"
        Me.XrTableCell91.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell91.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell91.Weight = 0.016224188790560472
        '
        'XrTableRow15
        '
        Me.XrTableRow15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XrTableRow15.Cells.AddRange(New DevExpress.XtraReports.UI.XRTableCell() {Me.XrTableCell77, Me.XrTableCell57, Me.Sachbezüge, Me.XrTableCell59, Me.XrTableCell60, Me.XrTableCell92})
        Me.XrTableRow15.Name = "XrTableRow15"
        Me.XrTableRow15.Padding = New DevExpress.XtraPrinting.PaddingInfo(0, 0, 0, 0, 100.0!)
        Me.XrTableRow15.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableRow15.Weight = 0.06666666666666667
        '
        'XrTableCell77
        '
        Me.XrTableCell77.Name = "XrTableCell77"
        Me.XrTableCell77.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell77.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell77.Weight = 0.02654867256637168
        '
        'XrTableCell57
        '
        Me.XrTableCell57.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XrTableCell57.Name = "XrTableCell57"
        Me.XrTableCell57.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell57.Text = "./. verrechnete Sachbezüge"
        Me.XrTableCell57.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleLeft
        Me.XrTableCell57.Weight = 0.2920353982300885
        '
        'Sachbezüge
        '
        Me.Sachbezüge.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sachbezüge.Name = "Sachbezüge"
        Me.Sachbezüge.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.Sachbezüge.Text = "Sachbezüge"
        Me.Sachbezüge.TextAlignment = DevExpress.XtraPrinting.TextAlignment.MiddleRight
        Me.Sachbezüge.Weight = 0.22271386430678466
        '
        'XrTableCell59
        '
        Me.XrTableCell59.Name = "XrTableCell59"
        Me.XrTableCell59.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell59.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell59.Weight = 0.23156342182890854
        '
        'XrTableCell60
        '
        Me.XrTableCell60.Name = "XrTableCell60"
        Me.XrTableCell60.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell60.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell60.Weight = 0.21091445427728614
        '
        'XrTableCell92
        '
        Me.XrTableCell92.Name = "XrTableCell92"
        Me.XrTableCell92.Padding = New DevExpress.XtraPrinting.PaddingInfo(2, 2, 0, 0, 100.0!)
        Me.XrTableCell92.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Me.XrTableCell92.Weight = 0.016224188790560472
        '
        'gh1
        '
        Me.gh1.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.XrPanel4})
        Me.gh1.Height = 20
        Me.gh1.Name = "gh1"
        '
        'XrPanel4
        '
        Me.XrPanel4.Borders = CType((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Right), DevExpress.XtraPrinting.BorderSide)
        Me.XrPanel4.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.lbMitfahrer, Me.MitfahrerTable})
        Me.XrPanel4.Location = New System.Drawing.Point(0, 0)
        Me.XrPanel4.Name = "XrPanel4"
        Me.XrPanel4.Size = New System.Drawing.Size(685, 20)
        Me.XrPanel4.StylePriority.UseBorders = False
        '
        'ReportAbrechnung
        '
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.Detail, Me.ReportHeader, Me.ReportFooter, Me.gh1})
        Me.BorderColor = System.Drawing.Color.Black
        Me.Borders = CType((((DevExpress.XtraPrinting.BorderSide.Left Or DevExpress.XtraPrinting.BorderSide.Top) _
                    Or DevExpress.XtraPrinting.BorderSide.Right) _
                    Or DevExpress.XtraPrinting.BorderSide.Bottom), DevExpress.XtraPrinting.BorderSide)
        Me.DataAdapter = Me.OleDbDataAdapter1
        Me.DataMember = "ReisenMitfahrer"
        Me.DataSource = Me.DataSetReisenMitfahrer1
        Me.Margins = New System.Drawing.Printing.Margins(80, 60, 42, 42)
        Me.PageHeight = 1169
        Me.PageWidth = 827
        Me.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.Version = "8.2"
        CType(Me.TabMitfData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSetReisenMitfahrer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MitfahrerTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XrTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
