Partial Class Reisen
    Inherits DevExpress.XtraEditors.XtraForm

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reisen))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem

        '
        'bbiAntrag
        '
        Me.bbiAntrag.Caption = "Antrag"
        Me.bbiAntrag.Glyph = My.Resources.Resources.Flag_Green
        Me.bbiAntrag.Id = 112
        Me.bbiAntrag.Name = "bbiAntrag"
        ToolTipTitleItem1.Text = "Antrag"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Reisekostenantrag zu dieser Reise anzeigen"
        ToolTipTitleItem2.Appearance.Image = My.Resources.Resources.Flag_Green
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = My.Resources.Resources.Flag_Green
        ToolTipTitleItem2.LeftIndent = 6
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        SuperToolTip1.Items.Add(ToolTipTitleItem2)
        Me.bbiAntrag.SuperTip = SuperToolTip1
        '
        'bbiStatus
        '
        Me.bbiStatus.ActAsDropDown = True
        Me.bbiStatus.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiStatus.Caption = "ENTWURF"
        Me.bbiStatus.DropDownControl = Me.PopupMenu1
        Me.bbiStatus.Glyph = My.Resources.Resources.CategoryRed16
        Me.bbiStatus.Id = 113
        Me.bbiStatus.LargeGlyph = My.Resources.Resources.CategoryRed32
        Me.bbiStatus.Name = "bbiStatus"
        ToolTipTitleItem3.Text = "Status der Reise"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "ENTWURF: Reise ist angelegt und noch zu bearbeiten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fertig: Reise ist abgeschlossen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        ToolTipTitleItem4.Appearance.Image = My.Resources.Resources.Versions16
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = My.Resources.Resources.Versions16
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "Status ändern"
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip2.Items.Add(ToolTipTitleItem4)
        Me.bbiStatus.SuperTip = SuperToolTip2
        '
        'PopupMenu1
        '
        Me.PopupMenu1.ItemLinks.Add(Me.bbiAbschließen)
        Me.PopupMenu1.Name = "PopupMenu1"
        Me.PopupMenu1.Ribbon = Me.RibbonControl1
        '
        'bbiStatusAbgeschl
        '
        Me.bbiStatusAbgeschl.ActAsDropDown = True
        Me.bbiStatusAbgeschl.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.DropDown
        Me.bbiStatusAbgeschl.Caption = "fertig"
        Me.bbiStatusAbgeschl.DropDownControl = Me.PopupMenu2
        Me.bbiStatusAbgeschl.Glyph = My.Resources.Resources.CategoryGreen16
        Me.bbiStatusAbgeschl.Id = 114
        Me.bbiStatusAbgeschl.LargeGlyph = My.Resources.Resources.CategoryGreen32
        Me.bbiStatusAbgeschl.Name = "bbiStatusAbgeschl"
        Me.bbiStatusAbgeschl.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        '
        'PopupMenu2
        '
        Me.PopupMenu2.ItemLinks.Add(Me.bbiZurück)
        Me.PopupMenu2.Name = "PopupMenu2"
        Me.PopupMenu2.Ribbon = Me.RibbonControl1
        '
        'bbiKontierung
        '
        Me.bbiKontierung.Caption = "Kontierung"
        Me.bbiKontierung.Glyph = My.Resources.Resources.dbTableWizard16
        Me.bbiKontierung.Id = 115
        Me.bbiKontierung.LargeGlyph = My.Resources.Resources.dbTableWizard32
        Me.bbiKontierung.Name = "bbiKontierung"
        '
        'RibbonPage1
        '
        Me.RibbonPage1.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.RibbonPageGroup_Reise, Me.RibbonPageGroup_Ausgabe, Me.RibbonPageGroup_Status, Me.RibbonPageGroup_Buchhaltung, Me.RibbonPageGroup_Hinweis})
        Me.RibbonPage1.Name = "RibbonPage1"
        Me.RibbonPage1.Text = "Reise"
        '
        'RibbonPageGroup_Reise
        '
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.BarLarge_save)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.bbiSave)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.bbiDelete)
        Me.RibbonPageGroup_Reise.ItemLinks.Add(Me.bbiAntrag)
        Me.RibbonPageGroup_Reise.Name = "RibbonPageGroup_Reise"
        Me.RibbonPageGroup_Reise.ShowCaptionButton = False
        Me.RibbonPageGroup_Reise.Text = "Reise"
        '
        'RibbonPageGroup_Ausgabe
        '
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.bbiDruck)
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.bbiVorschau)
        Me.RibbonPageGroup_Ausgabe.ItemLinks.Add(Me.bbiAbrechnung)
        Me.RibbonPageGroup_Ausgabe.Name = "RibbonPageGroup_Ausgabe"
        Me.RibbonPageGroup_Ausgabe.ShowCaptionButton = False
        ToolTipTitleItem5.Text = "Ausgabe"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Druckvorschau anzeigen."
        ToolTipTitleItem6.Appearance.Image = My.Resources.Resources.preview24
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = My.Resources.Resources.preview24
        ToolTipTitleItem6.LeftIndent = 6
        SuperToolTip3.Items.Add(ToolTipTitleItem5)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipTitleItem6)
        Me.RibbonPageGroup_Ausgabe.SuperTip = SuperToolTip3
        Me.RibbonPageGroup_Ausgabe.Text = "Drucken"
        '
        'RibbonPageGroup_Status
        '
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.bbiStatus)
        Me.RibbonPageGroup_Status.ItemLinks.Add(Me.bbiStatusAbgeschl)
        Me.RibbonPageGroup_Status.Name = "RibbonPageGroup_Status"
        Me.RibbonPageGroup_Status.ShowCaptionButton = False
        Me.RibbonPageGroup_Status.Text = "Status"
        '
        'RibbonPageGroup_Buchhaltung
        '
        Me.RibbonPageGroup_Buchhaltung.ItemLinks.Add(Me.bbiKontierung)
        Me.RibbonPageGroup_Buchhaltung.Name = "RibbonPageGroup_Buchhaltung"
        Me.RibbonPageGroup_Buchhaltung.ShowCaptionButton = False
        Me.RibbonPageGroup_Buchhaltung.Text = "Buchhaltung"
        '
        'RibbonPageGroup_Hinweis
        '
        Me.RibbonPageGroup_Hinweis.ItemLinks.Add(Me.beiHinweis2)
        Me.RibbonPageGroup_Hinweis.Name = "RibbonPageGroup_Hinweis"
        Me.RibbonPageGroup_Hinweis.ShowCaptionButton = False
        Me.RibbonPageGroup_Hinweis.Text = "Hinweis"
        '
        'RepositoryItemZoomTrackBar1
        '
        Me.RepositoryItemZoomTrackBar1.AllowFocused = False
        Me.RepositoryItemZoomTrackBar1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemZoomTrackBar1.Maximum = 180
        Me.RepositoryItemZoomTrackBar1.Name = "RepositoryItemZoomTrackBar1"
        Me.RepositoryItemZoomTrackBar1.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
        Me.RepositoryItemZoomTrackBar1.UseParentBackground = True
        '
        'RepositoryItemZoomTrackBar2
        '
        Me.RepositoryItemZoomTrackBar2.AllowFocused = False
        Me.RepositoryItemZoomTrackBar2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.RepositoryItemZoomTrackBar2.Maximum = 180
        Me.RepositoryItemZoomTrackBar2.Name = "RepositoryItemZoomTrackBar2"
        Me.RepositoryItemZoomTrackBar2.ScrollThumbStyle = DevExpress.XtraEditors.Repository.ScrollThumbStyle.ArrowDownRight
        Me.RepositoryItemZoomTrackBar2.UseParentBackground = True
        '
        'RepositoryItemRadioGroup1
        '
        Me.RepositoryItemRadioGroup1.Name = "RepositoryItemRadioGroup1"
        Me.RepositoryItemRadioGroup1.UseParentBackground = True
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        Me.RepositoryItemTextEdit2.UseParentBackground = True
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.ItemLinks.Add(Me.Status)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem1, True)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.BarStaticItem2, True)
        Me.RibbonStatusBar1.Location = New System.Drawing.Point(0, 635)
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.RibbonControl1
        Me.RibbonStatusBar1.Size = New System.Drawing.Size(944, 24)
        '
        'Reisen
        '
        Me.ClientSize = New System.Drawing.Size(944, 659)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.RibbonControl1)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Reisen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reisen anlegen und bearbeiten"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.Abrechnung, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Abrechnung.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WarnungPauschalen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WarnungPauschalen.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Tätigkeitsbericht.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.TaetBeginn.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TaetBeginn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZielortLookUp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._Zielort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Startort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zweck.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.Buchungsmonat.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Buchungsmonat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeUhrzeit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EndeDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnUhrzeit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeginnDatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.paKoSt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.paKoSt.ResumeLayout(False)
        CType(Me.LookUpKoSt2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpKoSt1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BelegnummerDATEV.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.rgStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reisender.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReiseArt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.TätigkeitsberichtGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TätigkeitsberichtGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TTB_DateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TTB_DateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TTB_VonTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TTB_BisTimeEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TätigkeitMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.GroupControl9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl9.ResumeLayout(False)
        CType(Me.PCRoute, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PCRoute.ResumeLayout(False)
        CType(Me.txt_route.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kmGesamt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tachoende.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tachoanfang.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kmPrivat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kmDienstlich.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MitfahrerGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MitfahrerGroup.ResumeLayout(False)
        CType(Me.MitfahrerGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MitfahrerGridview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl10.ResumeLayout(False)
        CType(Me.FahrtkostenFahrzeugGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FahrtkostenFahrzeugGroup.ResumeLayout(False)
        CType(Me.rgFahrzeug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Kennzeichen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fahrzeugart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PauschalenGroup.ResumeLayout(False)
        CType(Me.PauschalenGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenLandLookUp1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PauschalenCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl11.ResumeLayout(False)
        CType(Me.AuswahlLand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.GesamtZuVerrechnen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GesamtSachbezüge.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeAbendessen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeAbendessenSachbezug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeMittagessen.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeMittagessenSachbezug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeFrühstück.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SummeFrühstückSachbezug.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl13.ResumeLayout(False)
        CType(Me.BeköstigungGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstigungGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstFrühstückCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstMittagessenCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstAbendessenCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstVerrechnetCheck, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BeköstZuzahlung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl14.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        CType(Me.Belegfelder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Belegfelder.ResumeLayout(False)
        Me.Belegfelder.PerformLayout()
        CType(Me.Belegart.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ZwischensummeEUR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BruttoW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugSonstigesW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AbzugFrühstückW.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Waehrung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zahlung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Bemerkung.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Netto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorsteuerBetrag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorsteuerProzent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zwischensumme.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Brutto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Belegdatum.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Belegdatum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Belegnummer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBelegeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBelegeGrid.ResumeLayout(False)
        CType(Me.BelegeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BelegeGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BelegeDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BelegeDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MemoExBelegeBemerkung, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepBelegNr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcBelegeTB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcBelegeTB.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        CType(Me.GroupControl17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl17.ResumeLayout(False)
        CType(Me.VorschüsseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorschüsseGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorschussDateEdit.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorschussDateEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VorschussBemerkungMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl18.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        CType(Me.AuszahlungGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AuszahlungGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAuszDatum.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAuszDatum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAuszBemerkungMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl12.ResumeLayout(False)
        CType(Me.RibbonControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemMemoEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PopupMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemZoomTrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemZoomTrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemRadioGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
