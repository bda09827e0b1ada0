<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LabelEditor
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
        Me.pLBColor = New System.Windows.Forms.Panel
        Me.lLBC5 = New System.Windows.Forms.Label
        Me.lLBC1 = New System.Windows.Forms.Label
        Me.lLBC2 = New System.Windows.Forms.Label
        Me.lLBC3 = New System.Windows.Forms.Label
        Me.lLBC4 = New System.Windows.Forms.Label
        Me.lLBC14 = New System.Windows.Forms.Label
        Me.lLBC6 = New System.Windows.Forms.Label
        Me.lLBC13 = New System.Windows.Forms.Label
        Me.lLBC7 = New System.Windows.Forms.Label
        Me.lLBC12 = New System.Windows.Forms.Label
        Me.lLBC8 = New System.Windows.Forms.Label
        Me.lLBC11 = New System.Windows.Forms.Label
        Me.lLBC9 = New System.Windows.Forms.Label
        Me.lLBC10 = New System.Windows.Forms.Label
        Me.lBC = New System.Windows.Forms.Label
        Me.lLBCustColor = New System.Windows.Forms.Label
        Me.llSelColorLB = New System.Windows.Forms.LinkLabel
        Me.pLTColor = New System.Windows.Forms.Panel
        Me.lC4 = New System.Windows.Forms.Label
        Me.lC1 = New System.Windows.Forms.Label
        Me.lC2 = New System.Windows.Forms.Label
        Me.lC3 = New System.Windows.Forms.Label
        Me.lC5 = New System.Windows.Forms.Label
        Me.lC14 = New System.Windows.Forms.Label
        Me.lC6 = New System.Windows.Forms.Label
        Me.lC7 = New System.Windows.Forms.Label
        Me.lC13 = New System.Windows.Forms.Label
        Me.lC8 = New System.Windows.Forms.Label
        Me.lC9 = New System.Windows.Forms.Label
        Me.lC12 = New System.Windows.Forms.Label
        Me.lC10 = New System.Windows.Forms.Label
        Me.lC11 = New System.Windows.Forms.Label
        Me.lLTCustColor = New System.Windows.Forms.Label
        Me.llSelColorLT = New System.Windows.Forms.LinkLabel
        Me.lTextColor = New System.Windows.Forms.Label
        Me.nudFSL = New System.Windows.Forms.NumericUpDown
        Me.cbFNL = New System.Windows.Forms.ComboBox
        Me.lFS = New System.Windows.Forms.Label
        Me.lFN = New System.Windows.Forms.Label
        Me.lPreviewL = New System.Windows.Forms.Label
        Me.lPreview = New System.Windows.Forms.Label
        Me.tbTooltip = New System.Windows.Forms.TextBox
        Me.lTooltip = New System.Windows.Forms.Label
        Me.tbText = New System.Windows.Forms.TextBox
        Me.lText = New System.Windows.Forms.Label
        Me.bCancel = New System.Windows.Forms.Button
        Me.bSave = New System.Windows.Forms.Button
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.bSet = New System.Windows.Forms.Button
        Me.p.SuspendLayout()
        Me.pLBColor.SuspendLayout()
        Me.pLTColor.SuspendLayout()
        CType(Me.nudFSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'p
        '
        Me.p.BackColor = System.Drawing.Color.White
        Me.p.Controls.Add(Me.pLBColor)
        Me.p.Controls.Add(Me.lBC)
        Me.p.Controls.Add(Me.lLBCustColor)
        Me.p.Controls.Add(Me.llSelColorLB)
        Me.p.Controls.Add(Me.pLTColor)
        Me.p.Controls.Add(Me.lLTCustColor)
        Me.p.Controls.Add(Me.llSelColorLT)
        Me.p.Controls.Add(Me.lTextColor)
        Me.p.Controls.Add(Me.nudFSL)
        Me.p.Controls.Add(Me.cbFNL)
        Me.p.Controls.Add(Me.lFS)
        Me.p.Controls.Add(Me.lFN)
        Me.p.Controls.Add(Me.lPreviewL)
        Me.p.Controls.Add(Me.lPreview)
        Me.p.Controls.Add(Me.tbTooltip)
        Me.p.Controls.Add(Me.lTooltip)
        Me.p.Controls.Add(Me.tbText)
        Me.p.Controls.Add(Me.lText)
        Me.p.Location = New System.Drawing.Point(9, 9)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(586, 207)
        Me.p.TabIndex = 0
        '
        'pLBColor
        '
        Me.pLBColor.Controls.Add(Me.lLBC5)
        Me.pLBColor.Controls.Add(Me.lLBC1)
        Me.pLBColor.Controls.Add(Me.lLBC2)
        Me.pLBColor.Controls.Add(Me.lLBC3)
        Me.pLBColor.Controls.Add(Me.lLBC4)
        Me.pLBColor.Controls.Add(Me.lLBC14)
        Me.pLBColor.Controls.Add(Me.lLBC6)
        Me.pLBColor.Controls.Add(Me.lLBC13)
        Me.pLBColor.Controls.Add(Me.lLBC7)
        Me.pLBColor.Controls.Add(Me.lLBC12)
        Me.pLBColor.Controls.Add(Me.lLBC8)
        Me.pLBColor.Controls.Add(Me.lLBC11)
        Me.pLBColor.Controls.Add(Me.lLBC9)
        Me.pLBColor.Controls.Add(Me.lLBC10)
        Me.pLBColor.Location = New System.Drawing.Point(104, 137)
        Me.pLBColor.Name = "pLBColor"
        Me.pLBColor.Size = New System.Drawing.Size(332, 23)
        Me.pLBColor.TabIndex = 191
        '
        'lLBC5
        '
        Me.lLBC5.AccessibleName = ""
        Me.lLBC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.lLBC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC5.ForeColor = System.Drawing.Color.White
        Me.lLBC5.Location = New System.Drawing.Point(92, 0)
        Me.lLBC5.Name = "lLBC5"
        Me.lLBC5.Size = New System.Drawing.Size(23, 23)
        Me.lLBC5.TabIndex = 525
        Me.lLBC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC1
        '
        Me.lLBC1.AccessibleName = ""
        Me.lLBC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.lLBC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC1.ForeColor = System.Drawing.Color.White
        Me.lLBC1.Location = New System.Drawing.Point(0, 0)
        Me.lLBC1.Name = "lLBC1"
        Me.lLBC1.Size = New System.Drawing.Size(23, 23)
        Me.lLBC1.TabIndex = 521
        Me.lLBC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC2
        '
        Me.lLBC2.AccessibleName = ""
        Me.lLBC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lLBC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC2.ForeColor = System.Drawing.Color.White
        Me.lLBC2.Location = New System.Drawing.Point(23, 0)
        Me.lLBC2.Name = "lLBC2"
        Me.lLBC2.Size = New System.Drawing.Size(23, 23)
        Me.lLBC2.TabIndex = 522
        Me.lLBC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC3
        '
        Me.lLBC3.AccessibleName = ""
        Me.lLBC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lLBC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC3.ForeColor = System.Drawing.Color.White
        Me.lLBC3.Location = New System.Drawing.Point(46, 0)
        Me.lLBC3.Name = "lLBC3"
        Me.lLBC3.Size = New System.Drawing.Size(23, 23)
        Me.lLBC3.TabIndex = 523
        Me.lLBC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC4
        '
        Me.lLBC4.AccessibleName = ""
        Me.lLBC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.lLBC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC4.ForeColor = System.Drawing.Color.White
        Me.lLBC4.Location = New System.Drawing.Point(69, 0)
        Me.lLBC4.Name = "lLBC4"
        Me.lLBC4.Size = New System.Drawing.Size(23, 23)
        Me.lLBC4.TabIndex = 524
        Me.lLBC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC14
        '
        Me.lLBC14.AccessibleName = ""
        Me.lLBC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lLBC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC14.ForeColor = System.Drawing.Color.White
        Me.lLBC14.Location = New System.Drawing.Point(299, 0)
        Me.lLBC14.Name = "lLBC14"
        Me.lLBC14.Size = New System.Drawing.Size(23, 23)
        Me.lLBC14.TabIndex = 536
        Me.lLBC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC6
        '
        Me.lLBC6.AccessibleName = ""
        Me.lLBC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lLBC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC6.ForeColor = System.Drawing.Color.White
        Me.lLBC6.Location = New System.Drawing.Point(115, 0)
        Me.lLBC6.Name = "lLBC6"
        Me.lLBC6.Size = New System.Drawing.Size(23, 23)
        Me.lLBC6.TabIndex = 526
        Me.lLBC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC13
        '
        Me.lLBC13.AccessibleName = ""
        Me.lLBC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lLBC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC13.ForeColor = System.Drawing.Color.White
        Me.lLBC13.Location = New System.Drawing.Point(276, 0)
        Me.lLBC13.Name = "lLBC13"
        Me.lLBC13.Size = New System.Drawing.Size(23, 23)
        Me.lLBC13.TabIndex = 535
        Me.lLBC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC7
        '
        Me.lLBC7.AccessibleName = ""
        Me.lLBC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.lLBC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC7.ForeColor = System.Drawing.Color.White
        Me.lLBC7.Location = New System.Drawing.Point(138, 0)
        Me.lLBC7.Name = "lLBC7"
        Me.lLBC7.Size = New System.Drawing.Size(23, 23)
        Me.lLBC7.TabIndex = 527
        Me.lLBC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC12
        '
        Me.lLBC12.AccessibleName = ""
        Me.lLBC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lLBC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC12.ForeColor = System.Drawing.Color.White
        Me.lLBC12.Location = New System.Drawing.Point(253, 0)
        Me.lLBC12.Name = "lLBC12"
        Me.lLBC12.Size = New System.Drawing.Size(23, 23)
        Me.lLBC12.TabIndex = 534
        Me.lLBC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC8
        '
        Me.lLBC8.AccessibleName = ""
        Me.lLBC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(19, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.lLBC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC8.ForeColor = System.Drawing.Color.White
        Me.lLBC8.Location = New System.Drawing.Point(161, 0)
        Me.lLBC8.Name = "lLBC8"
        Me.lLBC8.Size = New System.Drawing.Size(23, 23)
        Me.lLBC8.TabIndex = 530
        Me.lLBC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC11
        '
        Me.lLBC11.AccessibleName = ""
        Me.lLBC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lLBC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC11.ForeColor = System.Drawing.Color.White
        Me.lLBC11.Location = New System.Drawing.Point(230, 0)
        Me.lLBC11.Name = "lLBC11"
        Me.lLBC11.Size = New System.Drawing.Size(23, 23)
        Me.lLBC11.TabIndex = 533
        Me.lLBC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC9
        '
        Me.lLBC9.AccessibleName = ""
        Me.lLBC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lLBC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC9.ForeColor = System.Drawing.Color.White
        Me.lLBC9.Location = New System.Drawing.Point(184, 0)
        Me.lLBC9.Name = "lLBC9"
        Me.lLBC9.Size = New System.Drawing.Size(23, 23)
        Me.lLBC9.TabIndex = 531
        Me.lLBC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC10
        '
        Me.lLBC10.AccessibleName = ""
        Me.lLBC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.lLBC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC10.ForeColor = System.Drawing.Color.White
        Me.lLBC10.Location = New System.Drawing.Point(207, 0)
        Me.lLBC10.Name = "lLBC10"
        Me.lLBC10.Size = New System.Drawing.Size(23, 23)
        Me.lLBC10.TabIndex = 532
        Me.lLBC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lBC
        '
        Me.lBC.AccessibleDescription = "bcolor"
        Me.lBC.AutoSize = True
        Me.lBC.Location = New System.Drawing.Point(-6, 141)
        Me.lBC.Name = "lBC"
        Me.lBC.Size = New System.Drawing.Size(101, 15)
        Me.lBC.TabIndex = 190
        Me.lBC.Text = "Background color"
        '
        'lLBCustColor
        '
        Me.lLBCustColor.AccessibleName = ""
        Me.lLBCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lLBCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBCustColor.ForeColor = System.Drawing.Color.White
        Me.lLBCustColor.Location = New System.Drawing.Point(534, 137)
        Me.lLBCustColor.Name = "lLBCustColor"
        Me.lLBCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lLBCustColor.TabIndex = 193
        Me.lLBCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorLB
        '
        Me.llSelColorLB.AccessibleDescription = "other_color"
        Me.llSelColorLB.AutoSize = True
        Me.llSelColorLB.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorLB.Location = New System.Drawing.Point(449, 141)
        Me.llSelColorLB.Name = "llSelColorLB"
        Me.llSelColorLB.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorLB.TabIndex = 10
        Me.llSelColorLB.TabStop = True
        Me.llSelColorLB.Text = "Other color..."
        '
        'pLTColor
        '
        Me.pLTColor.Controls.Add(Me.lC4)
        Me.pLTColor.Controls.Add(Me.lC1)
        Me.pLTColor.Controls.Add(Me.lC2)
        Me.pLTColor.Controls.Add(Me.lC3)
        Me.pLTColor.Controls.Add(Me.lC5)
        Me.pLTColor.Controls.Add(Me.lC14)
        Me.pLTColor.Controls.Add(Me.lC6)
        Me.pLTColor.Controls.Add(Me.lC7)
        Me.pLTColor.Controls.Add(Me.lC13)
        Me.pLTColor.Controls.Add(Me.lC8)
        Me.pLTColor.Controls.Add(Me.lC9)
        Me.pLTColor.Controls.Add(Me.lC12)
        Me.pLTColor.Controls.Add(Me.lC10)
        Me.pLTColor.Controls.Add(Me.lC11)
        Me.pLTColor.Location = New System.Drawing.Point(78, 105)
        Me.pLTColor.Name = "pLTColor"
        Me.pLTColor.Size = New System.Drawing.Size(329, 23)
        Me.pLTColor.TabIndex = 187
        '
        'lC4
        '
        Me.lC4.AccessibleName = ""
        Me.lC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC4.ForeColor = System.Drawing.Color.White
        Me.lC4.Location = New System.Drawing.Point(69, 0)
        Me.lC4.Name = "lC4"
        Me.lC4.Size = New System.Drawing.Size(23, 23)
        Me.lC4.TabIndex = 524
        Me.lC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC1
        '
        Me.lC1.AccessibleName = ""
        Me.lC1.BackColor = System.Drawing.Color.Black
        Me.lC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC1.ForeColor = System.Drawing.Color.White
        Me.lC1.Location = New System.Drawing.Point(0, 0)
        Me.lC1.Name = "lC1"
        Me.lC1.Size = New System.Drawing.Size(23, 23)
        Me.lC1.TabIndex = 521
        Me.lC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC2
        '
        Me.lC2.AccessibleName = ""
        Me.lC2.BackColor = System.Drawing.Color.White
        Me.lC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC2.ForeColor = System.Drawing.Color.White
        Me.lC2.Location = New System.Drawing.Point(23, 0)
        Me.lC2.Name = "lC2"
        Me.lC2.Size = New System.Drawing.Size(23, 23)
        Me.lC2.TabIndex = 522
        Me.lC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC3
        '
        Me.lC3.AccessibleName = ""
        Me.lC3.BackColor = System.Drawing.Color.Yellow
        Me.lC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC3.ForeColor = System.Drawing.Color.White
        Me.lC3.Location = New System.Drawing.Point(46, 0)
        Me.lC3.Name = "lC3"
        Me.lC3.Size = New System.Drawing.Size(23, 23)
        Me.lC3.TabIndex = 523
        Me.lC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC5
        '
        Me.lC5.AccessibleName = ""
        Me.lC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC5.ForeColor = System.Drawing.Color.White
        Me.lC5.Location = New System.Drawing.Point(92, 0)
        Me.lC5.Name = "lC5"
        Me.lC5.Size = New System.Drawing.Size(23, 23)
        Me.lC5.TabIndex = 525
        Me.lC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC14
        '
        Me.lC14.AccessibleName = ""
        Me.lC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.lC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC14.ForeColor = System.Drawing.Color.White
        Me.lC14.Location = New System.Drawing.Point(299, 0)
        Me.lC14.Name = "lC14"
        Me.lC14.Size = New System.Drawing.Size(23, 23)
        Me.lC14.TabIndex = 536
        Me.lC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC6
        '
        Me.lC6.AccessibleName = ""
        Me.lC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC6.ForeColor = System.Drawing.Color.White
        Me.lC6.Location = New System.Drawing.Point(115, 0)
        Me.lC6.Name = "lC6"
        Me.lC6.Size = New System.Drawing.Size(23, 23)
        Me.lC6.TabIndex = 526
        Me.lC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC7
        '
        Me.lC7.AccessibleName = ""
        Me.lC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.lC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC7.ForeColor = System.Drawing.Color.White
        Me.lC7.Location = New System.Drawing.Point(138, 0)
        Me.lC7.Name = "lC7"
        Me.lC7.Size = New System.Drawing.Size(23, 23)
        Me.lC7.TabIndex = 527
        Me.lC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC13
        '
        Me.lC13.AccessibleName = ""
        Me.lC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC13.ForeColor = System.Drawing.Color.White
        Me.lC13.Location = New System.Drawing.Point(276, 0)
        Me.lC13.Name = "lC13"
        Me.lC13.Size = New System.Drawing.Size(23, 23)
        Me.lC13.TabIndex = 535
        Me.lC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC8
        '
        Me.lC8.AccessibleName = ""
        Me.lC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.lC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC8.ForeColor = System.Drawing.Color.White
        Me.lC8.Location = New System.Drawing.Point(161, 0)
        Me.lC8.Name = "lC8"
        Me.lC8.Size = New System.Drawing.Size(23, 23)
        Me.lC8.TabIndex = 530
        Me.lC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC9
        '
        Me.lC9.AccessibleName = ""
        Me.lC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC9.ForeColor = System.Drawing.Color.White
        Me.lC9.Location = New System.Drawing.Point(184, 0)
        Me.lC9.Name = "lC9"
        Me.lC9.Size = New System.Drawing.Size(23, 23)
        Me.lC9.TabIndex = 531
        Me.lC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC12
        '
        Me.lC12.AccessibleName = ""
        Me.lC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.lC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC12.ForeColor = System.Drawing.Color.White
        Me.lC12.Location = New System.Drawing.Point(253, 0)
        Me.lC12.Name = "lC12"
        Me.lC12.Size = New System.Drawing.Size(23, 23)
        Me.lC12.TabIndex = 534
        Me.lC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC10
        '
        Me.lC10.AccessibleName = ""
        Me.lC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.lC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC10.ForeColor = System.Drawing.Color.White
        Me.lC10.Location = New System.Drawing.Point(207, 0)
        Me.lC10.Name = "lC10"
        Me.lC10.Size = New System.Drawing.Size(23, 23)
        Me.lC10.TabIndex = 532
        Me.lC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC11
        '
        Me.lC11.AccessibleName = ""
        Me.lC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.lC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC11.ForeColor = System.Drawing.Color.White
        Me.lC11.Location = New System.Drawing.Point(230, 0)
        Me.lC11.Name = "lC11"
        Me.lC11.Size = New System.Drawing.Size(23, 23)
        Me.lC11.TabIndex = 533
        Me.lC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLTCustColor
        '
        Me.lLTCustColor.AccessibleName = ""
        Me.lLTCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lLTCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLTCustColor.ForeColor = System.Drawing.Color.White
        Me.lLTCustColor.Location = New System.Drawing.Point(508, 105)
        Me.lLTCustColor.Name = "lLTCustColor"
        Me.lLTCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lLTCustColor.TabIndex = 189
        Me.lLTCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorLT
        '
        Me.llSelColorLT.AccessibleDescription = "other_color"
        Me.llSelColorLT.AutoSize = True
        Me.llSelColorLT.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorLT.Location = New System.Drawing.Point(423, 109)
        Me.llSelColorLT.Name = "llSelColorLT"
        Me.llSelColorLT.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorLT.TabIndex = 9
        Me.llSelColorLT.TabStop = True
        Me.llSelColorLT.Text = "Other color..."
        '
        'lTextColor
        '
        Me.lTextColor.AccessibleDescription = "text_color"
        Me.lTextColor.AutoSize = True
        Me.lTextColor.Location = New System.Drawing.Point(10, 109)
        Me.lTextColor.Name = "lTextColor"
        Me.lTextColor.Size = New System.Drawing.Size(59, 15)
        Me.lTextColor.TabIndex = 186
        Me.lTextColor.Text = "Text color"
        '
        'nudFSL
        '
        Me.nudFSL.BackColor = System.Drawing.Color.White
        Me.nudFSL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFSL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudFSL.Location = New System.Drawing.Point(500, 73)
        Me.nudFSL.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFSL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFSL.Name = "nudFSL"
        Me.nudFSL.Size = New System.Drawing.Size(38, 23)
        Me.nudFSL.TabIndex = 8
        Me.nudFSL.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cbFNL
        '
        Me.cbFNL.BackColor = System.Drawing.Color.White
        Me.cbFNL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFNL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.cbFNL.FormattingEnabled = True
        Me.cbFNL.Location = New System.Drawing.Point(85, 73)
        Me.cbFNL.Name = "cbFNL"
        Me.cbFNL.Size = New System.Drawing.Size(322, 23)
        Me.cbFNL.TabIndex = 6
        '
        'lFS
        '
        Me.lFS.AccessibleDescription = "font_size"
        Me.lFS.AutoSize = True
        Me.lFS.Location = New System.Drawing.Point(438, 77)
        Me.lFS.Name = "lFS"
        Me.lFS.Size = New System.Drawing.Size(53, 15)
        Me.lFS.TabIndex = 7
        Me.lFS.Text = "Font size"
        Me.lFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lFN
        '
        Me.lFN.AccessibleDescription = "font_name"
        Me.lFN.AutoSize = True
        Me.lFN.Location = New System.Drawing.Point(12, 77)
        Me.lFN.Name = "lFN"
        Me.lFN.Size = New System.Drawing.Size(64, 15)
        Me.lFN.TabIndex = 5
        Me.lFN.Text = "Font name"
        '
        'lPreviewL
        '
        Me.lPreviewL.AccessibleDescription = "preview"
        Me.lPreviewL.AutoSize = True
        Me.lPreviewL.Location = New System.Drawing.Point(25, 176)
        Me.lPreviewL.Name = "lPreviewL"
        Me.lPreviewL.Size = New System.Drawing.Size(48, 15)
        Me.lPreviewL.TabIndex = 172
        Me.lPreviewL.Text = "Preview"
        '
        'lPreview
        '
        Me.lPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.lPreview.ForeColor = System.Drawing.Color.White
        Me.lPreview.Location = New System.Drawing.Point(82, 169)
        Me.lPreview.Name = "lPreview"
        Me.lPreview.Size = New System.Drawing.Size(475, 29)
        Me.lPreview.TabIndex = 164
        Me.lPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tbTooltip
        '
        Me.tbTooltip.AccessibleDescription = ""
        Me.tbTooltip.AccessibleName = ""
        Me.tbTooltip.BackColor = System.Drawing.Color.White
        Me.tbTooltip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTooltip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.tbTooltip.Location = New System.Drawing.Point(66, 41)
        Me.tbTooltip.Name = "tbTooltip"
        Me.tbTooltip.Size = New System.Drawing.Size(442, 23)
        Me.tbTooltip.TabIndex = 4
        '
        'lTooltip
        '
        Me.lTooltip.AccessibleDescription = "tooltip"
        Me.lTooltip.AutoSize = True
        Me.lTooltip.Location = New System.Drawing.Point(12, 45)
        Me.lTooltip.Name = "lTooltip"
        Me.lTooltip.Size = New System.Drawing.Size(45, 15)
        Me.lTooltip.TabIndex = 3
        Me.lTooltip.Text = "Tooltip"
        '
        'tbText
        '
        Me.tbText.AccessibleDescription = ""
        Me.tbText.AccessibleName = ""
        Me.tbText.BackColor = System.Drawing.Color.White
        Me.tbText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbText.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.tbText.Location = New System.Drawing.Point(66, 9)
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(442, 23)
        Me.tbText.TabIndex = 2
        '
        'lText
        '
        Me.lText.AccessibleDescription = "text"
        Me.lText.AutoSize = True
        Me.lText.Location = New System.Drawing.Point(28, 13)
        Me.lText.Name = "lText"
        Me.lText.Size = New System.Drawing.Size(29, 15)
        Me.lText.TabIndex = 1
        Me.lText.Text = "Text"
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bCancel.FlatAppearance.BorderSize = 0
        Me.bCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bCancel.ForeColor = System.Drawing.Color.White
        Me.bCancel.Image = Global.My.Resources.Resources.del32
        Me.bCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bCancel.Location = New System.Drawing.Point(506, 225)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(87, 27)
        Me.bCancel.TabIndex = 12
        Me.bCancel.Text = "Cancel"
        Me.bCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bSave
        '
        Me.bSave.AccessibleDescription = "save_close1"
        Me.bSave.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bSave.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bSave.FlatAppearance.BorderSize = 0
        Me.bSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSave.ForeColor = System.Drawing.Color.White
        Me.bSave.Image = Global.My.Resources.Resources.save32
        Me.bSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSave.Location = New System.Drawing.Point(381, 225)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(127, 27)
        Me.bSave.TabIndex = 11
        Me.bSave.Text = "Save && close"
        Me.bSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSave.UseVisualStyleBackColor = True
        '
        'tt
        '
        Me.tt.IsBalloon = True
        '
        'bSet
        '
        Me.bSet.AccessibleDescription = ""
        Me.bSet.AccessibleName = "set_def_appearance"
        Me.bSet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bSet.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bSet.FlatAppearance.BorderSize = 0
        Me.bSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSet.ForeColor = System.Drawing.Color.White
        Me.bSet.Image = Global.My.Resources.Resources.opt32
        Me.bSet.Location = New System.Drawing.Point(9, 225)
        Me.bSet.Name = "bSet"
        Me.bSet.Size = New System.Drawing.Size(27, 27)
        Me.bSet.TabIndex = 13
        Me.bSet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSet.UseVisualStyleBackColor = True
        '
        'LabelEditor
        '
        Me.AccessibleDescription = "options"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(602, 262)
        Me.Controls.Add(Me.bSet)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.p)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LabelEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add label"
        Me.p.ResumeLayout(False)
        Me.p.PerformLayout()
        Me.pLBColor.ResumeLayout(False)
        Me.pLTColor.ResumeLayout(False)
        CType(Me.nudFSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents p As System.Windows.Forms.Panel
    Friend WithEvents lText As System.Windows.Forms.Label
    Friend WithEvents tbText As System.Windows.Forms.TextBox
    Friend WithEvents lPreview As System.Windows.Forms.Label
    Friend WithEvents lPreviewL As System.Windows.Forms.Label
    Friend WithEvents nudFSL As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbFNL As System.Windows.Forms.ComboBox
    Friend WithEvents lFS As System.Windows.Forms.Label
    Friend WithEvents lFN As System.Windows.Forms.Label
    Friend WithEvents pLTColor As System.Windows.Forms.Panel
    Friend WithEvents lC4 As System.Windows.Forms.Label
    Friend WithEvents lC1 As System.Windows.Forms.Label
    Friend WithEvents lC2 As System.Windows.Forms.Label
    Friend WithEvents lC3 As System.Windows.Forms.Label
    Friend WithEvents lC5 As System.Windows.Forms.Label
    Friend WithEvents lC14 As System.Windows.Forms.Label
    Friend WithEvents lC6 As System.Windows.Forms.Label
    Friend WithEvents lC7 As System.Windows.Forms.Label
    Friend WithEvents lC13 As System.Windows.Forms.Label
    Friend WithEvents lC8 As System.Windows.Forms.Label
    Friend WithEvents lC9 As System.Windows.Forms.Label
    Friend WithEvents lC12 As System.Windows.Forms.Label
    Friend WithEvents lC10 As System.Windows.Forms.Label
    Friend WithEvents lC11 As System.Windows.Forms.Label
    Friend WithEvents lLTCustColor As System.Windows.Forms.Label
    Friend WithEvents llSelColorLT As System.Windows.Forms.LinkLabel
    Friend WithEvents lTextColor As System.Windows.Forms.Label
    Friend WithEvents pLBColor As System.Windows.Forms.Panel
    Friend WithEvents lLBC5 As System.Windows.Forms.Label
    Friend WithEvents lLBC1 As System.Windows.Forms.Label
    Friend WithEvents lLBC2 As System.Windows.Forms.Label
    Friend WithEvents lLBC3 As System.Windows.Forms.Label
    Friend WithEvents lLBC4 As System.Windows.Forms.Label
    Friend WithEvents lLBC14 As System.Windows.Forms.Label
    Friend WithEvents lLBC6 As System.Windows.Forms.Label
    Friend WithEvents lLBC13 As System.Windows.Forms.Label
    Friend WithEvents lLBC7 As System.Windows.Forms.Label
    Friend WithEvents lLBC12 As System.Windows.Forms.Label
    Friend WithEvents lLBC8 As System.Windows.Forms.Label
    Friend WithEvents lLBC11 As System.Windows.Forms.Label
    Friend WithEvents lLBC9 As System.Windows.Forms.Label
    Friend WithEvents lLBC10 As System.Windows.Forms.Label
    Friend WithEvents lBC As System.Windows.Forms.Label
    Friend WithEvents lLBCustColor As System.Windows.Forms.Label
    Friend WithEvents llSelColorLB As System.Windows.Forms.LinkLabel
    Friend WithEvents tbTooltip As System.Windows.Forms.TextBox
    Friend WithEvents lTooltip As System.Windows.Forms.Label
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bSave As System.Windows.Forms.Button
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents bSet As System.Windows.Forms.Button

End Class
