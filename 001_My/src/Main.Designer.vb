<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ms = New System.Windows.Forms.MenuStrip
        Me.tsmiNewLabel = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLabelsManager = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiNewEvent = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTableView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiLang = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiExit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiEN = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDE = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiES = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiNL = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPT_BR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSL = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTR = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiRU = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiSC = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiTC = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiPL = New System.Windows.Forms.ToolStripMenuItem
        Me.cms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDuplicate = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmiFullScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.flp = New System.Windows.Forms.FlowLayoutPanel
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.ms.SuspendLayout()
        Me.cms.SuspendLayout()
        Me.SuspendLayout()
        '
        'ms
        '
        Me.ms.BackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.ms.ForeColor = System.Drawing.Color.White
        Me.ms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiNewLabel, Me.tsmiLabelsManager, Me.tsmiNewEvent, Me.tsmiTableView, Me.tsmiOptions, Me.tsmiLang, Me.tsmiUpdate, Me.tsmiAbout, Me.tsmiExit})
        Me.ms.Location = New System.Drawing.Point(0, 0)
        Me.ms.Name = "ms"
        Me.ms.Size = New System.Drawing.Size(846, 25)
        Me.ms.TabIndex = 0
        '
        'tsmiNewLabel
        '
        Me.tsmiNewLabel.AccessibleDescription = "new_label"
        Me.tsmiNewLabel.Name = "tsmiNewLabel"
        Me.tsmiNewLabel.Text = "new_label"
        '
        'tsmiLabelsManager
        '
        Me.tsmiLabelsManager.AccessibleDescription = "labels_manager"
        Me.tsmiLabelsManager.Name = "tsmiLabelsManager"
        Me.tsmiLabelsManager.Text = "labels_manager"
        '
        'tsmiNewEvent
        '
        Me.tsmiNewEvent.AccessibleDescription = "new_event"
        Me.tsmiNewEvent.Name = "tsmiNewEvent"
        Me.tsmiNewEvent.Text = "new_event"
        '
        'tsmiTableView
        '
        Me.tsmiTableView.AccessibleDescription = "table_view"
        Me.tsmiTableView.Name = "tsmiTableView"
        Me.tsmiTableView.Text = "table_view"
        '
        'tsmiOptions
        '
        Me.tsmiOptions.AccessibleDescription = "options"
        Me.tsmiOptions.Name = "tsmiOptions"
        Me.tsmiOptions.Text = "options"
        '
        'tsmiLang
        '
        Me.tsmiLang.AccessibleDescription = "language"
        Me.tsmiLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEN, Me.tsmiDE, Me.tsmiES, Me.tsmiFR, Me.tsmiNL, Me.tsmiPT_BR, Me.tsmiSL, Me.tsmiTR, Me.tsmiRU, Me.tsmiSC, Me.tsmiTC, Me.tsmiPL})
        Me.tsmiLang.Name = "tsmiLang"
        Me.tsmiLang.Text = "language"
        '
        'tsmiUpdate
        '
        Me.tsmiUpdate.AccessibleDescription = "check_update"
        Me.tsmiUpdate.Name = "tsmiUpdate"
        Me.tsmiUpdate.Text = "check_update"
        '
        'tsmiAbout
        '
        Me.tsmiAbout.AccessibleDescription = "about_menu"
        Me.tsmiAbout.Name = "tsmiAbout"
        Me.tsmiAbout.Text = "about_menu"
        '
        'tsmiExit
        '
        Me.tsmiExit.AccessibleDescription = "exit"
        Me.tsmiExit.Name = "tsmiExit"
        Me.tsmiExit.Text = "exit"
        '
        'tsmiEN
        '
        Me.tsmiEN.Name = "tsmiEN"
        Me.tsmiEN.Tag = "en"
        Me.tsmiEN.Text = Declarer.EN
        '
        'tsmiDE
        '
        Me.tsmiDE.Name = "tsmiDE"
        Me.tsmiDE.Tag = "de"
        Me.tsmiDE.Text = Declarer.DE
        '
        'tsmiES
        '
        Me.tsmiES.Name = "tsmiES"
        Me.tsmiES.Tag = "es"
        Me.tsmiES.Text = Declarer.ES
        '
        'tsmiFR
        '
        Me.tsmiFR.Name = "tsmiFR"
        Me.tsmiFR.Tag = "fr"
        Me.tsmiFR.Text = Declarer.FR
        '
        'tsmiNL
        '
        Me.tsmiNL.Name = "tsmiNL"
        Me.tsmiNL.Tag = "nl"
        Me.tsmiNL.Text = Declarer.NL
        '
        'tsmiPT_BR
        '
        Me.tsmiPT_BR.Name = "tsmiPT_BR"
        Me.tsmiPT_BR.Tag = "pt_br"
        Me.tsmiPT_BR.Text = Declarer.PT_BR
        '
        'tsmiSL
        '
        Me.tsmiSL.Name = "tsmiSL"
        Me.tsmiSL.Tag = "sl"
        Me.tsmiSL.Text = Declarer.SL
        '
        'tsmiTR
        '
        Me.tsmiTR.Name = "tsmiTR"
        Me.tsmiTR.Tag = "tr"
        Me.tsmiTR.Text = Declarer.TR
        '
        'tsmiRU
        '
        Me.tsmiRU.Name = "tsmiRU"
        Me.tsmiRU.Tag = "ru"
        Me.tsmiRU.Text = Declarer.RU
        '
        'tsmiSC
        '
        Me.tsmiSC.Name = "tsmiSC"
        Me.tsmiSC.Tag = "sc"
        Me.tsmiSC.Text = Declarer.SC
        '
        'tsmiTC
        '
        Me.tsmiTC.Name = "tsmiTC"
        Me.tsmiTC.Tag = "tc"
        Me.tsmiTC.Text = Declarer.TC
        '
        'tsmiPL
        '
        Me.tsmiPL.Name = "tsmiPL"
        Me.tsmiPL.Tag = "pl"
        Me.tsmiPL.Text = Declarer.PL
        '
        'cms
        '
        Me.cms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEdit, Me.tsmiDuplicate, Me.tsmiDelete, Me.tsmiFullScreen})
        Me.cms.Name = "cms"
        '
        'tsmiEdit
        '
        Me.tsmiEdit.AccessibleDescription = "edit"
        Me.tsmiEdit.Name = "tsmiEdit"
        Me.tsmiEdit.Text = "edit"
        '
        'tsmiDuplicate
        '
        Me.tsmiDuplicate.AccessibleDescription = "duplicate"
        Me.tsmiDuplicate.Name = "tsmiDuplicate"
        Me.tsmiDuplicate.Text = "duplicate"
        '
        'tsmiDelete
        '
        Me.tsmiDelete.AccessibleDescription = "delete"
        Me.tsmiDelete.Name = "tsmiDelete"
        Me.tsmiDelete.Text = "delete"
        '
        'tsmiFullScreen
        '
        Me.tsmiFullScreen.AccessibleDescription = "full_screen"
        Me.tsmiFullScreen.Name = "tsmiFullScreen"
        Me.tsmiFullScreen.Text = "full_screen"
        '
        'flp
        '
        Me.flp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.flp.AutoScroll = True
        Me.flp.Location = New System.Drawing.Point(0, 67)
        Me.flp.Name = "flp"
        Me.flp.Size = New System.Drawing.Size(846, 534)
        Me.flp.TabIndex = 1
        '
        't
        '
        Me.t.Interval = 1000
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(846, 601)
        Me.Controls.Add(Me.flp)
        Me.Controls.Add(Me.ms)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.MainMenuStrip = Me.ms
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Date Time Counter"
        Me.ms.ResumeLayout(False)
        Me.ms.PerformLayout()
        Me.cms.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ms As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiNewLabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLabelsManager As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNewEvent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTableView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiES As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiNL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPT_BR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiTC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiPL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDuplicate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiFullScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents flp As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents t As System.Windows.Forms.Timer
End Class
