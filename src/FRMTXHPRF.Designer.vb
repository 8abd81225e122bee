Partial Class FRMTXHPRF
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents pnGrid As SytaVan.NTSPanel
    Public WithEvents grFatt As SytaVan.NTSGrid
    Public WithEvents grvFatt As SytaVan.NTSGridView
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents lbConto As SytaVan.NTSLabel
    Public WithEvents lbDesconto As SytaVan.NTSLabel
    Public WithEvents lbImporto As SytaVan.NTSLabel
    Public WithEvents xx_datreg As SytaVan.NTSGridColumn
    Public WithEvents xx_numreg As SytaVan.NTSGridColumn
    Public WithEvents xx_riga As SytaVan.NTSGridColumn
    Public WithEvents xx_numdoc As SytaVan.NTSGridColumn
    Public WithEvents xx_datdoc As SytaVan.NTSGridColumn
    Public WithEvents xx_descr As SytaVan.NTSGridColumn
    Public WithEvents xx_totale As SytaVan.NTSGridColumn
    Public WithEvents xx_imposta As SytaVan.NTSGridColumn
    Public WithEvents xx_residuo As SytaVan.NTSGridColumn

    Public Sub InitializeComponent()
        Me.pnTop = New SytaVan.NTSPanel
        Me.pnGrid = New SytaVan.NTSPanel
        Me.grFatt = New SytaVan.NTSGrid
        Me.grvFatt = New SytaVan.NTSGridView
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.lbConto = New SytaVan.NTSLabel
        Me.lbDesconto = New SytaVan.NTSLabel
        Me.lbImporto = New SytaVan.NTSLabel
        Me.xx_datreg = New SytaVan.NTSGridColumn
        Me.xx_numreg = New SytaVan.NTSGridColumn
        Me.xx_riga = New SytaVan.NTSGridColumn
        Me.xx_numdoc = New SytaVan.NTSGridColumn
        Me.xx_datdoc = New SytaVan.NTSGridColumn
        Me.xx_descr = New SytaVan.NTSGridColumn
        Me.xx_totale = New SytaVan.NTSGridColumn
        Me.xx_imposta = New SytaVan.NTSGridColumn
        Me.xx_residuo = New SytaVan.NTSGridColumn
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grFatt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbConto)
        Me.pnTop.Controls.Add(Me.lbDesconto)
        Me.pnTop.Controls.Add(Me.lbImporto)
        Me.pnTop.Controls.Add(Me.cmdOk)
        Me.pnTop.Controls.Add(Me.cmdAnnulla)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(784, 52)
        Me.pnTop.TabIndex = 0
        '
        'lbConto
        '
        Me.lbConto.AutoSize = True
        Me.lbConto.BackColor = System.Drawing.Color.Transparent
        Me.lbConto.Location = New System.Drawing.Point(8, 8)
        Me.lbConto.Name = "lbConto"
        Me.lbConto.NTSDbField = ""
        Me.lbConto.Size = New System.Drawing.Size(60, 13)
        Me.lbConto.TabIndex = 3
        Me.lbConto.Text = ""
        Me.lbConto.Tooltip = ""
        '
        'lbDesconto
        '
        Me.lbDesconto.AutoSize = True
        Me.lbDesconto.BackColor = System.Drawing.Color.Transparent
        Me.lbDesconto.Location = New System.Drawing.Point(100, 8)
        Me.lbDesconto.Name = "lbDesconto"
        Me.lbDesconto.NTSDbField = ""
        Me.lbDesconto.Size = New System.Drawing.Size(300, 13)
        Me.lbDesconto.TabIndex = 4
        Me.lbDesconto.Text = ""
        Me.lbDesconto.Tooltip = ""
        '
        'lbImporto
        '
        Me.lbImporto.AutoSize = True
        Me.lbImporto.BackColor = System.Drawing.Color.Transparent
        Me.lbImporto.Location = New System.Drawing.Point(8, 30)
        Me.lbImporto.Name = "lbImporto"
        Me.lbImporto.NTSDbField = ""
        Me.lbImporto.Size = New System.Drawing.Size(120, 13)
        Me.lbImporto.TabIndex = 5
        Me.lbImporto.Text = ""
        Me.lbImporto.Tooltip = ""
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.ImagePath = ""
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(689, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.NTSContextMenu = Nothing
        Me.cmdOk.Size = New System.Drawing.Size(83, 22)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "&Conferma"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImagePath = ""
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(689, 28)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.NTSContextMenu = Nothing
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 22)
        Me.cmdAnnulla.TabIndex = 2
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'pnGrid
        '
        Me.pnGrid.AllowDrop = True
        Me.pnGrid.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGrid.Controls.Add(Me.grFatt)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(784, 248)
        Me.pnGrid.TabIndex = 1
        '
        'grFatt
        '
        Me.grFatt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grFatt.MainView = Me.grvFatt
        Me.grFatt.Name = "grFatt"
        Me.grFatt.TabIndex = 0
        '
        'grvFatt
        '
        Me.grvFatt.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_datreg, Me.xx_numreg, Me.xx_riga, Me.xx_numdoc, Me.xx_datdoc, Me.xx_descr, Me.xx_totale, Me.xx_imposta, Me.xx_residuo})
        Me.grvFatt.Enabled = True
        Me.grvFatt.Name = "grvFatt"
        '
        'xx_datreg
        '
        Me.xx_datreg.Caption = "Data reg."
        Me.xx_datreg.Enabled = False
        Me.xx_datreg.FieldName = "xx_datreg"
        Me.xx_datreg.Name = "xx_datreg"
        Me.xx_datreg.Visible = True
        '
        'xx_numreg
        '
        Me.xx_numreg.Caption = "Num. reg."
        Me.xx_numreg.Enabled = False
        Me.xx_numreg.FieldName = "xx_numreg"
        Me.xx_numreg.Name = "xx_numreg"
        Me.xx_numreg.Visible = True
        '
        'xx_riga
        '
        Me.xx_riga.Caption = "Riga"
        Me.xx_riga.Enabled = False
        Me.xx_riga.FieldName = "xx_riga"
        Me.xx_riga.Name = "xx_riga"
        Me.xx_riga.Visible = True
        '
        'xx_numdoc
        '
        Me.xx_numdoc.Caption = "Num. doc."
        Me.xx_numdoc.Enabled = False
        Me.xx_numdoc.FieldName = "xx_numdoc"
        Me.xx_numdoc.Name = "xx_numdoc"
        Me.xx_numdoc.Visible = True
        '
        'xx_datdoc
        '
        Me.xx_datdoc.Caption = "Data doc."
        Me.xx_datdoc.Enabled = False
        Me.xx_datdoc.FieldName = "xx_datdoc"
        Me.xx_datdoc.Name = "xx_datdoc"
        Me.xx_datdoc.Visible = True
        '
        'xx_descr
        '
        Me.xx_descr.Caption = "Descrizione"
        Me.xx_descr.Enabled = False
        Me.xx_descr.FieldName = "xx_descr"
        Me.xx_descr.Name = "xx_descr"
        Me.xx_descr.Visible = True
        '
        'xx_totale
        '
        Me.xx_totale.Caption = "Totale"
        Me.xx_totale.Enabled = False
        Me.xx_totale.FieldName = "xx_totale"
        Me.xx_totale.Name = "xx_totale"
        Me.xx_totale.Visible = True
        '
        'xx_imposta
        '
        Me.xx_imposta.Caption = "Ritenuta"
        Me.xx_imposta.Enabled = False
        Me.xx_imposta.FieldName = "xx_imposta"
        Me.xx_imposta.Name = "xx_imposta"
        Me.xx_imposta.Visible = True
        '
        'xx_residuo
        '
        Me.xx_residuo.Caption = "Da saldare"
        Me.xx_residuo.Enabled = False
        Me.xx_residuo.FieldName = "xx_residuo"
        Me.xx_residuo.Name = "xx_residuo"
        Me.xx_residuo.Visible = True
        '
        'FRMTXHPRF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(784, 300)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnTop)
        Me.Name = "FRMTXHPRF"
        Me.Text = "ELENCO FATTURE APERTE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grFatt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
