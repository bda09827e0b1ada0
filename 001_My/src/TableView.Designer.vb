<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableView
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
    Me.components = New System.ComponentModel.Container()
    Me.t = New System.Windows.Forms.Timer(Me.components)
    Me.chEvent = New System.Windows.Forms.ColumnHeader()
    Me.chType = New System.Windows.Forms.ColumnHeader()
    Me.chDT = New System.Windows.Forms.ColumnHeader()
    Me.chYears = New System.Windows.Forms.ColumnHeader()
    Me.chMonths = New System.Windows.Forms.ColumnHeader()
    Me.chWeeks = New System.Windows.Forms.ColumnHeader()
    Me.chDays = New System.Windows.Forms.ColumnHeader()
    Me.chHours = New System.Windows.Forms.ColumnHeader()
    Me.chMinutes = New System.Windows.Forms.ColumnHeader()
    Me.chSeconds = New System.Windows.Forms.ColumnHeader()
    Me.tlv = New BRIROVO.UIControl.TListView()
    Me.chLabel = New System.Windows.Forms.ColumnHeader()
    Me.chHideDT = New System.Windows.Forms.ColumnHeader()
    Me.lNow = New System.Windows.Forms.Label()
    Me.lExport = New System.Windows.Forms.Label()
    Me.lFind = New System.Windows.Forms.Label()
    Me.lDel = New System.Windows.Forms.Label()
    Me.lProgress = New System.Windows.Forms.Label()
    Me.SuspendLayout()
    '
    't
    '
    Me.t.Enabled = True
    Me.t.Interval = 1000
    '
    'chEvent
    '
    Me.chEvent.Tag = "event"
    Me.chEvent.Text = "Event"
    Me.chEvent.Width = 99
    '
    'chType
    '
    Me.chType.Tag = "type"
    Me.chType.Text = "Type"
    Me.chType.Width = 65
    '
    'chDT
    '
    Me.chDT.Tag = "dt"
    Me.chDT.Text = "Date & time"
    Me.chDT.Width = 250
    '
    'chYears
    '
    Me.chYears.Tag = "years1"
    Me.chYears.Text = "Years"
    Me.chYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chYears.Width = 50
    '
    'chMonths
    '
    Me.chMonths.Tag = "month1"
    Me.chMonths.Text = "Months"
    Me.chMonths.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chMonths.Width = 64
    '
    'chWeeks
    '
    Me.chWeeks.Tag = "weeks2"
    Me.chWeeks.Text = "Weeks"
    Me.chWeeks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chWeeks.Width = 73
    '
    'chDays
    '
    Me.chDays.Tag = "days2"
    Me.chDays.Text = "Days"
    Me.chDays.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'chHours
    '
    Me.chHours.Tag = "hours2"
    Me.chHours.Text = "Hours"
    Me.chHours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    '
    'chMinutes
    '
    Me.chMinutes.Tag = "mins3"
    Me.chMinutes.Text = "Minutes"
    Me.chMinutes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chMinutes.Width = 75
    '
    'chSeconds
    '
    Me.chSeconds.Tag = "secs1"
    Me.chSeconds.Text = "Seconds"
    Me.chSeconds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.chSeconds.Width = 90
    '
    'tlv
    '
    Me.tlv.BackColor = System.Drawing.Color.White
    Me.tlv.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chLabel, Me.chEvent, Me.chType, Me.chDT, Me.chYears, Me.chMonths, Me.chWeeks, Me.chDays, Me.chHours, Me.chMinutes, Me.chSeconds, Me.chHideDT})
    Me.tlv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
    Me.tlv.FullRowSelect = True
    Me.tlv.GridLines = True
    Me.tlv.HideSelection = False
    Me.tlv.Location = New System.Drawing.Point(9, 50)
    Me.tlv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    Me.tlv.Name = "tlv"
    Me.tlv.Size = New System.Drawing.Size(1019, 564)
    Me.tlv.TabIndex = 117
    Me.tlv.UseCompatibleStateImageBehavior = False
    Me.tlv.View = System.Windows.Forms.View.Details
    '
    'chLabel
    '
    Me.chLabel.Tag = "label"
    Me.chLabel.Text = "Label"
    Me.chLabel.Width = 100
    '
    'chHideDT
    '
    Me.chHideDT.Width = 0
    '
    'lNow
    '
    Me.lNow.AccessibleDescription = ""
    Me.lNow.AccessibleName = ""
    Me.lNow.AutoSize = True
    Me.lNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
    Me.lNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.lNow.Font = New System.Drawing.Font("Segoe UI", 18.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
    Me.lNow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(7, Byte), Integer))
    Me.lNow.Location = New System.Drawing.Point(915, 13)
    Me.lNow.Name = "lNow"
    Me.lNow.Size = New System.Drawing.Size(60, 25)
    Me.lNow.TabIndex = 149
    Me.lNow.Tag = ""
    Me.lNow.Text = "Now: "
    Me.lNow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lExport
    '
    Me.lExport.AccessibleDescription = "export_file"
    Me.lExport.AccessibleName = ""
    Me.lExport.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
    Me.lExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.lExport.ForeColor = System.Drawing.Color.White
    Me.lExport.Image = Global.My.Resources.Resources.export32
    Me.lExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lExport.Location = New System.Drawing.Point(122, 9)
    Me.lExport.Name = "lExport"
    Me.lExport.Size = New System.Drawing.Size(125, 32)
    Me.lExport.TabIndex = 150
    Me.lExport.Text = "Export to file..."
    Me.lExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lFind
    '
    Me.lFind.AccessibleDescription = "find"
    Me.lFind.AccessibleName = ""
    Me.lFind.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
    Me.lFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.lFind.ForeColor = System.Drawing.Color.White
    Me.lFind.Image = Global.My.Resources.Resources.find32
    Me.lFind.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lFind.Location = New System.Drawing.Point(249, 9)
    Me.lFind.Name = "lFind"
    Me.lFind.Size = New System.Drawing.Size(81, 32)
    Me.lFind.TabIndex = 150
    Me.lFind.Text = "Find..."
    Me.lFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lDel
    '
    Me.lDel.AccessibleDescription = "batch_del"
    Me.lDel.AccessibleName = ""
    Me.lDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
    Me.lDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.lDel.ForeColor = System.Drawing.Color.White
    Me.lDel.Image = Global.My.Resources.Resources.del32
    Me.lDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.lDel.Location = New System.Drawing.Point(9, 9)
    Me.lDel.Name = "lDel"
    Me.lDel.Size = New System.Drawing.Size(111, 32)
    Me.lDel.TabIndex = 150
    Me.lDel.Text = "Batch delete"
    Me.lDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'lProgress
    '
    Me.lProgress.AutoSize = True
    Me.lProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
    Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 26.6!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
    Me.lProgress.ForeColor = System.Drawing.Color.Yellow
    Me.lProgress.Location = New System.Drawing.Point(347, 293)
    Me.lProgress.Name = "lProgress"
    Me.lProgress.Size = New System.Drawing.Size(294, 39)
    Me.lProgress.TabIndex = 151
    Me.lProgress.Text = "Testing, please wait..."
    Me.lProgress.Visible = False
    '
    'TableView
    '
    Me.AccessibleDescription = "table_view"
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(1038, 625)
    Me.Controls.Add(Me.lProgress)
    Me.Controls.Add(Me.lExport)
    Me.Controls.Add(Me.lFind)
    Me.Controls.Add(Me.lDel)
    Me.Controls.Add(Me.lNow)
    Me.Controls.Add(Me.tlv)
    Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
    Me.ForeColor = System.Drawing.Color.White
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "TableView"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Table view"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents t As System.Windows.Forms.Timer
  Friend WithEvents chEvent As System.Windows.Forms.ColumnHeader
  Friend WithEvents chType As System.Windows.Forms.ColumnHeader
  Friend WithEvents chDT As System.Windows.Forms.ColumnHeader
  Friend WithEvents chYears As System.Windows.Forms.ColumnHeader
  Friend WithEvents chMonths As System.Windows.Forms.ColumnHeader
  Friend WithEvents chWeeks As System.Windows.Forms.ColumnHeader
  Friend WithEvents chDays As System.Windows.Forms.ColumnHeader
  Friend WithEvents chHours As System.Windows.Forms.ColumnHeader
  Friend WithEvents chMinutes As System.Windows.Forms.ColumnHeader
  Friend WithEvents chSeconds As System.Windows.Forms.ColumnHeader
  Friend WithEvents tlv As BRIROVO.UIControl.TListView
  Friend WithEvents chLabel As System.Windows.Forms.ColumnHeader
  Friend WithEvents lNow As System.Windows.Forms.Label
  Friend WithEvents lDel As System.Windows.Forms.Label
  Friend WithEvents lExport As System.Windows.Forms.Label
  Friend WithEvents lFind As System.Windows.Forms.Label
  Friend WithEvents chHideDT As System.Windows.Forms.ColumnHeader
  Friend WithEvents lProgress As System.Windows.Forms.Label
End Class
