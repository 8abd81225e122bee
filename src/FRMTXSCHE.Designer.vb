Partial Class FRMTXSCHE
#Region " Codice generato da Progettazione Windows Form "

    'Necessario per la Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdConferma As SytaVan.NTSButton
    Public WithEvents pnOpzi As SytaVan.NTSPanel
    Public WithEvents lbOperazione As SytaVan.NTSLabel
    Public WithEvents ckExportPDC As NTSCheckBox
    Public WithEvents ckExportSCA As NTSCheckBox

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Public Sub InitializeComponent()
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdConferma = New SytaVan.NTSButton
        Me.pnOpzi = New SytaVan.NTSPanel
        Me.lbOperazione = New SytaVan.NTSLabel
        Me.ckExportSCA = New NTSCheckBox
        Me.ckExportPDC = New NTSCheckBox
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnOpzi.SuspendLayout()
        CType(Me.ckExportSCA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckExportPDC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.cmdAnnulla.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(258, 98)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 22)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'cmdConferma
        '
        Me.cmdConferma.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right)
        Me.cmdConferma.ImageText = ""
        Me.cmdConferma.Location = New System.Drawing.Point(169, 98)
        Me.cmdConferma.Name = "cmdConferma"
        Me.cmdConferma.Size = New System.Drawing.Size(83, 22)
        Me.cmdConferma.TabIndex = 2
        Me.cmdConferma.Text = "&Conferma"
        '
        'pnOpzi
        '
        Me.pnOpzi.AllowDrop = True
        Me.pnOpzi.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnOpzi.Appearance.Options.UseBackColor = True
        Me.pnOpzi.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnOpzi.Controls.Add(Me.ckExportPDC)
        Me.pnOpzi.Controls.Add(Me.ckExportSCA)
        Me.pnOpzi.Controls.Add(Me.lbOperazione)
        Me.pnOpzi.Controls.Add(Me.cmdConferma)
        Me.pnOpzi.Controls.Add(Me.cmdAnnulla)
        Me.pnOpzi.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnOpzi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnOpzi.Location = New System.Drawing.Point(0, 0)
        Me.pnOpzi.Name = "pnOpzi"
        Me.pnOpzi.NTSActiveTrasparency = True
        Me.pnOpzi.Size = New System.Drawing.Size(353, 129)
        Me.pnOpzi.TabIndex = 4
        Me.pnOpzi.Text = "SolnonexPanel1"
        '
        'lbOperazione
        '
        Me.lbOperazione.AutoSize = True
        Me.lbOperazione.BackColor = System.Drawing.Color.Transparent
        Me.lbOperazione.Location = New System.Drawing.Point(12, 9)
        Me.lbOperazione.Name = "lbOperazione"
        Me.lbOperazione.NTSDbField = ""
        Me.lbOperazione.Size = New System.Drawing.Size(199, 13)
        Me.lbOperazione.TabIndex = 1
        Me.lbOperazione.Text = "Selezionare le operazioni da schedulare:"
        Me.lbOperazione.Tooltip = ""
        Me.lbOperazione.UseMnemonic = False
        '
        'ckExportSCA
        '
        Me.ckExportSCA.EditValue = True
        Me.ckExportSCA.Location = New System.Drawing.Point(32, 63)
        Me.ckExportSCA.Name = "ckExportSCA"
        Me.ckExportSCA.NTSCheckValue = "S"
        Me.ckExportSCA.NTSUnCheckValue = "N"
        Me.ckExportSCA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckExportSCA.Properties.Appearance.Options.UseBackColor = True
        Me.ckExportSCA.Properties.Caption = "Esporta scadenze"
        Me.ckExportSCA.Size = New System.Drawing.Size(159, 19)
        Me.ckExportSCA.TabIndex = 4
        '
        'ckExportPDC
        '
        Me.ckExportPDC.EditValue = True
        Me.ckExportPDC.Location = New System.Drawing.Point(32, 38)
        Me.ckExportPDC.Name = "ckExportPDC"
        Me.ckExportPDC.NTSCheckValue = "S"
        Me.ckExportPDC.NTSUnCheckValue = "N"
        Me.ckExportPDC.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckExportPDC.Properties.Appearance.Options.UseBackColor = True
        Me.ckExportPDC.Properties.Caption = "Esporta piano dei conti"
        Me.ckExportPDC.Size = New System.Drawing.Size(159, 19)
        Me.ckExportPDC.TabIndex = 5
        '
        'FRMTXSCHE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(353, 129)
        Me.Controls.Add(Me.pnOpzi)
        Me.MaximizeBox = False
        Me.Name = "FRMTXSCHE"
        Me.Text = "GENERA SCHEDULAZIONE"
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpzi.ResumeLayout(False)
        Me.pnOpzi.PerformLayout()
        CType(Me.ckExportSCA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckExportPDC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
