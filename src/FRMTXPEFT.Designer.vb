Partial Class FRMTXPEFT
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
    Public WithEvents grRite As SytaVan.NTSGrid
    Public WithEvents grvRite As SytaVan.NTSGridView
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents lbDesconto As SytaVan.NTSLabel
    Public WithEvents lbRegistrazione As SytaVan.NTSLabel
    Public WithEvents rt_importo As SytaVan.NTSGridColumn
    Public WithEvents rt_altriprev As SytaVan.NTSGridColumn
    Public WithEvents rt_prritper As SytaVan.NTSGridColumn

    Public Sub InitializeComponent()
        Me.pnTop = New SytaVan.NTSPanel
        Me.pnGrid = New SytaVan.NTSPanel
        Me.grRite = New SytaVan.NTSGrid
        Me.grvRite = New SytaVan.NTSGridView
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.lbDesconto = New SytaVan.NTSLabel
        Me.lbRegistrazione = New SytaVan.NTSLabel
        Me.rt_importo = New SytaVan.NTSGridColumn
        Me.rt_altriprev = New SytaVan.NTSGridColumn
        Me.rt_prritper = New SytaVan.NTSGridColumn
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grRite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTop.Controls.Add(Me.lbDesconto)
        Me.pnTop.Controls.Add(Me.lbRegistrazione)
        Me.pnTop.Controls.Add(Me.cmdOk)
        Me.pnTop.Controls.Add(Me.cmdAnnulla)
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(0, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(584, 52)
        Me.pnTop.TabIndex = 0
        '
        'lbDesconto
        '
        Me.lbDesconto.AutoSize = True
        Me.lbDesconto.BackColor = System.Drawing.Color.Transparent
        Me.lbDesconto.Location = New System.Drawing.Point(8, 8)
        Me.lbDesconto.Name = "lbDesconto"
        Me.lbDesconto.NTSDbField = ""
        Me.lbDesconto.Size = New System.Drawing.Size(300, 13)
        Me.lbDesconto.TabIndex = 3
        Me.lbDesconto.Text = ""
        Me.lbDesconto.Tooltip = ""
        '
        'lbRegistrazione
        '
        Me.lbRegistrazione.AutoSize = True
        Me.lbRegistrazione.BackColor = System.Drawing.Color.Transparent
        Me.lbRegistrazione.Location = New System.Drawing.Point(8, 30)
        Me.lbRegistrazione.Name = "lbRegistrazione"
        Me.lbRegistrazione.NTSDbField = ""
        Me.lbRegistrazione.Size = New System.Drawing.Size(300, 13)
        Me.lbRegistrazione.TabIndex = 4
        Me.lbRegistrazione.Text = ""
        Me.lbRegistrazione.Tooltip = ""
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.ImagePath = ""
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(489, 4)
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
        Me.cmdAnnulla.Location = New System.Drawing.Point(489, 28)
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
        Me.pnGrid.Controls.Add(Me.grRite)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.NTSActiveTrasparency = True
        Me.pnGrid.Size = New System.Drawing.Size(584, 248)
        Me.pnGrid.TabIndex = 1
        '
        'grRite
        '
        Me.grRite.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grRite.MainView = Me.grvRite
        Me.grRite.Name = "grRite"
        Me.grRite.TabIndex = 0
        '
        'grvRite
        '
        Me.grvRite.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.rt_importo, Me.rt_altriprev, Me.rt_prritper})
        Me.grvRite.Enabled = True
        Me.grvRite.Name = "grvRite"
        '
        'rt_importo
        '
        Me.rt_importo.Caption = "Ritenuta"
        Me.rt_importo.Enabled = False
        Me.rt_importo.FieldName = "rt_importo"
        Me.rt_importo.Name = "rt_importo"
        Me.rt_importo.Visible = True
        '
        'rt_altriprev
        '
        Me.rt_altriprev.Caption = "Altri contributi previdenziali"
        Me.rt_altriprev.Enabled = False
        Me.rt_altriprev.FieldName = "rt_altriprev"
        Me.rt_altriprev.Name = "rt_altriprev"
        Me.rt_altriprev.Visible = True
        '
        'rt_prritper
        '
        Me.rt_prritper.Caption = "Contributo prev. a carico percipiente"
        Me.rt_prritper.Enabled = False
        Me.rt_prritper.FieldName = "rt_prritper"
        Me.rt_prritper.Name = "rt_prritper"
        Me.rt_prritper.Visible = True
        '
        'FRMTXPEFT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(584, 300)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnTop)
        Me.Name = "FRMTXPEFT"
        Me.Text = "RITENUTE DEL PAGAMENTO"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        Me.pnTop.PerformLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grRite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
