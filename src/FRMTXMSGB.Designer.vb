Partial Class FRMTXMSGB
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

    Public WithEvents pnOpzi As SytaVan.NTSPanel
    Public WithEvents mbLog As SytaVan.NTSMemoBox

    Public Sub InitializeComponent()
        Me.pnOpzi = New NTSPanel
        Me.mbLog = New NTSMemoBox

        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnOpzi.SuspendLayout()
        CType(Me.mbLog.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'pnOpzi
        '
        Me.pnOpzi.AllowDrop = True
        Me.pnOpzi.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnOpzi.Appearance.Options.UseBackColor = True
        Me.pnOpzi.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnOpzi.Controls.Add(Me.mbLog)
        Me.pnOpzi.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnOpzi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnOpzi.Location = New System.Drawing.Point(0, 0)
        Me.pnOpzi.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnOpzi.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnOpzi.Name = "pnOpzi"
        Me.pnOpzi.NTSActiveTrasparency = True
        Me.pnOpzi.Size = New System.Drawing.Size(626, 266)
        Me.pnOpzi.TabIndex = 4
        Me.pnOpzi.Text = "NtsPanel1"
        '
        'mbLog
        '
        Me.mbLog.Cursor = System.Windows.Forms.Cursors.Default
        Me.mbLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mbLog.Location = New System.Drawing.Point(0, 0)
        Me.mbLog.Name = "mbLog"
        Me.mbLog.NTSDbField = ""
        Me.mbLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mbLog.Size = New System.Drawing.Size(626, 266)
        Me.mbLog.TabIndex = 0
        '
        'FRMTXMSGB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(626, 266)
        Me.Controls.Add(Me.pnOpzi)
        Me.Name = "FRMTXMSGB"
        Me.Text = "MESSAGGI DALL'ELABORAZIONE"
        CType(Me.dttSmartArt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnOpzi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnOpzi.ResumeLayout(False)
        CType(Me.mbLog.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
