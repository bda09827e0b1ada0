<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SingleEvent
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.p = New System.Windows.Forms.Panel
        Me.lVL = New System.Windows.Forms.Label
        Me.lHL = New System.Windows.Forms.Label
        Me.lTime = New System.Windows.Forms.Label
        Me.lEvent = New System.Windows.Forms.Label
        Me.lDate = New System.Windows.Forms.Label
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.bClose = New System.Windows.Forms.Button
        Me.p.SuspendLayout()
        Me.SuspendLayout()
        '
        'p
        '
        Me.p.Controls.Add(Me.lVL)
        Me.p.Controls.Add(Me.lHL)
        Me.p.Controls.Add(Me.lTime)
        Me.p.Controls.Add(Me.lEvent)
        Me.p.Controls.Add(Me.lDate)
        Me.p.Location = New System.Drawing.Point(26, 12)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(395, 337)
        Me.p.TabIndex = 42
        '
        'lVL
        '
        Me.lVL.Location = New System.Drawing.Point(133, 72)
        Me.lVL.Name = "lVL"
        Me.lVL.Size = New System.Drawing.Size(1, 1000)
        Me.lVL.TabIndex = 187
        '
        'lHL
        '
        Me.lHL.Location = New System.Drawing.Point(-20, 72)
        Me.lHL.Name = "lHL"
        Me.lHL.Size = New System.Drawing.Size(3000, 1)
        Me.lHL.TabIndex = 186
        '
        'lTime
        '
        Me.lTime.AutoSize = True
        Me.lTime.Location = New System.Drawing.Point(0, 48)
        Me.lTime.Name = "lTime"
        Me.lTime.Size = New System.Drawing.Size(34, 15)
        Me.lTime.TabIndex = 185
        Me.lTime.Text = "Time"
        Me.lTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lEvent
        '
        Me.lEvent.AccessibleDescription = ""
        Me.lEvent.AutoSize = True
        Me.lEvent.Location = New System.Drawing.Point(0, 2)
        Me.lEvent.Name = "lEvent"
        Me.lEvent.Size = New System.Drawing.Size(103, 15)
        Me.lEvent.TabIndex = 184
        Me.lEvent.Text = "This is a test event"
        Me.lEvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lDate
        '
        Me.lDate.AutoSize = True
        Me.lDate.Location = New System.Drawing.Point(0, 25)
        Me.lDate.Name = "lDate"
        Me.lDate.Size = New System.Drawing.Size(31, 15)
        Me.lDate.TabIndex = 184
        Me.lDate.Text = "Date"
        Me.lDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1000
        '
        'bClose
        '
        Me.bClose.AutoSize = True
        Me.bClose.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bClose.FlatAppearance.BorderSize = 0
        Me.bClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bClose.Image = Global.My.Resources.Resources.close48
        Me.bClose.Location = New System.Drawing.Point(350, 367)
        Me.bClose.Name = "bClose"
        Me.bClose.Size = New System.Drawing.Size(54, 54)
        Me.bClose.TabIndex = 43
        Me.bClose.UseVisualStyleBackColor = True
        '
        'SingleEvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.bClose)
        Me.Controls.Add(Me.p)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SingleEvent"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.p.ResumeLayout(False)
        Me.p.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents p As System.Windows.Forms.Panel
    Friend WithEvents lVL As System.Windows.Forms.Label
    Friend WithEvents lHL As System.Windows.Forms.Label
    Friend WithEvents lTime As System.Windows.Forms.Label
    Friend WithEvents lEvent As System.Windows.Forms.Label
    Friend WithEvents lDate As System.Windows.Forms.Label
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents t As System.Windows.Forms.Timer
    Friend WithEvents bClose As System.Windows.Forms.Button
End Class
