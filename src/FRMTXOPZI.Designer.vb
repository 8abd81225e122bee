Imports SytaVan.CLN__STD
Imports System.ComponentModel
Imports DevExpress.XtraTab

Partial Class FRMTXOPZI
    Inherits FRM__CHIL

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMTXOPZI))
        Me.cmdAnnulla = New NTSButton
        Me.cmdOk = New NTSButton
        Me.pnOpzi = New NTSPanel
        Me.NtsTabControl1 = New NTSTabControl
        Me.NtsTabPage1 = New NTSTabPage
        Me.pn1 = New NTSPanel
        Me.fmDitta = New NTSGroupBox
        Me.edDittaDocFinanceValue = New NTSTextBoxStr
        Me.NtsLabel5 = New NTSLabel
        Me.lbDittaCorrenteValue = New NTSLabel
        Me.lbDittaDocFinance = New NTSLabel
        Me.lbDittaCorrente = New NTSLabel
        Me.NtsTabPage2 = New NTSTabPage
        Me.pn2 = New NTSPanel
        Me.ckRiportaDescrScadenSuNote = New NTSCheckBox
        Me.ckSepa = New NTSCheckBox
        Me.edNoteContoEff = New NTSTextBoxStr
        Me.lbNoteContoEff = New NTSLabel
        Me.ckExportAncheContoEffetti = New NTSCheckBox
        Me.optContoEffettiDaPersCG = New NTSRadioButton
        Me.optContoEffettiDaContropScaden = New NTSRadioButton
        Me.NtsTabPage3 = New NTSTabPage
        Me.pn3 = New NTSPanel
        Me.fmAnalitica = New NTSGroupBox
        Me.lbCommessaAutoCA = New NTSLabel
        Me.edCommessaAutoCA = New NTSTextBoxNum
        Me.lbCommessaAutoCADes = New NTSLabel
        Me.lbCommessaAutoCAInfo = New NTSLabel
        Me.fmIVAEsigDiff = New NTSGroupBox
        Me.lbIvaEsigDiffDesContoStorno = New NTSLabel
        Me.lbIvaEsigDiffContoStorno = New NTSLabel
        Me.edIvaEsigDiffContoStorno = New NTSTextBoxNum
        Me.lbIvaEsigDiffContoStornoInfo = New NTSLabel
        Me.lbIvaEsigDiff = New NTSLabel
        Me.edIvaEsigDiff = New NTSTextBoxNum
        Me.lbIvaEsigDiffDes = New NTSLabel
        Me.fmRite = New NTSGroupBox
        Me.ckContoTransitoRitenute = New NTSCheckBox
        Me.edProvvigioniContoTransito = New NTSTextBoxNum
        Me.edProvvigioni = New NTSTextBoxNum
        Me.edAutonomiContoTransito = New NTSTextBoxNum
        Me.lbProvvigioniContoTransito = New NTSLabel
        Me.edAutonomi = New NTSTextBoxNum
        Me.lbDesProvvigioniContoTransito = New NTSLabel
        Me.lbProvvigioni = New NTSLabel
        Me.lbDesAutonomiContoTransito = New NTSLabel
        Me.lbDesProvvigioni = New NTSLabel
        Me.lbAutonomiContoTransito = New NTSLabel
        Me.lbDesAutonomi = New NTSLabel
        Me.lbAutonomi = New NTSLabel
        Me.lbContoTransitoRitenute = New NTSLabel
        Me.lbInfoRite = New NTSLabel
        Me.NtsTabPage4 = New NTSTabPage
        Me.pn4 = New NTSPanel
        Me.edContoBancaInso = New NTSTextBoxNum
        Me.lbContoBancaInsoInfo = New NTSLabel
        Me.lbContoBancaInso = New NTSLabel
        Me.lbContoBancaInsoDes = New NTSLabel
        Me.ckEsportaNumCommessa = New NTSCheckBox
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnOpzi.SuspendLayout()
        CType(Me.NtsTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabControl1.SuspendLayout()
        Me.NtsTabPage1.SuspendLayout()
        CType(Me.pn1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn1.SuspendLayout()
        CType(Me.fmDitta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDitta.SuspendLayout()
        CType(Me.edDittaDocFinanceValue.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage2.SuspendLayout()
        CType(Me.pn2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn2.SuspendLayout()
        CType(Me.ckRiportaDescrScadenSuNote.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSepa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edNoteContoEff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckExportAncheContoEffetti.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optContoEffettiDaPersCG.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optContoEffettiDaContropScaden.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage3.SuspendLayout()
        CType(Me.pn3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn3.SuspendLayout()
        CType(Me.fmAnalitica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAnalitica.SuspendLayout()
        CType(Me.edCommessaAutoCA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmIVAEsigDiff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmIVAEsigDiff.SuspendLayout()
        CType(Me.edIvaEsigDiffContoStorno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIvaEsigDiff.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmRite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmRite.SuspendLayout()
        CType(Me.ckContoTransitoRitenute.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProvvigioniContoTransito.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProvvigioni.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAutonomiContoTransito.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAutonomi.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NtsTabPage4.SuspendLayout()
        CType(Me.pn4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pn4.SuspendLayout()
        CType(Me.edContoBancaInso.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckEsportaNumCommessa.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImagePath = ""
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(549, 40)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.NTSContextMenu = Nothing
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 22)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.ImagePath = ""
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(549, 16)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.NTSContextMenu = Nothing
        Me.cmdOk.Size = New System.Drawing.Size(83, 22)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"
        '
        'pnOpzi
        '
        Me.pnOpzi.AllowDrop = True
        Me.pnOpzi.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnOpzi.Appearance.Options.UseBackColor = True
        Me.pnOpzi.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnOpzi.Controls.Add(Me.NtsTabControl1)
        Me.pnOpzi.Controls.Add(Me.cmdOk)
        Me.pnOpzi.Controls.Add(Me.cmdAnnulla)
        Me.pnOpzi.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnOpzi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnOpzi.Location = New System.Drawing.Point(0, 0)
        Me.pnOpzi.Name = "pnOpzi"
        Me.pnOpzi.NTSActiveTrasparency = True
        Me.pnOpzi.Size = New System.Drawing.Size(644, 487)
        Me.pnOpzi.TabIndex = 4
        Me.pnOpzi.Text = "NtsPanel1"
        '
        'NtsTabControl1
        '
        Me.NtsTabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NtsTabControl1.Location = New System.Drawing.Point(3, 3)
        Me.NtsTabControl1.Name = "NtsTabControl1"
        Me.NtsTabControl1.SelectedTabPage = Me.NtsTabPage1
        Me.NtsTabControl1.Size = New System.Drawing.Size(540, 481)
        Me.NtsTabControl1.TabIndex = 136
        Me.NtsTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.NtsTabPage1, Me.NtsTabPage2, Me.NtsTabPage3, Me.NtsTabPage4})
        Me.NtsTabControl1.Text = "NtsTabControl1"
        '
        'NtsTabPage1
        '
        Me.NtsTabPage1.AllowDrop = True
        Me.NtsTabPage1.Controls.Add(Me.pn1)
        Me.NtsTabPage1.Enable = True
        Me.NtsTabPage1.Name = "NtsTabPage1"
        Me.NtsTabPage1.Size = New System.Drawing.Size(531, 451)
        Me.NtsTabPage1.Text = "&1 - Generali"
        '
        'pn1
        '
        Me.pn1.AllowDrop = True
        Me.pn1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pn1.Appearance.Options.UseBackColor = True
        Me.pn1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pn1.Controls.Add(Me.fmDitta)
        Me.pn1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn1.Location = New System.Drawing.Point(0, 0)
        Me.pn1.Name = "pn1"
        Me.pn1.NTSActiveTrasparency = True
        Me.pn1.Size = New System.Drawing.Size(531, 451)
        Me.pn1.TabIndex = 0
        Me.pn1.Text = "NtsPanel1"
        '
        'fmDitta
        '
        Me.fmDitta.AllowDrop = True
        Me.fmDitta.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDitta.Appearance.Options.UseBackColor = True
        Me.fmDitta.Controls.Add(Me.edDittaDocFinanceValue)
        Me.fmDitta.Controls.Add(Me.NtsLabel5)
        Me.fmDitta.Controls.Add(Me.lbDittaCorrenteValue)
        Me.fmDitta.Controls.Add(Me.lbDittaDocFinance)
        Me.fmDitta.Controls.Add(Me.lbDittaCorrente)
        Me.fmDitta.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDitta.Location = New System.Drawing.Point(10, 10)
        Me.fmDitta.Name = "fmDitta"
        Me.fmDitta.Size = New System.Drawing.Size(496, 112)
        Me.fmDitta.TabIndex = 5
        Me.fmDitta.Text = "Ditta"
        '
        'edDittaDocFinanceValue
        '
        Me.edDittaDocFinanceValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDittaDocFinanceValue.Location = New System.Drawing.Point(133, 75)
        Me.edDittaDocFinanceValue.Name = "edDittaDocFinanceValue"
        Me.edDittaDocFinanceValue.NTSDbField = ""
        Me.edDittaDocFinanceValue.NTSForzaVisZoom = False
        Me.edDittaDocFinanceValue.NTSOldValue = ""
        Me.edDittaDocFinanceValue.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDittaDocFinanceValue.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDittaDocFinanceValue.Properties.AutoHeight = False
        Me.edDittaDocFinanceValue.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDittaDocFinanceValue.Properties.MaxLength = 65536
        Me.edDittaDocFinanceValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDittaDocFinanceValue.Size = New System.Drawing.Size(358, 20)
        Me.edDittaDocFinanceValue.TabIndex = 135
        '
        'NtsLabel5
        '
        Me.NtsLabel5.AutoSize = True
        Me.NtsLabel5.BackColor = System.Drawing.Color.Transparent
        Me.NtsLabel5.Location = New System.Drawing.Point(5, 24)
        Me.NtsLabel5.Name = "NtsLabel5"
        Me.NtsLabel5.NTSDbField = ""
        Me.NtsLabel5.Size = New System.Drawing.Size(383, 13)
        Me.NtsLabel5.TabIndex = 1
        Me.NtsLabel5.Text = "Indicare il codice ditta di DocFinance se diverso da quello della ditta di Business"
        Me.NtsLabel5.Tooltip = ""
        Me.NtsLabel5.UseMnemonic = False
        '
        'lbDittaCorrenteValue
        '
        Me.lbDittaCorrenteValue.BackColor = System.Drawing.Color.Transparent
        Me.lbDittaCorrenteValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDittaCorrenteValue.Location = New System.Drawing.Point(133, 50)
        Me.lbDittaCorrenteValue.Name = "lbDittaCorrenteValue"
        Me.lbDittaCorrenteValue.NTSDbField = ""
        Me.lbDittaCorrenteValue.Size = New System.Drawing.Size(358, 20)
        Me.lbDittaCorrenteValue.TabIndex = 134
        Me.lbDittaCorrenteValue.Tooltip = ""
        Me.lbDittaCorrenteValue.UseMnemonic = False
        '
        'lbDittaDocFinance
        '
        Me.lbDittaDocFinance.AutoSize = True
        Me.lbDittaDocFinance.BackColor = System.Drawing.Color.Transparent
        Me.lbDittaDocFinance.Location = New System.Drawing.Point(5, 78)
        Me.lbDittaDocFinance.Name = "lbDittaDocFinance"
        Me.lbDittaDocFinance.NTSDbField = ""
        Me.lbDittaDocFinance.Size = New System.Drawing.Size(122, 13)
        Me.lbDittaDocFinance.TabIndex = 134
        Me.lbDittaDocFinance.Text = "Codice ditta DocFinance"
        Me.lbDittaDocFinance.Tooltip = ""
        Me.lbDittaDocFinance.UseMnemonic = False
        '
        'lbDittaCorrente
        '
        Me.lbDittaCorrente.AutoSize = True
        Me.lbDittaCorrente.BackColor = System.Drawing.Color.Transparent
        Me.lbDittaCorrente.Location = New System.Drawing.Point(5, 53)
        Me.lbDittaCorrente.Name = "lbDittaCorrente"
        Me.lbDittaCorrente.NTSDbField = ""
        Me.lbDittaCorrente.Size = New System.Drawing.Size(108, 13)
        Me.lbDittaCorrente.TabIndex = 134
        Me.lbDittaCorrente.Text = "Codice ditta Business"
        Me.lbDittaCorrente.Tooltip = ""
        Me.lbDittaCorrente.UseMnemonic = False
        '
        'NtsTabPage2
        '
        Me.NtsTabPage2.AllowDrop = True
        Me.NtsTabPage2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.NtsTabPage2.Appearance.Header.Options.UseFont = True
        Me.NtsTabPage2.Controls.Add(Me.pn2)
        Me.NtsTabPage2.Enable = True
        Me.NtsTabPage2.Name = "NtsTabPage2"
        Me.NtsTabPage2.Size = New System.Drawing.Size(531, 451)
        Me.NtsTabPage2.Text = "&2 - Funzioni export"
        '
        'pn2
        '
        Me.pn2.AllowDrop = True
        Me.pn2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pn2.Appearance.Options.UseBackColor = True
        Me.pn2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pn2.Controls.Add(Me.ckEsportaNumCommessa)
        Me.pn2.Controls.Add(Me.ckRiportaDescrScadenSuNote)
        Me.pn2.Controls.Add(Me.ckSepa)
        Me.pn2.Controls.Add(Me.edNoteContoEff)
        Me.pn2.Controls.Add(Me.lbNoteContoEff)
        Me.pn2.Controls.Add(Me.ckExportAncheContoEffetti)
        Me.pn2.Controls.Add(Me.optContoEffettiDaPersCG)
        Me.pn2.Controls.Add(Me.optContoEffettiDaContropScaden)
        Me.pn2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn2.Location = New System.Drawing.Point(0, 0)
        Me.pn2.Name = "pn2"
        Me.pn2.NTSActiveTrasparency = True
        Me.pn2.Size = New System.Drawing.Size(531, 451)
        Me.pn2.TabIndex = 0
        Me.pn2.Text = "NtsPanel2"
        '
        'ckRiportaDescrScadenSuNote
        '
        Me.ckRiportaDescrScadenSuNote.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckRiportaDescrScadenSuNote.Location = New System.Drawing.Point(10, 44)
        Me.ckRiportaDescrScadenSuNote.Name = "ckRiportaDescrScadenSuNote"
        Me.ckRiportaDescrScadenSuNote.NTSCheckValue = "S"
        Me.ckRiportaDescrScadenSuNote.NTSUnCheckValue = "N"
        Me.ckRiportaDescrScadenSuNote.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckRiportaDescrScadenSuNote.Properties.Appearance.Options.UseBackColor = True
        Me.ckRiportaDescrScadenSuNote.Properties.AutoHeight = False
        Me.ckRiportaDescrScadenSuNote.Properties.Caption = "Riporta la descrizione scadenza nel campo note del tracciato export scadenze"
        Me.ckRiportaDescrScadenSuNote.Size = New System.Drawing.Size(496, 33)
        Me.ckRiportaDescrScadenSuNote.TabIndex = 136
        '
        'ckSepa
        '
        Me.ckSepa.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSepa.Location = New System.Drawing.Point(10, 3)
        Me.ckSepa.Name = "ckSepa"
        Me.ckSepa.NTSCheckValue = "S"
        Me.ckSepa.NTSUnCheckValue = "N"
        Me.ckSepa.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSepa.Properties.Appearance.Options.UseBackColor = True
        Me.ckSepa.Properties.AutoHeight = False
        Me.ckSepa.Properties.Caption = "Integra il tracciato export scadenze di tipo RID con le informazioni SEPA."
        Me.ckSepa.Size = New System.Drawing.Size(496, 45)
        Me.ckSepa.TabIndex = 6
        '
        'edNoteContoEff
        '
        Me.edNoteContoEff.Cursor = System.Windows.Forms.Cursors.Default
        Me.edNoteContoEff.Enabled = False
        Me.edNoteContoEff.Location = New System.Drawing.Point(31, 191)
        Me.edNoteContoEff.Name = "edNoteContoEff"
        Me.edNoteContoEff.NTSDbField = ""
        Me.edNoteContoEff.NTSForzaVisZoom = False
        Me.edNoteContoEff.NTSOldValue = ""
        Me.edNoteContoEff.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edNoteContoEff.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edNoteContoEff.Properties.AutoHeight = False
        Me.edNoteContoEff.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edNoteContoEff.Properties.MaxLength = 65536
        Me.edNoteContoEff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edNoteContoEff.Size = New System.Drawing.Size(470, 20)
        Me.edNoteContoEff.TabIndex = 135
        '
        'lbNoteContoEff
        '
        Me.lbNoteContoEff.BackColor = System.Drawing.Color.Transparent
        Me.lbNoteContoEff.Enabled = False
        Me.lbNoteContoEff.Location = New System.Drawing.Point(28, 157)
        Me.lbNoteContoEff.Name = "lbNoteContoEff"
        Me.lbNoteContoEff.NTSDbField = ""
        Me.lbNoteContoEff.Size = New System.Drawing.Size(443, 31)
        Me.lbNoteContoEff.TabIndex = 1
        Me.lbNoteContoEff.Text = "Specificare una eventuale dicitura da applicare alle note" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "del tracciato di tali scadenze"
        Me.lbNoteContoEff.Tooltip = ""
        Me.lbNoteContoEff.UseMnemonic = False
        '
        'ckExportAncheContoEffetti
        '
        Me.ckExportAncheContoEffetti.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckExportAncheContoEffetti.Location = New System.Drawing.Point(10, 85)
        Me.ckExportAncheContoEffetti.Name = "ckExportAncheContoEffetti"
        Me.ckExportAncheContoEffetti.NTSCheckValue = "S"
        Me.ckExportAncheContoEffetti.NTSUnCheckValue = "N"
        Me.ckExportAncheContoEffetti.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckExportAncheContoEffetti.Properties.Appearance.Options.UseBackColor = True
        Me.ckExportAncheContoEffetti.Properties.AutoHeight = False
        Me.ckExportAncheContoEffetti.Properties.Caption = "Integra il tracciato export scadenze con le scadenze aperte sul conto effetti attivi"
        Me.ckExportAncheContoEffetti.Size = New System.Drawing.Size(479, 19)
        Me.ckExportAncheContoEffetti.TabIndex = 6
        '
        'optContoEffettiDaPersCG
        '
        Me.optContoEffettiDaPersCG.Enabled = False
        Me.optContoEffettiDaPersCG.Location = New System.Drawing.Point(31, 135)
        Me.optContoEffettiDaPersCG.Name = "optContoEffettiDaPersCG"
        Me.optContoEffettiDaPersCG.NTSCheckValue = "S"
        Me.optContoEffettiDaPersCG.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optContoEffettiDaPersCG.Properties.Appearance.Options.UseBackColor = True
        Me.optContoEffettiDaPersCG.Properties.AutoHeight = False
        Me.optContoEffettiDaPersCG.Properties.Caption = "identificate dal conto indicato in personalizzazioni contabilità generale "
        Me.optContoEffettiDaPersCG.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optContoEffettiDaPersCG.Size = New System.Drawing.Size(427, 19)
        Me.optContoEffettiDaPersCG.TabIndex = 7
        '
        'optContoEffettiDaContropScaden
        '
        Me.optContoEffettiDaContropScaden.EditValue = True
        Me.optContoEffettiDaContropScaden.Enabled = False
        Me.optContoEffettiDaContropScaden.Location = New System.Drawing.Point(31, 110)
        Me.optContoEffettiDaContropScaden.Name = "optContoEffettiDaContropScaden"
        Me.optContoEffettiDaContropScaden.NTSCheckValue = "S"
        Me.optContoEffettiDaContropScaden.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.optContoEffettiDaContropScaden.Properties.Appearance.Options.UseBackColor = True
        Me.optContoEffettiDaContropScaden.Properties.AutoHeight = False
        Me.optContoEffettiDaContropScaden.Properties.Caption = "dalla presenza di un valore diverso da zero sul campo contropartita della scadenza"
        Me.optContoEffettiDaContropScaden.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.optContoEffettiDaContropScaden.Size = New System.Drawing.Size(427, 19)
        Me.optContoEffettiDaContropScaden.TabIndex = 7
        '
        'NtsTabPage3
        '
        Me.NtsTabPage3.AllowDrop = True
        Me.NtsTabPage3.Controls.Add(Me.pn3)
        Me.NtsTabPage3.Enable = True
        Me.NtsTabPage3.Name = "NtsTabPage3"
        Me.NtsTabPage3.Size = New System.Drawing.Size(531, 451)
        Me.NtsTabPage3.Text = "&3 - Import incassi/pagamenti"
        '
        'pn3
        '
        Me.pn3.AllowDrop = True
        Me.pn3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pn3.Appearance.Options.UseBackColor = True
        Me.pn3.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pn3.Controls.Add(Me.fmAnalitica)
        Me.pn3.Controls.Add(Me.fmIVAEsigDiff)
        Me.pn3.Controls.Add(Me.fmRite)
        Me.pn3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn3.Location = New System.Drawing.Point(0, 0)
        Me.pn3.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pn3.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pn3.Name = "pn3"
        Me.pn3.NTSActiveTrasparency = True
        Me.pn3.Size = New System.Drawing.Size(531, 451)
        Me.pn3.TabIndex = 1
        Me.pn3.Text = "NtsPanel3"
        '
        'fmAnalitica
        '
        Me.fmAnalitica.AllowDrop = True
        Me.fmAnalitica.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAnalitica.Appearance.Options.UseBackColor = True
        Me.fmAnalitica.Controls.Add(Me.lbCommessaAutoCA)
        Me.fmAnalitica.Controls.Add(Me.edCommessaAutoCA)
        Me.fmAnalitica.Controls.Add(Me.lbCommessaAutoCADes)
        Me.fmAnalitica.Controls.Add(Me.lbCommessaAutoCAInfo)
        Me.fmAnalitica.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAnalitica.Location = New System.Drawing.Point(10, 346)
        Me.fmAnalitica.Name = "fmAnalitica"
        Me.fmAnalitica.Size = New System.Drawing.Size(513, 100)
        Me.fmAnalitica.TabIndex = 4
        Me.fmAnalitica.Text = "CA / CADC"
        '
        'lbCommessaAutoCA
        '
        Me.lbCommessaAutoCA.AutoSize = True
        Me.lbCommessaAutoCA.BackColor = System.Drawing.Color.Transparent
        Me.lbCommessaAutoCA.Location = New System.Drawing.Point(5, 30)
        Me.lbCommessaAutoCA.Name = "lbCommessaAutoCA"
        Me.lbCommessaAutoCA.NTSDbField = ""
        Me.lbCommessaAutoCA.Size = New System.Drawing.Size(82, 13)
        Me.lbCommessaAutoCA.TabIndex = 1
        Me.lbCommessaAutoCA.Text = "Cod. commessa"
        Me.lbCommessaAutoCA.Tooltip = ""
        Me.lbCommessaAutoCA.UseMnemonic = False
        '
        'edCommessaAutoCA
        '
        Me.edCommessaAutoCA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edCommessaAutoCA.EditValue = "0"
        Me.edCommessaAutoCA.Location = New System.Drawing.Point(159, 27)
        Me.edCommessaAutoCA.Name = "edCommessaAutoCA"
        Me.edCommessaAutoCA.NTSDbField = ""
        Me.edCommessaAutoCA.NTSFormat = "0"
        Me.edCommessaAutoCA.NTSForzaVisZoom = False
        Me.edCommessaAutoCA.NTSOldValue = ""
        Me.edCommessaAutoCA.Properties.Appearance.Options.UseTextOptions = True
        Me.edCommessaAutoCA.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edCommessaAutoCA.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edCommessaAutoCA.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edCommessaAutoCA.Properties.AutoHeight = False
        Me.edCommessaAutoCA.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edCommessaAutoCA.Properties.MaxLength = 65536
        Me.edCommessaAutoCA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edCommessaAutoCA.Size = New System.Drawing.Size(100, 20)
        Me.edCommessaAutoCA.TabIndex = 135
        '
        'lbCommessaAutoCADes
        '
        Me.lbCommessaAutoCADes.BackColor = System.Drawing.Color.Transparent
        Me.lbCommessaAutoCADes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbCommessaAutoCADes.Location = New System.Drawing.Point(265, 27)
        Me.lbCommessaAutoCADes.Name = "lbCommessaAutoCADes"
        Me.lbCommessaAutoCADes.NTSDbField = ""
        Me.lbCommessaAutoCADes.Size = New System.Drawing.Size(243, 20)
        Me.lbCommessaAutoCADes.TabIndex = 134
        Me.lbCommessaAutoCADes.Tooltip = ""
        Me.lbCommessaAutoCADes.UseMnemonic = False
        '
        'lbCommessaAutoCAInfo
        '
        Me.lbCommessaAutoCAInfo.AutoSize = True
        Me.lbCommessaAutoCAInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbCommessaAutoCAInfo.Location = New System.Drawing.Point(5, 46)
        Me.lbCommessaAutoCAInfo.Name = "lbCommessaAutoCAInfo"
        Me.lbCommessaAutoCAInfo.NTSDbField = ""
        Me.lbCommessaAutoCAInfo.Size = New System.Drawing.Size(474, 52)
        Me.lbCommessaAutoCAInfo.TabIndex = 136
        Me.lbCommessaAutoCAInfo.Text = resources.GetString("lbCommessaAutoCAInfo.Text")
        Me.lbCommessaAutoCAInfo.Tooltip = ""
        Me.lbCommessaAutoCAInfo.UseMnemonic = False
        '
        'fmIVAEsigDiff
        '
        Me.fmIVAEsigDiff.AllowDrop = True
        Me.fmIVAEsigDiff.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmIVAEsigDiff.Appearance.Options.UseBackColor = True
        Me.fmIVAEsigDiff.Controls.Add(Me.lbIvaEsigDiffDesContoStorno)
        Me.fmIVAEsigDiff.Controls.Add(Me.lbIvaEsigDiffContoStorno)
        Me.fmIVAEsigDiff.Controls.Add(Me.edIvaEsigDiffContoStorno)
        Me.fmIVAEsigDiff.Controls.Add(Me.lbIvaEsigDiffContoStornoInfo)
        Me.fmIVAEsigDiff.Controls.Add(Me.lbIvaEsigDiff)
        Me.fmIVAEsigDiff.Controls.Add(Me.edIvaEsigDiff)
        Me.fmIVAEsigDiff.Controls.Add(Me.lbIvaEsigDiffDes)
        Me.fmIVAEsigDiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmIVAEsigDiff.Location = New System.Drawing.Point(10, 239)
        Me.fmIVAEsigDiff.Name = "fmIVAEsigDiff"
        Me.fmIVAEsigDiff.Size = New System.Drawing.Size(513, 104)
        Me.fmIVAEsigDiff.TabIndex = 3
        Me.fmIVAEsigDiff.Text = "IVA Esig. Diff."
        '
        'lbIvaEsigDiffDesContoStorno
        '
        Me.lbIvaEsigDiffDesContoStorno.BackColor = System.Drawing.Color.Transparent
        Me.lbIvaEsigDiffDesContoStorno.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbIvaEsigDiffDesContoStorno.Location = New System.Drawing.Point(264, 51)
        Me.lbIvaEsigDiffDesContoStorno.Name = "lbIvaEsigDiffDesContoStorno"
        Me.lbIvaEsigDiffDesContoStorno.NTSDbField = ""
        Me.lbIvaEsigDiffDesContoStorno.Size = New System.Drawing.Size(243, 20)
        Me.lbIvaEsigDiffDesContoStorno.TabIndex = 137
        Me.lbIvaEsigDiffDesContoStorno.Tooltip = ""
        Me.lbIvaEsigDiffDesContoStorno.UseMnemonic = False
        '
        'lbIvaEsigDiffContoStorno
        '
        Me.lbIvaEsigDiffContoStorno.AutoSize = True
        Me.lbIvaEsigDiffContoStorno.BackColor = System.Drawing.Color.Transparent
        Me.lbIvaEsigDiffContoStorno.Location = New System.Drawing.Point(5, 54)
        Me.lbIvaEsigDiffContoStorno.Name = "lbIvaEsigDiffContoStorno"
        Me.lbIvaEsigDiffContoStorno.NTSDbField = ""
        Me.lbIvaEsigDiffContoStorno.Size = New System.Drawing.Size(147, 13)
        Me.lbIvaEsigDiffContoStorno.TabIndex = 139
        Me.lbIvaEsigDiffContoStorno.Text = "Sottoconto storno IVA debito"
        Me.lbIvaEsigDiffContoStorno.Tooltip = ""
        Me.lbIvaEsigDiffContoStorno.UseMnemonic = False
        '
        'edIvaEsigDiffContoStorno
        '
        Me.edIvaEsigDiffContoStorno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edIvaEsigDiffContoStorno.EditValue = "0"
        Me.edIvaEsigDiffContoStorno.Location = New System.Drawing.Point(159, 51)
        Me.edIvaEsigDiffContoStorno.Name = "edIvaEsigDiffContoStorno"
        Me.edIvaEsigDiffContoStorno.NTSDbField = ""
        Me.edIvaEsigDiffContoStorno.NTSFormat = "0"
        Me.edIvaEsigDiffContoStorno.NTSForzaVisZoom = False
        Me.edIvaEsigDiffContoStorno.NTSOldValue = ""
        Me.edIvaEsigDiffContoStorno.Properties.Appearance.Options.UseTextOptions = True
        Me.edIvaEsigDiffContoStorno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edIvaEsigDiffContoStorno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIvaEsigDiffContoStorno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIvaEsigDiffContoStorno.Properties.AutoHeight = False
        Me.edIvaEsigDiffContoStorno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edIvaEsigDiffContoStorno.Properties.MaxLength = 65536
        Me.edIvaEsigDiffContoStorno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIvaEsigDiffContoStorno.Size = New System.Drawing.Size(100, 20)
        Me.edIvaEsigDiffContoStorno.TabIndex = 138
        '
        'lbIvaEsigDiffContoStornoInfo
        '
        Me.lbIvaEsigDiffContoStornoInfo.AutoSize = True
        Me.lbIvaEsigDiffContoStornoInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbIvaEsigDiffContoStornoInfo.Location = New System.Drawing.Point(4, 70)
        Me.lbIvaEsigDiffContoStornoInfo.Name = "lbIvaEsigDiffContoStornoInfo"
        Me.lbIvaEsigDiffContoStornoInfo.NTSDbField = ""
        Me.lbIvaEsigDiffContoStornoInfo.Size = New System.Drawing.Size(463, 26)
        Me.lbIvaEsigDiffContoStornoInfo.TabIndex = 136
        Me.lbIvaEsigDiffContoStornoInfo.Text = "(solitamente va indicato IVA vendite) Attenzione il sottoconto storno IVA è da indicare SOLO se" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "le fatture IVA esig. diff. vengono registrate su IVA vendite in sospensione."
        Me.lbIvaEsigDiffContoStornoInfo.Tooltip = ""
        Me.lbIvaEsigDiffContoStornoInfo.UseMnemonic = False
        '
        'lbIvaEsigDiff
        '
        Me.lbIvaEsigDiff.AutoSize = True
        Me.lbIvaEsigDiff.BackColor = System.Drawing.Color.Transparent
        Me.lbIvaEsigDiff.Location = New System.Drawing.Point(5, 30)
        Me.lbIvaEsigDiff.Name = "lbIvaEsigDiff"
        Me.lbIvaEsigDiff.NTSDbField = ""
        Me.lbIvaEsigDiff.Size = New System.Drawing.Size(107, 13)
        Me.lbIvaEsigDiff.TabIndex = 1
        Me.lbIvaEsigDiff.Text = "Cod. causale incasso"
        Me.lbIvaEsigDiff.Tooltip = ""
        Me.lbIvaEsigDiff.UseMnemonic = False
        '
        'edIvaEsigDiff
        '
        Me.edIvaEsigDiff.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edIvaEsigDiff.EditValue = "0"
        Me.edIvaEsigDiff.Location = New System.Drawing.Point(159, 27)
        Me.edIvaEsigDiff.Name = "edIvaEsigDiff"
        Me.edIvaEsigDiff.NTSDbField = ""
        Me.edIvaEsigDiff.NTSFormat = "0"
        Me.edIvaEsigDiff.NTSForzaVisZoom = False
        Me.edIvaEsigDiff.NTSOldValue = ""
        Me.edIvaEsigDiff.Properties.Appearance.Options.UseTextOptions = True
        Me.edIvaEsigDiff.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edIvaEsigDiff.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIvaEsigDiff.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIvaEsigDiff.Properties.AutoHeight = False
        Me.edIvaEsigDiff.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edIvaEsigDiff.Properties.MaxLength = 65536
        Me.edIvaEsigDiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIvaEsigDiff.Size = New System.Drawing.Size(100, 20)
        Me.edIvaEsigDiff.TabIndex = 135
        '
        'lbIvaEsigDiffDes
        '
        Me.lbIvaEsigDiffDes.BackColor = System.Drawing.Color.Transparent
        Me.lbIvaEsigDiffDes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbIvaEsigDiffDes.Location = New System.Drawing.Point(265, 27)
        Me.lbIvaEsigDiffDes.Name = "lbIvaEsigDiffDes"
        Me.lbIvaEsigDiffDes.NTSDbField = ""
        Me.lbIvaEsigDiffDes.Size = New System.Drawing.Size(243, 20)
        Me.lbIvaEsigDiffDes.TabIndex = 134
        Me.lbIvaEsigDiffDes.Tooltip = ""
        Me.lbIvaEsigDiffDes.UseMnemonic = False
        '
        'fmRite
        '
        Me.fmRite.AllowDrop = True
        Me.fmRite.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmRite.Appearance.Options.UseBackColor = True
        Me.fmRite.Controls.Add(Me.ckContoTransitoRitenute)
        Me.fmRite.Controls.Add(Me.edProvvigioniContoTransito)
        Me.fmRite.Controls.Add(Me.edProvvigioni)
        Me.fmRite.Controls.Add(Me.edAutonomiContoTransito)
        Me.fmRite.Controls.Add(Me.lbProvvigioniContoTransito)
        Me.fmRite.Controls.Add(Me.edAutonomi)
        Me.fmRite.Controls.Add(Me.lbDesProvvigioniContoTransito)
        Me.fmRite.Controls.Add(Me.lbProvvigioni)
        Me.fmRite.Controls.Add(Me.lbDesAutonomiContoTransito)
        Me.fmRite.Controls.Add(Me.lbDesProvvigioni)
        Me.fmRite.Controls.Add(Me.lbAutonomiContoTransito)
        Me.fmRite.Controls.Add(Me.lbDesAutonomi)
        Me.fmRite.Controls.Add(Me.lbAutonomi)
        Me.fmRite.Controls.Add(Me.lbContoTransitoRitenute)
        Me.fmRite.Controls.Add(Me.lbInfoRite)
        Me.fmRite.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmRite.Location = New System.Drawing.Point(10, 10)
        Me.fmRite.Name = "fmRite"
        Me.fmRite.Size = New System.Drawing.Size(513, 226)
        Me.fmRite.TabIndex = 3
        Me.fmRite.Text = "Ritenute"
        '
        'ckContoTransitoRitenute
        '
        Me.ckContoTransitoRitenute.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckContoTransitoRitenute.Location = New System.Drawing.Point(8, 118)
        Me.ckContoTransitoRitenute.Name = "ckContoTransitoRitenute"
        Me.ckContoTransitoRitenute.NTSCheckValue = "S"
        Me.ckContoTransitoRitenute.NTSUnCheckValue = "N"
        Me.ckContoTransitoRitenute.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckContoTransitoRitenute.Properties.Appearance.Options.UseBackColor = True
        Me.ckContoTransitoRitenute.Properties.AutoHeight = False
        Me.ckContoTransitoRitenute.Properties.Caption = "Attiva gestione rilevazione ritenute alla fattura su 'c/transito ritenute' anzichè 'erario c/ritenute'."
        Me.ckContoTransitoRitenute.Size = New System.Drawing.Size(500, 19)
        Me.ckContoTransitoRitenute.TabIndex = 7
        '
        'edProvvigioniContoTransito
        '
        Me.edProvvigioniContoTransito.Cursor = System.Windows.Forms.Cursors.Default
        Me.edProvvigioniContoTransito.EditValue = "0"
        Me.edProvvigioniContoTransito.Enabled = False
        Me.edProvvigioniContoTransito.Location = New System.Drawing.Point(159, 200)
        Me.edProvvigioniContoTransito.Name = "edProvvigioniContoTransito"
        Me.edProvvigioniContoTransito.NTSDbField = ""
        Me.edProvvigioniContoTransito.NTSFormat = "0"
        Me.edProvvigioniContoTransito.NTSForzaVisZoom = False
        Me.edProvvigioniContoTransito.NTSOldValue = ""
        Me.edProvvigioniContoTransito.Properties.Appearance.Options.UseTextOptions = True
        Me.edProvvigioniContoTransito.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edProvvigioniContoTransito.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edProvvigioniContoTransito.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edProvvigioniContoTransito.Properties.AutoHeight = False
        Me.edProvvigioniContoTransito.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edProvvigioniContoTransito.Properties.MaxLength = 65536
        Me.edProvvigioniContoTransito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edProvvigioniContoTransito.Size = New System.Drawing.Size(100, 20)
        Me.edProvvigioniContoTransito.TabIndex = 135
        '
        'edProvvigioni
        '
        Me.edProvvigioni.Cursor = System.Windows.Forms.Cursors.Default
        Me.edProvvigioni.EditValue = "0"
        Me.edProvvigioni.Location = New System.Drawing.Point(78, 84)
        Me.edProvvigioni.Name = "edProvvigioni"
        Me.edProvvigioni.NTSDbField = ""
        Me.edProvvigioni.NTSFormat = "0"
        Me.edProvvigioni.NTSForzaVisZoom = False
        Me.edProvvigioni.NTSOldValue = ""
        Me.edProvvigioni.Properties.Appearance.Options.UseTextOptions = True
        Me.edProvvigioni.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edProvvigioni.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edProvvigioni.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edProvvigioni.Properties.AutoHeight = False
        Me.edProvvigioni.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edProvvigioni.Properties.MaxLength = 65536
        Me.edProvvigioni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edProvvigioni.Size = New System.Drawing.Size(100, 20)
        Me.edProvvigioni.TabIndex = 135
        '
        'edAutonomiContoTransito
        '
        Me.edAutonomiContoTransito.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edAutonomiContoTransito.EditValue = "0"
        Me.edAutonomiContoTransito.Enabled = False
        Me.edAutonomiContoTransito.Location = New System.Drawing.Point(159, 174)
        Me.edAutonomiContoTransito.Name = "edAutonomiContoTransito"
        Me.edAutonomiContoTransito.NTSDbField = ""
        Me.edAutonomiContoTransito.NTSFormat = "0"
        Me.edAutonomiContoTransito.NTSForzaVisZoom = False
        Me.edAutonomiContoTransito.NTSOldValue = ""
        Me.edAutonomiContoTransito.Properties.Appearance.Options.UseTextOptions = True
        Me.edAutonomiContoTransito.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAutonomiContoTransito.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAutonomiContoTransito.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAutonomiContoTransito.Properties.AutoHeight = False
        Me.edAutonomiContoTransito.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAutonomiContoTransito.Properties.MaxLength = 65536
        Me.edAutonomiContoTransito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAutonomiContoTransito.Size = New System.Drawing.Size(100, 20)
        Me.edAutonomiContoTransito.TabIndex = 135
        '
        'lbProvvigioniContoTransito
        '
        Me.lbProvvigioniContoTransito.AutoSize = True
        Me.lbProvvigioniContoTransito.BackColor = System.Drawing.Color.Transparent
        Me.lbProvvigioniContoTransito.Enabled = False
        Me.lbProvvigioniContoTransito.Location = New System.Drawing.Point(5, 201)
        Me.lbProvvigioniContoTransito.Name = "lbProvvigioniContoTransito"
        Me.lbProvvigioniContoTransito.NTSDbField = ""
        Me.lbProvvigioniContoTransito.Size = New System.Drawing.Size(139, 13)
        Me.lbProvvigioniContoTransito.TabIndex = 134
        Me.lbProvvigioniContoTransito.Text = "C/transito riten. provvigioni"
        Me.lbProvvigioniContoTransito.Tooltip = ""
        Me.lbProvvigioniContoTransito.UseMnemonic = False
        '
        'edAutonomi
        '
        Me.edAutonomi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edAutonomi.EditValue = "0"
        Me.edAutonomi.Location = New System.Drawing.Point(78, 58)
        Me.edAutonomi.Name = "edAutonomi"
        Me.edAutonomi.NTSDbField = ""
        Me.edAutonomi.NTSFormat = "0"
        Me.edAutonomi.NTSForzaVisZoom = False
        Me.edAutonomi.NTSOldValue = ""
        Me.edAutonomi.Properties.Appearance.Options.UseTextOptions = True
        Me.edAutonomi.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAutonomi.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAutonomi.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAutonomi.Properties.AutoHeight = False
        Me.edAutonomi.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAutonomi.Properties.MaxLength = 65536
        Me.edAutonomi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAutonomi.Size = New System.Drawing.Size(100, 20)
        Me.edAutonomi.TabIndex = 135
        '
        'lbDesProvvigioniContoTransito
        '
        Me.lbDesProvvigioniContoTransito.BackColor = System.Drawing.Color.Transparent
        Me.lbDesProvvigioniContoTransito.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesProvvigioniContoTransito.Enabled = False
        Me.lbDesProvvigioniContoTransito.Location = New System.Drawing.Point(265, 200)
        Me.lbDesProvvigioniContoTransito.Name = "lbDesProvvigioniContoTransito"
        Me.lbDesProvvigioniContoTransito.NTSDbField = ""
        Me.lbDesProvvigioniContoTransito.Size = New System.Drawing.Size(243, 20)
        Me.lbDesProvvigioniContoTransito.TabIndex = 134
        Me.lbDesProvvigioniContoTransito.Tooltip = ""
        Me.lbDesProvvigioniContoTransito.UseMnemonic = False
        '
        'lbProvvigioni
        '
        Me.lbProvvigioni.AutoSize = True
        Me.lbProvvigioni.BackColor = System.Drawing.Color.Transparent
        Me.lbProvvigioni.Location = New System.Drawing.Point(5, 87)
        Me.lbProvvigioni.Name = "lbProvvigioni"
        Me.lbProvvigioni.NTSDbField = ""
        Me.lbProvvigioni.Size = New System.Drawing.Size(59, 13)
        Me.lbProvvigioni.TabIndex = 134
        Me.lbProvvigioni.Text = "Provvigioni"
        Me.lbProvvigioni.Tooltip = ""
        Me.lbProvvigioni.UseMnemonic = False
        '
        'lbDesAutonomiContoTransito
        '
        Me.lbDesAutonomiContoTransito.BackColor = System.Drawing.Color.Transparent
        Me.lbDesAutonomiContoTransito.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesAutonomiContoTransito.Enabled = False
        Me.lbDesAutonomiContoTransito.Location = New System.Drawing.Point(265, 174)
        Me.lbDesAutonomiContoTransito.Name = "lbDesAutonomiContoTransito"
        Me.lbDesAutonomiContoTransito.NTSDbField = ""
        Me.lbDesAutonomiContoTransito.Size = New System.Drawing.Size(243, 20)
        Me.lbDesAutonomiContoTransito.TabIndex = 134
        Me.lbDesAutonomiContoTransito.Tooltip = ""
        Me.lbDesAutonomiContoTransito.UseMnemonic = False
        '
        'lbDesProvvigioni
        '
        Me.lbDesProvvigioni.BackColor = System.Drawing.Color.Transparent
        Me.lbDesProvvigioni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesProvvigioni.Location = New System.Drawing.Point(184, 84)
        Me.lbDesProvvigioni.Name = "lbDesProvvigioni"
        Me.lbDesProvvigioni.NTSDbField = ""
        Me.lbDesProvvigioni.Size = New System.Drawing.Size(324, 20)
        Me.lbDesProvvigioni.TabIndex = 134
        Me.lbDesProvvigioni.Tooltip = ""
        Me.lbDesProvvigioni.UseMnemonic = False
        '
        'lbAutonomiContoTransito
        '
        Me.lbAutonomiContoTransito.AutoSize = True
        Me.lbAutonomiContoTransito.BackColor = System.Drawing.Color.Transparent
        Me.lbAutonomiContoTransito.Enabled = False
        Me.lbAutonomiContoTransito.Location = New System.Drawing.Point(5, 175)
        Me.lbAutonomiContoTransito.Name = "lbAutonomiContoTransito"
        Me.lbAutonomiContoTransito.NTSDbField = ""
        Me.lbAutonomiContoTransito.Size = New System.Drawing.Size(131, 13)
        Me.lbAutonomiContoTransito.TabIndex = 134
        Me.lbAutonomiContoTransito.Text = "C/transito riten. autonomi"
        Me.lbAutonomiContoTransito.Tooltip = ""
        Me.lbAutonomiContoTransito.UseMnemonic = False
        '
        'lbDesAutonomi
        '
        Me.lbDesAutonomi.BackColor = System.Drawing.Color.Transparent
        Me.lbDesAutonomi.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDesAutonomi.Location = New System.Drawing.Point(184, 58)
        Me.lbDesAutonomi.Name = "lbDesAutonomi"
        Me.lbDesAutonomi.NTSDbField = ""
        Me.lbDesAutonomi.Size = New System.Drawing.Size(324, 20)
        Me.lbDesAutonomi.TabIndex = 134
        Me.lbDesAutonomi.Tooltip = ""
        Me.lbDesAutonomi.UseMnemonic = False
        '
        'lbAutonomi
        '
        Me.lbAutonomi.AutoSize = True
        Me.lbAutonomi.BackColor = System.Drawing.Color.Transparent
        Me.lbAutonomi.Location = New System.Drawing.Point(5, 61)
        Me.lbAutonomi.Name = "lbAutonomi"
        Me.lbAutonomi.NTSDbField = ""
        Me.lbAutonomi.Size = New System.Drawing.Size(52, 13)
        Me.lbAutonomi.TabIndex = 134
        Me.lbAutonomi.Text = "Autonomi"
        Me.lbAutonomi.Tooltip = ""
        Me.lbAutonomi.UseMnemonic = False
        '
        'lbContoTransitoRitenute
        '
        Me.lbContoTransitoRitenute.BackColor = System.Drawing.Color.Transparent
        Me.lbContoTransitoRitenute.Location = New System.Drawing.Point(26, 135)
        Me.lbContoTransitoRitenute.Name = "lbContoTransitoRitenute"
        Me.lbContoTransitoRitenute.NTSDbField = ""
        Me.lbContoTransitoRitenute.Size = New System.Drawing.Size(481, 31)
        Me.lbContoTransitoRitenute.TabIndex = 1
        Me.lbContoTransitoRitenute.Text = "Indicare i conti 'c/transito ritenute' da usare a fronte di pagamento di fatture di percipienti con ritenuta rilevata al momento della fattura su  'c/transito ritenute' anzichè 'erario c/ritenute'."
        Me.lbContoTransitoRitenute.Tooltip = ""
        Me.lbContoTransitoRitenute.UseMnemonic = False
        '
        'lbInfoRite
        '
        Me.lbInfoRite.BackColor = System.Drawing.Color.Transparent
        Me.lbInfoRite.Location = New System.Drawing.Point(5, 24)
        Me.lbInfoRite.Name = "lbInfoRite"
        Me.lbInfoRite.NTSDbField = ""
        Me.lbInfoRite.Size = New System.Drawing.Size(443, 31)
        Me.lbInfoRite.TabIndex = 1
        Me.lbInfoRite.Text = "Indicare i conti 'erario c/ritenute' da usare a fronte di pagamento di fatture di percipienti di professionisti e agenti con ritenuta rilevata al momento del pagamento"
        Me.lbInfoRite.Tooltip = ""
        Me.lbInfoRite.UseMnemonic = False
        '
        'NtsTabPage4
        '
        Me.NtsTabPage4.AllowDrop = True
        Me.NtsTabPage4.Controls.Add(Me.pn4)
        Me.NtsTabPage4.Enable = True
        Me.NtsTabPage4.Name = "NtsTabPage4"
        Me.NtsTabPage4.Size = New System.Drawing.Size(531, 451)
        Me.NtsTabPage4.Text = "4 - Import insoluti"
        '
        'pn4
        '
        Me.pn4.AllowDrop = True
        Me.pn4.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pn4.Appearance.Options.UseBackColor = True
        Me.pn4.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pn4.Controls.Add(Me.edContoBancaInso)
        Me.pn4.Controls.Add(Me.lbContoBancaInsoInfo)
        Me.pn4.Controls.Add(Me.lbContoBancaInso)
        Me.pn4.Controls.Add(Me.lbContoBancaInsoDes)
        Me.pn4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn4.Location = New System.Drawing.Point(0, 0)
        Me.pn4.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pn4.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pn4.Name = "pn4"
        Me.pn4.NTSActiveTrasparency = True
        Me.pn4.Size = New System.Drawing.Size(531, 451)
        Me.pn4.TabIndex = 2
        Me.pn4.Text = "NtsPanel3"
        '
        'edContoBancaInso
        '
        Me.edContoBancaInso.Cursor = System.Windows.Forms.Cursors.Hand
        Me.edContoBancaInso.EditValue = "0"
        Me.edContoBancaInso.Location = New System.Drawing.Point(87, 38)
        Me.edContoBancaInso.Name = "edContoBancaInso"
        Me.edContoBancaInso.NTSDbField = ""
        Me.edContoBancaInso.NTSFormat = "0"
        Me.edContoBancaInso.NTSForzaVisZoom = False
        Me.edContoBancaInso.NTSOldValue = ""
        Me.edContoBancaInso.Properties.Appearance.Options.UseTextOptions = True
        Me.edContoBancaInso.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edContoBancaInso.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edContoBancaInso.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edContoBancaInso.Properties.AutoHeight = False
        Me.edContoBancaInso.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edContoBancaInso.Properties.MaxLength = 65536
        Me.edContoBancaInso.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edContoBancaInso.Size = New System.Drawing.Size(100, 20)
        Me.edContoBancaInso.TabIndex = 135
        '
        'lbContoBancaInsoInfo
        '
        Me.lbContoBancaInsoInfo.AutoSize = True
        Me.lbContoBancaInsoInfo.BackColor = System.Drawing.Color.Transparent
        Me.lbContoBancaInsoInfo.Location = New System.Drawing.Point(13, 7)
        Me.lbContoBancaInsoInfo.Name = "lbContoBancaInsoInfo"
        Me.lbContoBancaInsoInfo.NTSDbField = ""
        Me.lbContoBancaInsoInfo.Size = New System.Drawing.Size(459, 26)
        Me.lbContoBancaInsoInfo.TabIndex = 134
        Me.lbContoBancaInsoInfo.Text = "Specificare il conto da attribuire in automatico in fase di import insoluti nel campo 'Conto banca'" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "della gestione insoluti. Se indicato la form della gestione insoluti non verrà mostrata."
        Me.lbContoBancaInsoInfo.Tooltip = ""
        Me.lbContoBancaInsoInfo.UseMnemonic = False
        '
        'lbContoBancaInso
        '
        Me.lbContoBancaInso.AutoSize = True
        Me.lbContoBancaInso.BackColor = System.Drawing.Color.Transparent
        Me.lbContoBancaInso.Location = New System.Drawing.Point(13, 41)
        Me.lbContoBancaInso.Name = "lbContoBancaInso"
        Me.lbContoBancaInso.NTSDbField = ""
        Me.lbContoBancaInso.Size = New System.Drawing.Size(68, 13)
        Me.lbContoBancaInso.TabIndex = 134
        Me.lbContoBancaInso.Text = "Conto banca"
        Me.lbContoBancaInso.Tooltip = ""
        Me.lbContoBancaInso.UseMnemonic = False
        '
        'lbContoBancaInsoDes
        '
        Me.lbContoBancaInsoDes.BackColor = System.Drawing.Color.Transparent
        Me.lbContoBancaInsoDes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbContoBancaInsoDes.Location = New System.Drawing.Point(193, 38)
        Me.lbContoBancaInsoDes.Name = "lbContoBancaInsoDes"
        Me.lbContoBancaInsoDes.NTSDbField = ""
        Me.lbContoBancaInsoDes.Size = New System.Drawing.Size(323, 20)
        Me.lbContoBancaInsoDes.TabIndex = 134
        Me.lbContoBancaInsoDes.Tooltip = ""
        Me.lbContoBancaInsoDes.UseMnemonic = False
        '
        'ckEsportaNumCommessa
        '
        Me.ckEsportaNumCommessa.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckEsportaNumCommessa.Location = New System.Drawing.Point(10, 220)
        Me.ckEsportaNumCommessa.Name = "ckEsportaNumCommessa"
        Me.ckEsportaNumCommessa.NTSCheckValue = "S"
        Me.ckEsportaNumCommessa.NTSUnCheckValue = "N"
        Me.ckEsportaNumCommessa.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckEsportaNumCommessa.Properties.Appearance.Options.UseBackColor = True
        Me.ckEsportaNumCommessa.Properties.AutoHeight = False
        Me.ckEsportaNumCommessa.Properties.Caption = "Integra il tracciato export scadenze di tipo RID con il numero di commessa"
        Me.ckEsportaNumCommessa.Size = New System.Drawing.Size(496, 45)
        Me.ckEsportaNumCommessa.TabIndex = 138
        '
        'FRMTXOPZI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(644, 487)
        Me.Controls.Add(Me.pnOpzi)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "FRMTXOPZI"
        Me.Text = "OPZIONI"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpzi.ResumeLayout(False)
        CType(Me.NtsTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabControl1.ResumeLayout(False)
        Me.NtsTabPage1.ResumeLayout(False)
        CType(Me.pn1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn1.ResumeLayout(False)
        CType(Me.fmDitta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmDitta.ResumeLayout(False)
        Me.fmDitta.PerformLayout()
        CType(Me.edDittaDocFinanceValue.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage2.ResumeLayout(False)
        CType(Me.pn2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn2.ResumeLayout(False)
        Me.pn2.PerformLayout()
        CType(Me.ckRiportaDescrScadenSuNote.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSepa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edNoteContoEff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckExportAncheContoEffetti.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optContoEffettiDaPersCG.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optContoEffettiDaContropScaden.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage3.ResumeLayout(False)
        CType(Me.pn3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn3.ResumeLayout(False)
        CType(Me.fmAnalitica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAnalitica.ResumeLayout(False)
        Me.fmAnalitica.PerformLayout()
        CType(Me.edCommessaAutoCA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmIVAEsigDiff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmIVAEsigDiff.ResumeLayout(False)
        Me.fmIVAEsigDiff.PerformLayout()
        CType(Me.edIvaEsigDiffContoStorno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIvaEsigDiff.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmRite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmRite.ResumeLayout(False)
        Me.fmRite.PerformLayout()
        CType(Me.ckContoTransitoRitenute.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProvvigioniContoTransito.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProvvigioni.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAutonomiContoTransito.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAutonomi.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NtsTabPage4.ResumeLayout(False)
        CType(Me.pn4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pn4.ResumeLayout(False)
        Me.pn4.PerformLayout()
        CType(Me.edContoBancaInso.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckEsportaNumCommessa.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents cmdOk As NTSButton
    Public WithEvents pnOpzi As NTSPanel
    Public WithEvents fmRite As NTSGroupBox
    Public WithEvents lbInfoRite As NTSLabel
    Public WithEvents lbProvvigioni As NTSLabel
    Public WithEvents lbAutonomi As NTSLabel
    Public WithEvents edProvvigioni As NTSTextBoxNum
    Public WithEvents edAutonomi As NTSTextBoxNum
    Public WithEvents lbDesAutonomi As NTSLabel
    Public WithEvents lbDesProvvigioni As NTSLabel
    Public WithEvents fmDitta As NTSGroupBox
    Public WithEvents edDittaDocFinanceValue As NTSTextBoxStr
    Public WithEvents NtsLabel5 As NTSLabel
    Public WithEvents lbDittaCorrenteValue As NTSLabel
    Public WithEvents lbDittaDocFinance As NTSLabel
    Public WithEvents lbDittaCorrente As NTSLabel
    Public WithEvents ckSepa As NTSCheckBox
    Public WithEvents ckExportAncheContoEffetti As NTSCheckBox
    Public WithEvents optContoEffettiDaContropScaden As NTSRadioButton
    Public WithEvents optContoEffettiDaPersCG As NTSRadioButton
    Public WithEvents edNoteContoEff As NTSTextBoxStr
    Public WithEvents lbNoteContoEff As NTSLabel
    Public WithEvents edIvaEsigDiff As NTSTextBoxNum
    Public WithEvents lbIvaEsigDiff As NTSLabel
    Public WithEvents lbIvaEsigDiffDes As NTSLabel
    Public WithEvents NtsTabControl1 As NTSTabControl
    Public WithEvents NtsTabPage1 As NTSTabPage
    Public WithEvents NtsTabPage3 As NTSTabPage
    Public WithEvents pn3 As NTSPanel
    Public WithEvents pn1 As NTSPanel
    Public WithEvents NtsTabPage2 As NTSTabPage
    Public WithEvents pn2 As NTSPanel
    Public WithEvents edProvvigioniContoTransito As NTSTextBoxNum
    Public WithEvents edAutonomiContoTransito As NTSTextBoxNum
    Public WithEvents lbProvvigioniContoTransito As NTSLabel
    Public WithEvents lbDesProvvigioniContoTransito As NTSLabel
    Public WithEvents lbDesAutonomiContoTransito As NTSLabel
    Public WithEvents lbAutonomiContoTransito As NTSLabel
    Public WithEvents lbContoTransitoRitenute As NTSLabel
    Public WithEvents ckContoTransitoRitenute As NTSCheckBox
    Public WithEvents ckRiportaDescrScadenSuNote As NTSCheckBox
    Public WithEvents NtsTabPage4 As NTSTabPage
    Public WithEvents pn4 As NTSPanel
    Public WithEvents edContoBancaInso As NTSTextBoxNum
    Public WithEvents lbContoBancaInso As NTSLabel
    Public WithEvents lbContoBancaInsoDes As NTSLabel
    Public WithEvents lbContoBancaInsoInfo As NTSLabel
    Public WithEvents fmIVAEsigDiff As NTSGroupBox
    Public WithEvents edIvaEsigDiffContoStorno As NTSTextBoxNum
    Public WithEvents lbIvaEsigDiffDesContoStorno As NTSLabel
    Public WithEvents lbIvaEsigDiffContoStornoInfo As NTSLabel
    Public WithEvents lbIvaEsigDiffContoStorno As NTSLabel
    Public WithEvents fmAnalitica As NTSGroupBox
    Public WithEvents lbCommessaAutoCA As NTSLabel
    Public WithEvents edCommessaAutoCA As NTSTextBoxNum
    Public WithEvents lbCommessaAutoCADes As NTSLabel
    Public WithEvents lbCommessaAutoCAInfo As NTSLabel
    Public WithEvents ckEsportaNumCommessa As NTSCheckBox
End Class
