Partial Class FRMTXICPG

    Public Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbElabora = New SytaVan.NTSBarButtonItem
        Me.tlbCancella = New SytaVan.NTSBarButtonItem
        Me.tlbContabAnalitica = New SytaVan.NTSBarButtonItem
        Me.tlbSelezNotula = New SytaVan.NTSBarButtonItem
        Me.tlbSelezFattIvaEsigDiff = New SytaVan.NTSBarButtonItem
        Me.tlbScaden = New SytaVan.NTSBarMenuItem
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.pnGrid = New SytaVan.NTSPanel
        Me.grPngr = New SytaVan.NTSGrid
        Me.grvPngr = New SytaVan.NTSGridView
        Me.pn_datreg = New SytaVan.NTSGridColumn
        Me.pn_numreg = New SytaVan.NTSGridColumn
        Me.pn_riga = New SytaVan.NTSGridColumn
        Me.pn_causale = New SytaVan.NTSGridColumn
        Me.pn_descauc = New SytaVan.NTSGridColumn
        Me.pn_conto = New SytaVan.NTSGridColumn
        Me.xx_conto = New SytaVan.NTSGridColumn
        Me.pn_dare = New SytaVan.NTSGridColumn
        Me.pn_avere = New SytaVan.NTSGridColumn
        Me.pn_controp = New SytaVan.NTSGridColumn
        Me.xx_controp = New SytaVan.NTSGridColumn
        Me.pn_descr = New SytaVan.NTSGridColumn
        Me.pn_datdoc = New SytaVan.NTSGridColumn
        Me.pn_numdoc = New SytaVan.NTSGridColumn
        Me.pn_alfdoc = New SytaVan.NTSGridColumn
        Me.pn_annpar = New SytaVan.NTSGridColumn
        Me.pn_alfpar = New SytaVan.NTSGridColumn
        Me.pn_numpar = New SytaVan.NTSGridColumn
        Me.pn_dtvaluta = New SytaVan.NTSGridColumn
        Me.xx_accperi = New SytaVan.NTSGridColumn
        Me.pn_datini = New SytaVan.NTSGridColumn
        Me.pn_datfin = New SytaVan.NTSGridColumn
        Me.pn_dtcomiva = New SytaVan.NTSGridColumn
        Me.pn_escomp = New SytaVan.NTSGridColumn
        Me.pn_numpro = New SytaVan.NTSGridColumn
        Me.pn_dareval = New SytaVan.NTSGridColumn
        Me.pn_avereval = New SytaVan.NTSGridColumn
        Me.xx_errore = New SytaVan.NTSGridColumn
        Me.xx_flci = New SytaVan.NTSGridColumn
        Me.xx_flagritenuta = New SytaVan.NTSGridColumn
        Me.xx_flagnotula = New SytaVan.NTSGridColumn
        Me.xx_spezzascad = New SytaVan.NTSGridColumn
        Me.xx_creascadenza = New SytaVan.NTSGridColumn
        Me.xx_ivadifferita = New SytaVan.NTSGridColumn
        Me.pn_ieddatregr = New SytaVan.NTSGridColumn
        Me.pn_iednumregr = New SytaVan.NTSGridColumn
        Me.pn_iedrigaregr = New SytaVan.NTSGridColumn
        Me.pn_opnome = New SytaVan.NTSGridColumn
        Me.pn_ultagg = New SytaVan.NTSGridColumn
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grPngr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbElabora, Me.tlbCancella, Me.tlbContabAnalitica, Me.tlbSelezNotula, Me.tlbSelezFattIvaEsigDiff, Me.tlbScaden, Me.tlbStrumenti, Me.tlbGuida, Me.tlbEsci})
        Me.NtsBarManager1.MaxItemId = 9
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbElabora), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbContabAnalitica, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelezNotula, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelezFattIvaEsigDiff, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbScaden, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbElabora
        '
        Me.tlbElabora.Caption = "Elabora"
        Me.tlbElabora.GlyphPath = ""
        Me.tlbElabora.Id = 0
        Me.tlbElabora.Name = "tlbElabora"
        Me.tlbElabora.Visible = True
        '
        'tlbCancella
        '
        Me.tlbCancella.Caption = "Cancella"
        Me.tlbCancella.GlyphPath = ""
        Me.tlbCancella.Id = 1
        Me.tlbCancella.Name = "tlbCancella"
        Me.tlbCancella.Visible = True
        '
        'tlbContabAnalitica
        '
        Me.tlbContabAnalitica.Caption = "Contabilità analitica"
        Me.tlbContabAnalitica.GlyphPath = ""
        Me.tlbContabAnalitica.Id = 2
        Me.tlbContabAnalitica.Name = "tlbContabAnalitica"
        Me.tlbContabAnalitica.Visible = True
        '
        'tlbSelezNotula
        '
        Me.tlbSelezNotula.Caption = "Selezione notula"
        Me.tlbSelezNotula.GlyphPath = ""
        Me.tlbSelezNotula.Id = 3
        Me.tlbSelezNotula.Name = "tlbSelezNotula"
        Me.tlbSelezNotula.Visible = True
        '
        'tlbSelezFattIvaEsigDiff
        '
        Me.tlbSelezFattIvaEsigDiff.Caption = "Selezione fattura IVA esig. diff."
        Me.tlbSelezFattIvaEsigDiff.GlyphPath = ""
        Me.tlbSelezFattIvaEsigDiff.Id = 4
        Me.tlbSelezFattIvaEsigDiff.Name = "tlbSelezFattIvaEsigDiff"
        Me.tlbSelezFattIvaEsigDiff.Visible = True
        '
        'tlbScaden
        '
        Me.tlbScaden.Caption = "Scadenza"
        Me.tlbScaden.GlyphPath = ""
        Me.tlbScaden.Id = 5
        Me.tlbScaden.Name = "tlbScaden"
        Me.tlbScaden.NTSIsCheckBox = True
        Me.tlbScaden.Visible = True
        '
        'tlbStrumenti
        '
        Me.tlbStrumenti.Caption = "Strumenti"
        Me.tlbStrumenti.GlyphPath = ""
        Me.tlbStrumenti.Id = 6
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.GlyphPath = ""
        Me.tlbGuida.Id = 7
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.GlyphPath = ""
        Me.tlbEsci.Id = 8
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grPngr)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(984, 536)
        Me.pnGrid.TabIndex = 0
        '
        'grPngr
        '
        Me.grPngr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grPngr.MainView = Me.grvPngr
        Me.grPngr.Name = "grPngr"
        Me.grPngr.TabIndex = 0
        '
        'grvPngr
        '
        Me.grvPngr.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.pn_datreg, Me.pn_numreg, Me.pn_riga, Me.pn_causale, Me.pn_descauc, Me.pn_conto, Me.xx_conto, Me.pn_dare, Me.pn_avere, Me.pn_controp, Me.xx_controp, Me.pn_descr, Me.pn_datdoc, Me.pn_numdoc, Me.pn_alfdoc, Me.pn_annpar, Me.pn_alfpar, Me.pn_numpar, Me.pn_dtvaluta, Me.xx_accperi, Me.pn_datini, Me.pn_datfin, Me.pn_dtcomiva, Me.pn_escomp, Me.pn_numpro, Me.pn_dareval, Me.pn_avereval, Me.xx_errore, Me.xx_flci, Me.xx_flagritenuta, Me.xx_flagnotula, Me.xx_spezzascad, Me.xx_creascadenza, Me.xx_ivadifferita, Me.pn_ieddatregr, Me.pn_iednumregr, Me.pn_iedrigaregr, Me.pn_opnome, Me.pn_ultagg})
        Me.grvPngr.Enabled = True
        Me.grvPngr.Name = "grvPngr"
        '
        'pn_datreg
        '
        Me.pn_datreg.Caption = "Data registrazione"
        Me.pn_datreg.Enabled = False
        Me.pn_datreg.FieldName = "pn_datreg"
        Me.pn_datreg.Name = "pn_datreg"
        Me.pn_datreg.Visible = True
        '
        'pn_numreg
        '
        Me.pn_numreg.Caption = "Num. registraz."
        Me.pn_numreg.Enabled = False
        Me.pn_numreg.FieldName = "pn_numreg"
        Me.pn_numreg.Name = "pn_numreg"
        Me.pn_numreg.Visible = True
        '
        'pn_riga
        '
        Me.pn_riga.Caption = "Riga"
        Me.pn_riga.Enabled = False
        Me.pn_riga.FieldName = "pn_riga"
        Me.pn_riga.Name = "pn_riga"
        Me.pn_riga.Visible = True
        '
        'pn_causale
        '
        Me.pn_causale.Caption = "Caus."
        Me.pn_causale.Enabled = False
        Me.pn_causale.FieldName = "pn_causale"
        Me.pn_causale.Name = "pn_causale"
        Me.pn_causale.Visible = True
        '
        'pn_descauc
        '
        Me.pn_descauc.Caption = "Des. Causale"
        Me.pn_descauc.Enabled = False
        Me.pn_descauc.FieldName = "pn_descauc"
        Me.pn_descauc.Name = "pn_descauc"
        Me.pn_descauc.Visible = True
        '
        'pn_conto
        '
        Me.pn_conto.Caption = "Conto"
        Me.pn_conto.Enabled = False
        Me.pn_conto.FieldName = "pn_conto"
        Me.pn_conto.Name = "pn_conto"
        Me.pn_conto.Visible = True
        '
        'xx_conto
        '
        Me.xx_conto.Caption = "Descrizione conto"
        Me.xx_conto.Enabled = False
        Me.xx_conto.FieldName = "xx_conto"
        Me.xx_conto.Name = "xx_conto"
        Me.xx_conto.Visible = True
        '
        'pn_dare
        '
        Me.pn_dare.Caption = "Dare"
        Me.pn_dare.Enabled = False
        Me.pn_dare.FieldName = "pn_dare"
        Me.pn_dare.Name = "pn_dare"
        Me.pn_dare.Visible = True
        '
        'pn_avere
        '
        Me.pn_avere.Caption = "Avere"
        Me.pn_avere.Enabled = False
        Me.pn_avere.FieldName = "pn_avere"
        Me.pn_avere.Name = "pn_avere"
        Me.pn_avere.Visible = True
        '
        'pn_controp
        '
        Me.pn_controp.Caption = "Contropartita"
        Me.pn_controp.Enabled = False
        Me.pn_controp.FieldName = "pn_controp"
        Me.pn_controp.Name = "pn_controp"
        Me.pn_controp.Visible = True
        '
        'xx_controp
        '
        Me.xx_controp.Caption = "Descrizione contropartita"
        Me.xx_controp.Enabled = False
        Me.xx_controp.FieldName = "xx_controp"
        Me.xx_controp.Name = "xx_controp"
        Me.xx_controp.Visible = True
        '
        'pn_descr
        '
        Me.pn_descr.Caption = "Descrizione"
        Me.pn_descr.Enabled = False
        Me.pn_descr.FieldName = "pn_descr"
        Me.pn_descr.Name = "pn_descr"
        Me.pn_descr.Visible = True
        '
        'pn_datdoc
        '
        Me.pn_datdoc.Caption = "Doc. data"
        Me.pn_datdoc.Enabled = False
        Me.pn_datdoc.FieldName = "pn_datdoc"
        Me.pn_datdoc.Name = "pn_datdoc"
        Me.pn_datdoc.Visible = True
        '
        'pn_numdoc
        '
        Me.pn_numdoc.Caption = "Doc. num."
        Me.pn_numdoc.Enabled = False
        Me.pn_numdoc.FieldName = "pn_numdoc"
        Me.pn_numdoc.Name = "pn_numdoc"
        Me.pn_numdoc.Visible = True
        '
        'pn_alfdoc
        '
        Me.pn_alfdoc.Caption = "Doc. serie"
        Me.pn_alfdoc.Enabled = False
        Me.pn_alfdoc.FieldName = "pn_alfdoc"
        Me.pn_alfdoc.Name = "pn_alfdoc"
        Me.pn_alfdoc.Visible = True
        '
        'pn_annpar
        '
        Me.pn_annpar.Caption = "Part. anno"
        Me.pn_annpar.Enabled = False
        Me.pn_annpar.FieldName = "pn_annpar"
        Me.pn_annpar.Name = "pn_annpar"
        Me.pn_annpar.Visible = True
        '
        'pn_alfpar
        '
        Me.pn_alfpar.Caption = "Part. serie"
        Me.pn_alfpar.Enabled = False
        Me.pn_alfpar.FieldName = "pn_alfpar"
        Me.pn_alfpar.Name = "pn_alfpar"
        Me.pn_alfpar.Visible = True
        '
        'pn_numpar
        '
        Me.pn_numpar.Caption = "Part. num."
        Me.pn_numpar.Enabled = False
        Me.pn_numpar.FieldName = "pn_numpar"
        Me.pn_numpar.Name = "pn_numpar"
        Me.pn_numpar.Visible = True
        '
        'pn_dtvaluta
        '
        Me.pn_dtvaluta.Caption = "DT. valuta"
        Me.pn_dtvaluta.Enabled = False
        Me.pn_dtvaluta.FieldName = "pn_dtvaluta"
        Me.pn_dtvaluta.Name = "pn_dtvaluta"
        Me.pn_dtvaluta.Visible = True
        '
        'xx_accperi
        '
        Me.xx_accperi.Caption = "Richiedi date"
        Me.xx_accperi.Enabled = False
        Me.xx_accperi.FieldName = "xx_accperi"
        Me.xx_accperi.Name = "xx_accperi"
        Me.xx_accperi.Visible = True
        '
        'pn_datini
        '
        Me.pn_datini.Caption = "Dt. in. c.e."
        Me.pn_datini.Enabled = False
        Me.pn_datini.FieldName = "pn_datini"
        Me.pn_datini.Name = "pn_datini"
        Me.pn_datini.Visible = True
        '
        'pn_datfin
        '
        Me.pn_datfin.Caption = "Dt. fin c.e."
        Me.pn_datfin.Enabled = False
        Me.pn_datfin.FieldName = "pn_datfin"
        Me.pn_datfin.Name = "pn_datfin"
        Me.pn_datfin.Visible = True
        '
        'pn_dtcomiva
        '
        Me.pn_dtcomiva.Caption = "Dt. comp IVA"
        Me.pn_dtcomiva.Enabled = False
        Me.pn_dtcomiva.FieldName = "pn_dtcomiva"
        Me.pn_dtcomiva.Name = "pn_dtcomiva"
        Me.pn_dtcomiva.Visible = True
        '
        'pn_escomp
        '
        Me.pn_escomp.Caption = "Es. comp."
        Me.pn_escomp.Enabled = False
        Me.pn_escomp.FieldName = "pn_escomp"
        Me.pn_escomp.Name = "pn_escomp"
        Me.pn_escomp.Visible = True
        '
        'pn_numpro
        '
        Me.pn_numpro.Caption = "Prot."
        Me.pn_numpro.Enabled = False
        Me.pn_numpro.FieldName = "pn_numpro"
        Me.pn_numpro.Name = "pn_numpro"
        Me.pn_numpro.Visible = True
        '
        'pn_dareval
        '
        Me.pn_dareval.Caption = "Dare val."
        Me.pn_dareval.Enabled = False
        Me.pn_dareval.FieldName = "pn_dareval"
        Me.pn_dareval.Name = "pn_dareval"
        Me.pn_dareval.Visible = True
        '
        'pn_avereval
        '
        Me.pn_avereval.Caption = "Avere val."
        Me.pn_avereval.Enabled = False
        Me.pn_avereval.FieldName = "pn_avereval"
        Me.pn_avereval.Name = "pn_avereval"
        Me.pn_avereval.Visible = True
        '
        'xx_errore
        '
        Me.xx_errore.Caption = "Errore"
        Me.xx_errore.Enabled = False
        Me.xx_errore.FieldName = "xx_errore"
        Me.xx_errore.Name = "xx_errore"
        Me.xx_errore.Visible = True
        '
        'xx_flci
        '
        Me.xx_flci.Caption = "Flag CA"
        Me.xx_flci.Enabled = False
        Me.xx_flci.FieldName = "xx_flci"
        Me.xx_flci.Name = "xx_flci"
        Me.xx_flci.Visible = True
        '
        'xx_flagritenuta
        '
        Me.xx_flagritenuta.Caption = "Flag ritenuta"
        Me.xx_flagritenuta.Enabled = False
        Me.xx_flagritenuta.FieldName = "xx_flagritenuta"
        Me.xx_flagritenuta.Name = "xx_flagritenuta"
        Me.xx_flagritenuta.Visible = True
        '
        'xx_flagnotula
        '
        Me.xx_flagnotula.Caption = "Flag notula"
        Me.xx_flagnotula.Enabled = False
        Me.xx_flagnotula.FieldName = "xx_flagnotula"
        Me.xx_flagnotula.Name = "xx_flagnotula"
        Me.xx_flagnotula.Visible = True
        '
        'xx_spezzascad
        '
        Me.xx_spezzascad.Caption = "Spezza scadenza"
        Me.xx_spezzascad.Enabled = False
        Me.xx_spezzascad.FieldName = "xx_spezzascad"
        Me.xx_spezzascad.Name = "xx_spezzascad"
        Me.xx_spezzascad.Visible = True
        '
        'xx_creascadenza
        '
        Me.xx_creascadenza.Caption = "Crea scadenza"
        Me.xx_creascadenza.Enabled = False
        Me.xx_creascadenza.FieldName = "xx_creascadenza"
        Me.xx_creascadenza.Name = "xx_creascadenza"
        Me.xx_creascadenza.Visible = True
        '
        'xx_ivadifferita
        '
        Me.xx_ivadifferita.Caption = "IVA Esig. Diff."
        Me.xx_ivadifferita.Enabled = False
        Me.xx_ivadifferita.FieldName = "xx_ivadifferita"
        Me.xx_ivadifferita.Name = "xx_ivadifferita"
        Me.xx_ivadifferita.Visible = True
        '
        'pn_ieddatregr
        '
        Me.pn_ieddatregr.Caption = "Data reg. fattura IVA diff."
        Me.pn_ieddatregr.Enabled = False
        Me.pn_ieddatregr.FieldName = "pn_ieddatregr"
        Me.pn_ieddatregr.Name = "pn_ieddatregr"
        Me.pn_ieddatregr.Visible = False
        '
        'pn_iednumregr
        '
        Me.pn_iednumregr.Caption = "Num. reg. fattura IVA diff."
        Me.pn_iednumregr.Enabled = False
        Me.pn_iednumregr.FieldName = "pn_iednumregr"
        Me.pn_iednumregr.Name = "pn_iednumregr"
        Me.pn_iednumregr.Visible = False
        '
        'pn_iedrigaregr
        '
        Me.pn_iedrigaregr.Caption = "Riga reg. fattura IVA diff."
        Me.pn_iedrigaregr.Enabled = False
        Me.pn_iedrigaregr.FieldName = "pn_iedrigaregr"
        Me.pn_iedrigaregr.Name = "pn_iedrigaregr"
        Me.pn_iedrigaregr.Visible = False
        '
        'pn_opnome
        '
        Me.pn_opnome.Caption = "Operatore"
        Me.pn_opnome.Enabled = False
        Me.pn_opnome.FieldName = "pn_opnome"
        Me.pn_opnome.Name = "pn_opnome"
        Me.pn_opnome.Visible = True
        '
        'pn_ultagg
        '
        Me.pn_ultagg.Caption = "Dt. ins./modif."
        Me.pn_ultagg.Enabled = False
        Me.pn_ultagg.FieldName = "pn_ultagg"
        Me.pn_ultagg.Name = "pn_ultagg"
        Me.pn_ultagg.Visible = True
        '
        'FRMTXICPG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1100, 561)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Name = "FRMTXICPG"
        Me.Text = "VISUALIZZAZIONE REGISTRAZIONI IMPORTATE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grPngr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
