<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelsManager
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
        Me.tlv = New BRIROVO.UIControl.TListView
        Me.chText = New System.Windows.Forms.ColumnHeader
        Me.chTooltip = New System.Windows.Forms.ColumnHeader
        Me.bNew = New System.Windows.Forms.Button
        Me.bEdit = New System.Windows.Forms.Button
        Me.bDel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chText, Me.chTooltip})
        Me.tlv.FullRowSelect = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 9)
        Me.tlv.MultiSelect = False
        Me.tlv.Name = "tlv"
        Me.tlv.ShowItemToolTips = True
        Me.tlv.Size = New System.Drawing.Size(420, 260)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chText
        '
        Me.chText.Tag = "text"
        Me.chText.Text = "Text"
        Me.chText.Width = 200
        '
        'chTooltip
        '
        Me.chTooltip.Tag = "tooltip"
        Me.chTooltip.Text = "Tooltip"
        Me.chTooltip.Width = 200
        '
        'bNew
        '
        Me.bNew.AccessibleDescription = "new_label"
        Me.bNew.AutoSize = True
        Me.bNew.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bNew.FlatAppearance.BorderSize = 0
        Me.bNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bNew.ForeColor = System.Drawing.Color.White
        Me.bNew.Image = Global.My.Resources.Resources.save32
        Me.bNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bNew.Location = New System.Drawing.Point(9, 278)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(112, 38)
        Me.bNew.TabIndex = 1
        Me.bNew.Text = "new_label"
        Me.bNew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bNew.UseVisualStyleBackColor = True
        '
        'bEdit
        '
        Me.bEdit.AccessibleDescription = "edit"
        Me.bEdit.AutoSize = True
        Me.bEdit.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bEdit.FlatAppearance.BorderSize = 0
        Me.bEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bEdit.ForeColor = System.Drawing.Color.White
        Me.bEdit.Image = Global.My.Resources.Resources.opt32
        Me.bEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bEdit.Location = New System.Drawing.Point(130, 278)
        Me.bEdit.Name = "bEdit"
        Me.bEdit.Size = New System.Drawing.Size(112, 38)
        Me.bEdit.TabIndex = 2
        Me.bEdit.Text = "edit"
        Me.bEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bEdit.UseVisualStyleBackColor = True
        '
        'bDel
        '
        Me.bDel.AccessibleDescription = "delete"
        Me.bDel.AutoSize = True
        Me.bDel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bDel.FlatAppearance.BorderSize = 0
        Me.bDel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bDel.ForeColor = System.Drawing.Color.White
        Me.bDel.Image = Global.My.Resources.Resources.del32
        Me.bDel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bDel.Location = New System.Drawing.Point(251, 278)
        Me.bDel.Name = "bDel"
        Me.bDel.Size = New System.Drawing.Size(112, 38)
        Me.bDel.TabIndex = 3
        Me.bDel.Text = "delete"
        Me.bDel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bDel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bDel.UseVisualStyleBackColor = True
        '
        'LabelsManager
        '
        Me.AccessibleDescription = "labels_manager"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(438, 325)
        Me.Controls.Add(Me.bNew)
        Me.Controls.Add(Me.bEdit)
        Me.Controls.Add(Me.bDel)
        Me.Controls.Add(Me.tlv)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LabelsManager"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Labels manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tlv As BRIROVO.UIControl.TListView
    Friend WithEvents chText As System.Windows.Forms.ColumnHeader
    Friend WithEvents chTooltip As System.Windows.Forms.ColumnHeader
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents bEdit As System.Windows.Forms.Button
    Friend WithEvents bDel As System.Windows.Forms.Button
End Class
