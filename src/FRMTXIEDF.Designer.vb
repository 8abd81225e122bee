Partial Class FRMTXIEDF

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents tlbStrumenti As NTSBarSubItem
    Public WithEvents tlbOpzioni As NTSBarButtonItem
    Public WithEvents tlbCambioDitta As NTSBarMenuItem
    Public WithEvents ckStpnInso As NTSCheckBox
    Public WithEvents lbOpzInso As NTSLabel
    Public WithEvents tlbGeneraBUB As NTSBarButtonItem
    Public WithEvents edDataInso As NTSTextBoxData
    Public WithEvents lbDataInso As NTSLabel
    Public WithEvents lbEscomplabel As NTSLabel
    Public WithEvents cbEscomp As NTSComboBox
    'NOTA: la procedura che segue è richiesta da Progettazione WindowsForm
    'può essere modificata in Progettazione WindowsForm.  
    'Non modificarla nell'editor del codice.
    Public WithEvents NtsBarManager1 As NTSBarManager
    Public WithEvents tlbMain As NTSBar
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Public WithEvents tlbGuida As NTSBarButtonItem
    Public WithEvents tlbEsci As NTSBarButtonItem
    Public WithEvents cmdFileInso As NTSButton
    Public WithEvents cmdFileIncPag As NTSButton
    Public WithEvents cmdExpScad As NTSButton
    Public WithEvents cmdExpPDC As NTSButton
    Public WithEvents fmImportazione As NTSGroupBox
    Public WithEvents pnIedf As NTSPanel
    Public WithEvents fmEsportazione As NTSGroupBox
    Public WithEvents lbFileIncPag As NTSLabel
    Public WithEvents edFileIncPag As NTSTextBoxStr
    Public WithEvents lbFileInso As NTSLabel
    Public WithEvents edFileInso As NTSTextBoxStr
    Public WithEvents lbOpzPDC As NTSLabel
    Public WithEvents lbSelPDC As NTSLabel
    Public WithEvents ckNonAggDataPDC As NTSCheckBox
    Public WithEvents optNewModPDC As NTSRadioButton
    Public WithEvents optAllPDC As NTSRadioButton
    Public WithEvents edDataPDC As NTSTextBoxData
    Public WithEvents ckBO As NTSCheckBox
    Public WithEvents ckOR As NTSCheckBox
    Public WithEvents lbOpzSca As NTSLabel
    Public WithEvents lbExpPDC As NTSLabel
    Public WithEvents lbExpSca As NTSLabel
    Public WithEvents ckStpn As NTSCheckBox
    Public WithEvents lbExpScadFile As NTSLabel
    Public WithEvents lbExpPDCFile As NTSLabel
    Public WithEvents edExpScadFile As NTSTextBoxStr
    Public WithEvents edExpPDCFile As NTSTextBoxStr
    Public WithEvents lbImpIncPag As NTSLabel
    Public WithEvents lbImpInso As NTSLabel
    Public WithEvents lbOpzIncPag As NTSLabel
    Public WithEvents pbProgProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents lbElabora As NTSLabel
    Public Overridable Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMTXIEDF))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem
        Me.tlbCambioDitta = New SytaVan.NTSBarMenuItem
        Me.tlbGeneraBUB = New SytaVan.NTSBarButtonItem
        Me.tlbOpzioni = New SytaVan.NTSBarButtonItem
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.cmdExpPDC = New SytaVan.NTSButton
        Me.cmdExpScad = New SytaVan.NTSButton
        Me.cmdFileIncPag = New SytaVan.NTSButton
        Me.cmdFileInso = New SytaVan.NTSButton
        Me.fmImportazione = New SytaVan.NTSGroupBox
        Me.lbImpIncPag = New SytaVan.NTSLabel
        Me.lbImpInso = New SytaVan.NTSLabel
        Me.lbFileInso = New SytaVan.NTSLabel
        Me.lbFileIncPag = New SytaVan.NTSLabel
        Me.edFileInso = New SytaVan.NTSTextBoxStr
        Me.edFileIncPag = New SytaVan.NTSTextBoxStr
        Me.ckStpnInso = New SytaVan.NTSCheckBox
        Me.lbOpzInso = New SytaVan.NTSLabel
        Me.ckStpn = New SytaVan.NTSCheckBox
        Me.lbOpzIncPag = New SytaVan.NTSLabel
        Me.pnIedf = New SytaVan.NTSPanel
        Me.pbProgProgressBar = New System.Windows.Forms.ProgressBar
        Me.fmEsportazione = New SytaVan.NTSGroupBox
        Me.lbExpPDC = New SytaVan.NTSLabel
        Me.lbExpScadFile = New SytaVan.NTSLabel
        Me.lbExpPDCFile = New SytaVan.NTSLabel
        Me.lbExpSca = New SytaVan.NTSLabel
        Me.edDataPDC = New SytaVan.NTSTextBoxData
        Me.edExpScadFile = New SytaVan.NTSTextBoxStr
        Me.edExpPDCFile = New SytaVan.NTSTextBoxStr
        Me.ckBO = New SytaVan.NTSCheckBox
        Me.ckNonAggDataPDC = New SytaVan.NTSCheckBox
        Me.ckOR = New SytaVan.NTSCheckBox
        Me.optNewModPDC = New SytaVan.NTSRadioButton
        Me.lbOpzSca = New SytaVan.NTSLabel
        Me.optAllPDC = New SytaVan.NTSRadioButton
        Me.lbSelPDC = New SytaVan.NTSLabel
        Me.lbOpzPDC = New SytaVan.NTSLabel
        Me.lbElabora = New SytaVan.NTSLabel
        Me.edDataInso = New SytaVan.NTSTextBoxData
        Me.lbDataInso = New SytaVan.NTSLabel
        Me.lbEscomplabel = New SytaVan.NTSLabel
        Me.cbEscomp = New SytaVan.NTSComboBox
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmImportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmImportazione.SuspendLayout()
        CType(Me.edFileInso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edFileIncPag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStpnInso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckStpn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnIedf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnIedf.SuspendLayout()
        CType(Me.fmEsportazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmEsportazione.SuspendLayout()
        CType(Me.edDataPDC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edExpScadFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edExpPDCFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckBO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckNonAggDataPDC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckOR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNewModPDC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optAllPDC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDataInso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbEscomp.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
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
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbGuida, Me.tlbEsci, Me.tlbStrumenti, Me.tlbOpzioni, Me.tlbCambioDitta, Me.tlbGeneraBUB})
        Me.NtsBarManager1.MaxItemId = 21
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbStrumenti
        '
        Me.tlbStrumenti.Caption = "Strumenti"
        Me.tlbStrumenti.Glyph = CType(resources.GetObject("tlbStrumenti.Glyph"), System.Drawing.Image)
        Me.tlbStrumenti.GlyphPath = ""
        Me.tlbStrumenti.Id = 17
        Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCambioDitta), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGeneraBUB), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbOpzioni, True)})
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.tlbStrumenti.Visible = True
        '
        'tlbCambioDitta
        '
        Me.tlbCambioDitta.Caption = "Cambia ditta"
        Me.tlbCambioDitta.GlyphPath = ""
        Me.tlbCambioDitta.Id = 19
        Me.tlbCambioDitta.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.tlbCambioDitta.Name = "tlbCambioDitta"
        Me.tlbCambioDitta.NTSIsCheckBox = False
        Me.tlbCambioDitta.Visible = True
        '
        'tlbGeneraBUB
        '
        Me.tlbGeneraBUB.Caption = "Genera file BUB per schedulazione"
        Me.tlbGeneraBUB.GlyphPath = ""
        Me.tlbGeneraBUB.Id = 20
        Me.tlbGeneraBUB.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
                    Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys))
        Me.tlbGeneraBUB.Name = "tlbGeneraBUB"
        Me.tlbGeneraBUB.Visible = True
        '
        'tlbOpzioni
        '
        Me.tlbOpzioni.Caption = "Opzioni"
        Me.tlbOpzioni.GlyphPath = ""
        Me.tlbOpzioni.Id = 18
        Me.tlbOpzioni.Name = "tlbOpzioni"
        Me.tlbOpzioni.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.GlyphPath = ""
        Me.tlbGuida.Id = 11
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.GlyphPath = ""
        Me.tlbEsci.Id = 12
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'cmdExpPDC
        '
        Me.cmdExpPDC.ImagePath = ""
        Me.cmdExpPDC.ImageText = ""
        Me.cmdExpPDC.Location = New System.Drawing.Point(9, 192)
        Me.cmdExpPDC.Name = "cmdExpPDC"
        Me.cmdExpPDC.NTSContextMenu = Nothing
        Me.cmdExpPDC.Size = New System.Drawing.Size(205, 23)
        Me.cmdExpPDC.TabIndex = 4
        Me.cmdExpPDC.Text = "Esporta piano dei conti"
        '
        'cmdExpScad
        '
        Me.cmdExpScad.ImagePath = ""
        Me.cmdExpScad.ImageText = ""
        Me.cmdExpScad.Location = New System.Drawing.Point(9, 353)
        Me.cmdExpScad.Name = "cmdExpScad"
        Me.cmdExpScad.NTSContextMenu = Nothing
        Me.cmdExpScad.Size = New System.Drawing.Size(205, 23)
        Me.cmdExpScad.TabIndex = 5
        Me.cmdExpScad.Text = "Esporta scadenze"
        '
        'cmdFileIncPag
        '
        Me.cmdFileIncPag.ImagePath = ""
        Me.cmdFileIncPag.ImageText = ""
        Me.cmdFileIncPag.Location = New System.Drawing.Point(13, 134)
        Me.cmdFileIncPag.Name = "cmdFileIncPag"
        Me.cmdFileIncPag.NTSContextMenu = Nothing
        Me.cmdFileIncPag.Size = New System.Drawing.Size(205, 23)
        Me.cmdFileIncPag.TabIndex = 6
        Me.cmdFileIncPag.Text = "Importa incassi e pagamenti"
        '
        'cmdFileInso
        '
        Me.cmdFileInso.ImagePath = ""
        Me.cmdFileInso.ImageText = ""
        Me.cmdFileInso.Location = New System.Drawing.Point(13, 318)
        Me.cmdFileInso.Name = "cmdFileInso"
        Me.cmdFileInso.NTSContextMenu = Nothing
        Me.cmdFileInso.Size = New System.Drawing.Size(205, 23)
        Me.cmdFileInso.TabIndex = 7
        Me.cmdFileInso.Text = "Importa insoluti"
        '
        'fmImportazione
        '
        Me.fmImportazione.AllowDrop = True
        Me.fmImportazione.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmImportazione.Appearance.Options.UseBackColor = True
        Me.fmImportazione.Controls.Add(Me.lbEscomplabel)
        Me.fmImportazione.Controls.Add(Me.cbEscomp)
        Me.fmImportazione.Controls.Add(Me.lbImpIncPag)
        Me.fmImportazione.Controls.Add(Me.lbImpInso)
        Me.fmImportazione.Controls.Add(Me.lbFileInso)
        Me.fmImportazione.Controls.Add(Me.lbFileIncPag)
        Me.fmImportazione.Controls.Add(Me.edDataInso)
        Me.fmImportazione.Controls.Add(Me.cmdFileInso)
        Me.fmImportazione.Controls.Add(Me.edFileInso)
        Me.fmImportazione.Controls.Add(Me.cmdFileIncPag)
        Me.fmImportazione.Controls.Add(Me.edFileIncPag)
        Me.fmImportazione.Controls.Add(Me.ckStpnInso)
        Me.fmImportazione.Controls.Add(Me.lbDataInso)
        Me.fmImportazione.Controls.Add(Me.lbOpzInso)
        Me.fmImportazione.Controls.Add(Me.ckStpn)
        Me.fmImportazione.Controls.Add(Me.lbOpzIncPag)
        Me.fmImportazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmImportazione.Location = New System.Drawing.Point(383, 7)
        Me.fmImportazione.Name = "fmImportazione"
        Me.fmImportazione.Size = New System.Drawing.Size(380, 386)
        Me.fmImportazione.TabIndex = 86
        Me.fmImportazione.Text = "Importazione"
        '
        'lbImpIncPag
        '
        Me.lbImpIncPag.AutoSize = True
        Me.lbImpIncPag.BackColor = System.Drawing.Color.Transparent
        Me.lbImpIncPag.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbImpIncPag.Location = New System.Drawing.Point(10, 26)
        Me.lbImpIncPag.Name = "lbImpIncPag"
        Me.lbImpIncPag.NTSDbField = ""
        Me.lbImpIncPag.Size = New System.Drawing.Size(169, 13)
        Me.lbImpIncPag.TabIndex = 133
        Me.lbImpIncPag.Text = "Importa incassi e pagamenti"
        Me.lbImpIncPag.Tooltip = ""
        Me.lbImpIncPag.UseMnemonic = False
        '
        'lbImpInso
        '
        Me.lbImpInso.AutoSize = True
        Me.lbImpInso.BackColor = System.Drawing.Color.Transparent
        Me.lbImpInso.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbImpInso.Location = New System.Drawing.Point(10, 184)
        Me.lbImpInso.Name = "lbImpInso"
        Me.lbImpInso.NTSDbField = ""
        Me.lbImpInso.Size = New System.Drawing.Size(95, 13)
        Me.lbImpInso.TabIndex = 133
        Me.lbImpInso.Text = "Importa insouti"
        Me.lbImpInso.Tooltip = ""
        Me.lbImpInso.UseMnemonic = False
        '
        'lbFileInso
        '
        Me.lbFileInso.AutoSize = True
        Me.lbFileInso.BackColor = System.Drawing.Color.Transparent
        Me.lbFileInso.Location = New System.Drawing.Point(10, 249)
        Me.lbFileInso.Name = "lbFileInso"
        Me.lbFileInso.NTSDbField = ""
        Me.lbFileInso.Size = New System.Drawing.Size(91, 13)
        Me.lbFileInso.TabIndex = 133
        Me.lbFileInso.Text = "File da importare:"
        Me.lbFileInso.Tooltip = ""
        Me.lbFileInso.UseMnemonic = False
        '
        'lbFileIncPag
        '
        Me.lbFileIncPag.AutoSize = True
        Me.lbFileIncPag.BackColor = System.Drawing.Color.Transparent
        Me.lbFileIncPag.Location = New System.Drawing.Point(10, 92)
        Me.lbFileIncPag.Name = "lbFileIncPag"
        Me.lbFileIncPag.NTSDbField = ""
        Me.lbFileIncPag.Size = New System.Drawing.Size(91, 13)
        Me.lbFileIncPag.TabIndex = 133
        Me.lbFileIncPag.Text = "File da importare:"
        Me.lbFileIncPag.Tooltip = ""
        Me.lbFileIncPag.UseMnemonic = False
        '
        'edFileInso
        '
        Me.edFileInso.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFileInso.Location = New System.Drawing.Point(13, 265)
        Me.edFileInso.Name = "edFileInso"
        Me.edFileInso.NTSDbField = ""
        Me.edFileInso.NTSForzaVisZoom = False
        Me.edFileInso.NTSOldValue = ""
        Me.edFileInso.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFileInso.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFileInso.Properties.AutoHeight = False
        Me.edFileInso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edFileInso.Properties.MaxLength = 65536
        Me.edFileInso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFileInso.Size = New System.Drawing.Size(350, 20)
        Me.edFileInso.TabIndex = 132
        '
        'edFileIncPag
        '
        Me.edFileIncPag.Cursor = System.Windows.Forms.Cursors.Default
        Me.edFileIncPag.Location = New System.Drawing.Point(13, 108)
        Me.edFileIncPag.Name = "edFileIncPag"
        Me.edFileIncPag.NTSDbField = ""
        Me.edFileIncPag.NTSForzaVisZoom = False
        Me.edFileIncPag.NTSOldValue = ""
        Me.edFileIncPag.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edFileIncPag.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edFileIncPag.Properties.AutoHeight = False
        Me.edFileIncPag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edFileIncPag.Properties.MaxLength = 65536
        Me.edFileIncPag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edFileIncPag.Size = New System.Drawing.Size(350, 20)
        Me.edFileIncPag.TabIndex = 132
        '
        'ckStpnInso
        '
        Me.ckStpnInso.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStpnInso.Location = New System.Drawing.Point(13, 222)
        Me.ckStpnInso.Name = "ckStpnInso"
        Me.ckStpnInso.NTSCheckValue = "S"
        Me.ckStpnInso.NTSUnCheckValue = "N"
        Me.ckStpnInso.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStpnInso.Properties.Appearance.Options.UseBackColor = True
        Me.ckStpnInso.Properties.AutoHeight = False
        Me.ckStpnInso.Properties.Caption = "lancia la stampa prima nota al termine dell'elaborazione"
        Me.ckStpnInso.Size = New System.Drawing.Size(350, 19)
        Me.ckStpnInso.TabIndex = 135
        '
        'lbOpzInso
        '
        Me.lbOpzInso.AutoSize = True
        Me.lbOpzInso.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzInso.Location = New System.Drawing.Point(10, 206)
        Me.lbOpzInso.Name = "lbOpzInso"
        Me.lbOpzInso.NTSDbField = ""
        Me.lbOpzInso.Size = New System.Drawing.Size(46, 13)
        Me.lbOpzInso.TabIndex = 133
        Me.lbOpzInso.Text = "Opzioni:"
        Me.lbOpzInso.Tooltip = ""
        Me.lbOpzInso.UseMnemonic = False
        '
        'ckStpn
        '
        Me.ckStpn.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckStpn.Location = New System.Drawing.Point(13, 65)
        Me.ckStpn.Name = "ckStpn"
        Me.ckStpn.NTSCheckValue = "S"
        Me.ckStpn.NTSUnCheckValue = "N"
        Me.ckStpn.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckStpn.Properties.Appearance.Options.UseBackColor = True
        Me.ckStpn.Properties.AutoHeight = False
        Me.ckStpn.Properties.Caption = "lancia la stampa prima nota al termine dell'elaborazione"
        Me.ckStpn.Size = New System.Drawing.Size(350, 19)
        Me.ckStpn.TabIndex = 135
        '
        'lbOpzIncPag
        '
        Me.lbOpzIncPag.AutoSize = True
        Me.lbOpzIncPag.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzIncPag.Location = New System.Drawing.Point(10, 49)
        Me.lbOpzIncPag.Name = "lbOpzIncPag"
        Me.lbOpzIncPag.NTSDbField = ""
        Me.lbOpzIncPag.Size = New System.Drawing.Size(46, 13)
        Me.lbOpzIncPag.TabIndex = 133
        Me.lbOpzIncPag.Text = "Opzioni:"
        Me.lbOpzIncPag.Tooltip = ""
        Me.lbOpzIncPag.UseMnemonic = False
        '
        'pnIedf
        '
        Me.pnIedf.AllowDrop = True
        Me.pnIedf.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnIedf.Appearance.Options.UseBackColor = True
        Me.pnIedf.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnIedf.Controls.Add(Me.pbProgProgressBar)
        Me.pnIedf.Controls.Add(Me.fmEsportazione)
        Me.pnIedf.Controls.Add(Me.lbElabora)
        Me.pnIedf.Controls.Add(Me.fmImportazione)
        Me.pnIedf.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnIedf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnIedf.Location = New System.Drawing.Point(0, 30)
        Me.pnIedf.Name = "pnIedf"
        Me.pnIedf.NTSActiveTrasparency = True
        Me.pnIedf.Size = New System.Drawing.Size(766, 418)
        Me.pnIedf.TabIndex = 87
        Me.pnIedf.Text = "NtsPanel1"
        '
        'pbProgProgressBar
        '
        Me.pbProgProgressBar.Location = New System.Drawing.Point(174, 403)
        Me.pbProgProgressBar.Name = "pbProgProgressBar"
        Me.pbProgProgressBar.Size = New System.Drawing.Size(580, 10)
        Me.pbProgProgressBar.TabIndex = 522
        '
        'fmEsportazione
        '
        Me.fmEsportazione.AllowDrop = True
        Me.fmEsportazione.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmEsportazione.Appearance.Options.UseBackColor = True
        Me.fmEsportazione.Controls.Add(Me.lbExpPDC)
        Me.fmEsportazione.Controls.Add(Me.lbExpScadFile)
        Me.fmEsportazione.Controls.Add(Me.lbExpPDCFile)
        Me.fmEsportazione.Controls.Add(Me.lbExpSca)
        Me.fmEsportazione.Controls.Add(Me.edDataPDC)
        Me.fmEsportazione.Controls.Add(Me.edExpScadFile)
        Me.fmEsportazione.Controls.Add(Me.cmdExpScad)
        Me.fmEsportazione.Controls.Add(Me.edExpPDCFile)
        Me.fmEsportazione.Controls.Add(Me.cmdExpPDC)
        Me.fmEsportazione.Controls.Add(Me.ckBO)
        Me.fmEsportazione.Controls.Add(Me.ckNonAggDataPDC)
        Me.fmEsportazione.Controls.Add(Me.ckOR)
        Me.fmEsportazione.Controls.Add(Me.optNewModPDC)
        Me.fmEsportazione.Controls.Add(Me.lbOpzSca)
        Me.fmEsportazione.Controls.Add(Me.optAllPDC)
        Me.fmEsportazione.Controls.Add(Me.lbSelPDC)
        Me.fmEsportazione.Controls.Add(Me.lbOpzPDC)
        Me.fmEsportazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmEsportazione.Location = New System.Drawing.Point(6, 7)
        Me.fmEsportazione.Name = "fmEsportazione"
        Me.fmEsportazione.Size = New System.Drawing.Size(371, 386)
        Me.fmEsportazione.TabIndex = 86
        Me.fmEsportazione.Text = "Esportazione"
        '
        'lbExpPDC
        '
        Me.lbExpPDC.AutoSize = True
        Me.lbExpPDC.BackColor = System.Drawing.Color.Transparent
        Me.lbExpPDC.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbExpPDC.Location = New System.Drawing.Point(5, 26)
        Me.lbExpPDC.Name = "lbExpPDC"
        Me.lbExpPDC.NTSDbField = ""
        Me.lbExpPDC.Size = New System.Drawing.Size(135, 13)
        Me.lbExpPDC.TabIndex = 133
        Me.lbExpPDC.Text = "Esporta piano dei conti"
        Me.lbExpPDC.Tooltip = ""
        Me.lbExpPDC.UseMnemonic = False
        '
        'lbExpScadFile
        '
        Me.lbExpScadFile.AutoSize = True
        Me.lbExpScadFile.BackColor = System.Drawing.Color.Transparent
        Me.lbExpScadFile.Location = New System.Drawing.Point(6, 311)
        Me.lbExpScadFile.Name = "lbExpScadFile"
        Me.lbExpScadFile.NTSDbField = ""
        Me.lbExpScadFile.Size = New System.Drawing.Size(92, 13)
        Me.lbExpScadFile.TabIndex = 133
        Me.lbExpScadFile.Text = "File da esportare:"
        Me.lbExpScadFile.Tooltip = ""
        Me.lbExpScadFile.UseMnemonic = False
        '
        'lbExpPDCFile
        '
        Me.lbExpPDCFile.AutoSize = True
        Me.lbExpPDCFile.BackColor = System.Drawing.Color.Transparent
        Me.lbExpPDCFile.Location = New System.Drawing.Point(6, 150)
        Me.lbExpPDCFile.Name = "lbExpPDCFile"
        Me.lbExpPDCFile.NTSDbField = ""
        Me.lbExpPDCFile.Size = New System.Drawing.Size(92, 13)
        Me.lbExpPDCFile.TabIndex = 133
        Me.lbExpPDCFile.Text = "File da esportare:"
        Me.lbExpPDCFile.Tooltip = ""
        Me.lbExpPDCFile.UseMnemonic = False
        '
        'lbExpSca
        '
        Me.lbExpSca.AutoSize = True
        Me.lbExpSca.BackColor = System.Drawing.Color.Transparent
        Me.lbExpSca.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbExpSca.Location = New System.Drawing.Point(5, 223)
        Me.lbExpSca.Name = "lbExpSca"
        Me.lbExpSca.NTSDbField = ""
        Me.lbExpSca.Size = New System.Drawing.Size(106, 13)
        Me.lbExpSca.TabIndex = 133
        Me.lbExpSca.Text = "Esporta scadenze"
        Me.lbExpSca.Tooltip = ""
        Me.lbExpSca.UseMnemonic = False
        '
        'edDataPDC
        '
        Me.edDataPDC.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDataPDC.Location = New System.Drawing.Point(196, 89)
        Me.edDataPDC.Name = "edDataPDC"
        Me.edDataPDC.NTSDbField = ""
        Me.edDataPDC.NTSForzaVisZoom = False
        Me.edDataPDC.NTSOldValue = ""
        Me.edDataPDC.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDataPDC.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDataPDC.Properties.AutoHeight = False
        Me.edDataPDC.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDataPDC.Properties.MaxLength = 65536
        Me.edDataPDC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDataPDC.Size = New System.Drawing.Size(100, 20)
        Me.edDataPDC.TabIndex = 136
        '
        'edExpScadFile
        '
        Me.edExpScadFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.edExpScadFile.Location = New System.Drawing.Point(9, 327)
        Me.edExpScadFile.Name = "edExpScadFile"
        Me.edExpScadFile.NTSDbField = ""
        Me.edExpScadFile.NTSForzaVisZoom = False
        Me.edExpScadFile.NTSOldValue = ""
        Me.edExpScadFile.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edExpScadFile.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edExpScadFile.Properties.AutoHeight = False
        Me.edExpScadFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edExpScadFile.Properties.MaxLength = 65536
        Me.edExpScadFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edExpScadFile.Size = New System.Drawing.Size(350, 20)
        Me.edExpScadFile.TabIndex = 132
        '
        'edExpPDCFile
        '
        Me.edExpPDCFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.edExpPDCFile.Location = New System.Drawing.Point(9, 166)
        Me.edExpPDCFile.Name = "edExpPDCFile"
        Me.edExpPDCFile.NTSDbField = ""
        Me.edExpPDCFile.NTSForzaVisZoom = False
        Me.edExpPDCFile.NTSOldValue = ""
        Me.edExpPDCFile.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edExpPDCFile.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edExpPDCFile.Properties.AutoHeight = False
        Me.edExpPDCFile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edExpPDCFile.Properties.MaxLength = 65536
        Me.edExpPDCFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edExpPDCFile.Size = New System.Drawing.Size(350, 20)
        Me.edExpPDCFile.TabIndex = 132
        '
        'ckBO
        '
        Me.ckBO.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBO.EditValue = True
        Me.ckBO.Location = New System.Drawing.Point(8, 286)
        Me.ckBO.Name = "ckBO"
        Me.ckBO.NTSCheckValue = "S"
        Me.ckBO.NTSUnCheckValue = "N"
        Me.ckBO.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckBO.Properties.Appearance.Options.UseBackColor = True
        Me.ckBO.Properties.AutoHeight = False
        Me.ckBO.Properties.Caption = "esporta anche scadenze con provenienza documenti (BO)"
        Me.ckBO.Size = New System.Drawing.Size(306, 19)
        Me.ckBO.TabIndex = 135
        '
        'ckNonAggDataPDC
        '
        Me.ckNonAggDataPDC.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckNonAggDataPDC.Location = New System.Drawing.Point(9, 128)
        Me.ckNonAggDataPDC.Name = "ckNonAggDataPDC"
        Me.ckNonAggDataPDC.NTSCheckValue = "S"
        Me.ckNonAggDataPDC.NTSUnCheckValue = "N"
        Me.ckNonAggDataPDC.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckNonAggDataPDC.Properties.Appearance.Options.UseBackColor = True
        Me.ckNonAggDataPDC.Properties.AutoHeight = False
        Me.ckNonAggDataPDC.Properties.Caption = "non aggiornare la data ultima richiesta dati nell'anagrafica"
        Me.ckNonAggDataPDC.Size = New System.Drawing.Size(306, 19)
        Me.ckNonAggDataPDC.TabIndex = 135
        '
        'ckOR
        '
        Me.ckOR.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckOR.EditValue = True
        Me.ckOR.Location = New System.Drawing.Point(8, 261)
        Me.ckOR.Name = "ckOR"
        Me.ckOR.NTSCheckValue = "S"
        Me.ckOR.NTSUnCheckValue = "N"
        Me.ckOR.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckOR.Properties.Appearance.Options.UseBackColor = True
        Me.ckOR.Properties.AutoHeight = False
        Me.ckOR.Properties.Caption = "esporta anche scadenze con provenienza ordini (OR)"
        Me.ckOR.Size = New System.Drawing.Size(306, 19)
        Me.ckOR.TabIndex = 135
        '
        'optNewModPDC
        '
        Me.optNewModPDC.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNewModPDC.Location = New System.Drawing.Point(9, 90)
        Me.optNewModPDC.Name = "optNewModPDC"
        Me.optNewModPDC.NTSCheckValue = "S"
        Me.optNewModPDC.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optNewModPDC.Properties.Appearance.Options.UseBackColor = True
        Me.optNewModPDC.Properties.AutoHeight = False
        Me.optNewModPDC.Properties.Caption = "solo i conti nuovi/modificati dal"
        Me.optNewModPDC.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optNewModPDC.Size = New System.Drawing.Size(181, 19)
        Me.optNewModPDC.TabIndex = 134
        '
        'lbOpzSca
        '
        Me.lbOpzSca.AutoSize = True
        Me.lbOpzSca.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzSca.Location = New System.Drawing.Point(5, 245)
        Me.lbOpzSca.Name = "lbOpzSca"
        Me.lbOpzSca.NTSDbField = ""
        Me.lbOpzSca.Size = New System.Drawing.Size(46, 13)
        Me.lbOpzSca.TabIndex = 133
        Me.lbOpzSca.Text = "Opzioni:"
        Me.lbOpzSca.Tooltip = ""
        Me.lbOpzSca.UseMnemonic = False
        '
        'optAllPDC
        '
        Me.optAllPDC.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllPDC.EditValue = True
        Me.optAllPDC.Location = New System.Drawing.Point(9, 65)
        Me.optAllPDC.Name = "optAllPDC"
        Me.optAllPDC.NTSCheckValue = "S"
        Me.optAllPDC.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optAllPDC.Properties.Appearance.Options.UseBackColor = True
        Me.optAllPDC.Properties.AutoHeight = False
        Me.optAllPDC.Properties.Caption = "tutto il piano dei conti"
        Me.optAllPDC.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.optAllPDC.Size = New System.Drawing.Size(165, 19)
        Me.optAllPDC.TabIndex = 134
        '
        'lbSelPDC
        '
        Me.lbSelPDC.AutoSize = True
        Me.lbSelPDC.BackColor = System.Drawing.Color.Transparent
        Me.lbSelPDC.Location = New System.Drawing.Point(6, 49)
        Me.lbSelPDC.Name = "lbSelPDC"
        Me.lbSelPDC.NTSDbField = ""
        Me.lbSelPDC.Size = New System.Drawing.Size(197, 13)
        Me.lbSelPDC.TabIndex = 133
        Me.lbSelPDC.Text = "Selezionare la funzione di esportazione:"
        Me.lbSelPDC.Tooltip = ""
        Me.lbSelPDC.UseMnemonic = False
        '
        'lbOpzPDC
        '
        Me.lbOpzPDC.AutoSize = True
        Me.lbOpzPDC.BackColor = System.Drawing.Color.Transparent
        Me.lbOpzPDC.Location = New System.Drawing.Point(6, 112)
        Me.lbOpzPDC.Name = "lbOpzPDC"
        Me.lbOpzPDC.NTSDbField = ""
        Me.lbOpzPDC.Size = New System.Drawing.Size(46, 13)
        Me.lbOpzPDC.TabIndex = 133
        Me.lbOpzPDC.Text = "Opzioni:"
        Me.lbOpzPDC.Tooltip = ""
        Me.lbOpzPDC.UseMnemonic = False
        '
        'lbElabora
        '
        Me.lbElabora.AutoSize = True
        Me.lbElabora.BackColor = System.Drawing.Color.Transparent
        Me.lbElabora.Location = New System.Drawing.Point(12, 400)
        Me.lbElabora.Name = "lbElabora"
        Me.lbElabora.NTSDbField = ""
        Me.lbElabora.Size = New System.Drawing.Size(156, 13)
        Me.lbElabora.TabIndex = 521
        Me.lbElabora.Text = "Nessuna elaborazione in corso."
        Me.lbElabora.Tooltip = ""
        Me.lbElabora.UseMnemonic = False
        '
        'edDataInso
        '
        Me.edDataInso.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDataInso.Location = New System.Drawing.Point(200, 292)
        Me.edDataInso.Name = "edDataInso"
        Me.edDataInso.NTSDbField = ""
        Me.edDataInso.NTSForzaVisZoom = False
        Me.edDataInso.NTSOldValue = ""
        Me.edDataInso.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDataInso.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDataInso.Properties.AutoHeight = False
        Me.edDataInso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDataInso.Properties.MaxLength = 65536
        Me.edDataInso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDataInso.Size = New System.Drawing.Size(100, 20)
        Me.edDataInso.TabIndex = 136
        '
        'lbDataInso
        '
        Me.lbDataInso.AutoSize = True
        Me.lbDataInso.BackColor = System.Drawing.Color.Transparent
        Me.lbDataInso.Location = New System.Drawing.Point(142, 295)
        Me.lbDataInso.Name = "lbDataInso"
        Me.lbDataInso.NTSDbField = ""
        Me.lbDataInso.Size = New System.Drawing.Size(52, 13)
        Me.lbDataInso.TabIndex = 133
        Me.lbDataInso.Text = "data reg."
        Me.lbDataInso.Tooltip = ""
        Me.lbDataInso.UseMnemonic = False
        '
        'lbEscomplabel
        '
        Me.lbEscomplabel.AutoSize = True
        Me.lbEscomplabel.BackColor = System.Drawing.Color.Transparent
        Me.lbEscomplabel.Location = New System.Drawing.Point(10, 295)
        Me.lbEscomplabel.Name = "lbEscomplabel"
        Me.lbEscomplabel.NTSDbField = ""
        Me.lbEscomplabel.Size = New System.Drawing.Size(48, 13)
        Me.lbEscomplabel.TabIndex = 138
        Me.lbEscomplabel.Text = "Esercizio"
        Me.lbEscomplabel.Tooltip = ""
        Me.lbEscomplabel.UseMnemonic = False
        '
        'cbEscomp
        '
        Me.cbEscomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbEscomp.DataSource = Nothing
        Me.cbEscomp.DisplayMember = ""
        Me.cbEscomp.Location = New System.Drawing.Point(64, 292)
        Me.cbEscomp.Name = "cbEscomp"
        Me.cbEscomp.NTSDbField = ""
        Me.cbEscomp.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbEscomp.Properties.Appearance.Options.UseBackColor = True
        Me.cbEscomp.Properties.AutoHeight = False
        Me.cbEscomp.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbEscomp.Properties.DropDownRows = 30
        Me.cbEscomp.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbEscomp.SelectedValue = ""
        Me.cbEscomp.Size = New System.Drawing.Size(72, 20)
        Me.cbEscomp.TabIndex = 137
        Me.cbEscomp.ValueMember = ""
        '
        'FRMTXIEDF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(766, 448)
        Me.Controls.Add(Me.pnIedf)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FRMTXIEDF"
        Me.Text = "IMPORT/EXPORT DOC-FINANCE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmImportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmImportazione.ResumeLayout(False)
        Me.fmImportazione.PerformLayout()
        CType(Me.edFileInso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edFileIncPag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStpnInso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckStpn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnIedf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnIedf.ResumeLayout(False)
        Me.pnIedf.PerformLayout()
        CType(Me.fmEsportazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmEsportazione.ResumeLayout(False)
        Me.fmEsportazione.PerformLayout()
        CType(Me.edDataPDC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edExpScadFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edExpPDCFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckBO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckNonAggDataPDC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckOR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optNewModPDC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optAllPDC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDataInso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbEscomp.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
