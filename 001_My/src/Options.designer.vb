Partial Class Options
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lCls = New System.Windows.Forms.Label()
        Me.p = New System.Windows.Forms.Panel()
        Me.pLBColor = New System.Windows.Forms.Panel()
        Me.lLBC5 = New System.Windows.Forms.Label()
        Me.lLBC1 = New System.Windows.Forms.Label()
        Me.lLBC2 = New System.Windows.Forms.Label()
        Me.lLBC3 = New System.Windows.Forms.Label()
        Me.lLBC4 = New System.Windows.Forms.Label()
        Me.lLBC14 = New System.Windows.Forms.Label()
        Me.lLBC6 = New System.Windows.Forms.Label()
        Me.lLBC13 = New System.Windows.Forms.Label()
        Me.lLBC7 = New System.Windows.Forms.Label()
        Me.lLBC12 = New System.Windows.Forms.Label()
        Me.lLBC8 = New System.Windows.Forms.Label()
        Me.lLBC11 = New System.Windows.Forms.Label()
        Me.lLBC9 = New System.Windows.Forms.Label()
        Me.lLBC10 = New System.Windows.Forms.Label()
        Me.pLTColor = New System.Windows.Forms.Panel()
        Me.lC4 = New System.Windows.Forms.Label()
        Me.lC1 = New System.Windows.Forms.Label()
        Me.lC2 = New System.Windows.Forms.Label()
        Me.lC3 = New System.Windows.Forms.Label()
        Me.lC5 = New System.Windows.Forms.Label()
        Me.lC14 = New System.Windows.Forms.Label()
        Me.lC6 = New System.Windows.Forms.Label()
        Me.lC7 = New System.Windows.Forms.Label()
        Me.lC13 = New System.Windows.Forms.Label()
        Me.lC8 = New System.Windows.Forms.Label()
        Me.lC9 = New System.Windows.Forms.Label()
        Me.lC12 = New System.Windows.Forms.Label()
        Me.lC10 = New System.Windows.Forms.Label()
        Me.lC11 = New System.Windows.Forms.Label()
        Me.lLPreview = New System.Windows.Forms.Label()
        Me.lPreL = New System.Windows.Forms.Label()
        Me.lBC = New System.Windows.Forms.Label()
        Me.lLBCustColor = New System.Windows.Forms.Label()
        Me.llSelColorLB = New System.Windows.Forms.LinkLabel()
        Me.lLTCustColor = New System.Windows.Forms.Label()
        Me.llSelColorLT = New System.Windows.Forms.LinkLabel()
        Me.lTextColor = New System.Windows.Forms.Label()
        Me.nudFSL = New System.Windows.Forms.NumericUpDown()
        Me.cbFNL = New System.Windows.Forms.ComboBox()
        Me.lFS = New System.Windows.Forms.Label()
        Me.lFN = New System.Windows.Forms.Label()
        Me.lLabels = New System.Windows.Forms.Label()
        Me.lEvents = New System.Windows.Forms.Label()
        Me.pE = New System.Windows.Forms.Panel()
        Me.cbVL = New System.Windows.Forms.CheckBox()
        Me.cbHL = New System.Windows.Forms.CheckBox()
        Me.pEBColor = New System.Windows.Forms.Panel()
        Me.lEBC3 = New System.Windows.Forms.Label()
        Me.lEBC1 = New System.Windows.Forms.Label()
        Me.lEBC2 = New System.Windows.Forms.Label()
        Me.lEBC4 = New System.Windows.Forms.Label()
        Me.lEBC5 = New System.Windows.Forms.Label()
        Me.lEBC6 = New System.Windows.Forms.Label()
        Me.lEBC7 = New System.Windows.Forms.Label()
        Me.lEBC8 = New System.Windows.Forms.Label()
        Me.lEBC9 = New System.Windows.Forms.Label()
        Me.lEBC10 = New System.Windows.Forms.Label()
        Me.lEBC11 = New System.Windows.Forms.Label()
        Me.lEBC12 = New System.Windows.Forms.Label()
        Me.lEBC13 = New System.Windows.Forms.Label()
        Me.lEBC14 = New System.Windows.Forms.Label()
        Me.pETColor = New System.Windows.Forms.Panel()
        Me.lETC5 = New System.Windows.Forms.Label()
        Me.lETC1 = New System.Windows.Forms.Label()
        Me.lETC2 = New System.Windows.Forms.Label()
        Me.lETC3 = New System.Windows.Forms.Label()
        Me.lETC4 = New System.Windows.Forms.Label()
        Me.lETC6 = New System.Windows.Forms.Label()
        Me.lETC7 = New System.Windows.Forms.Label()
        Me.lETC8 = New System.Windows.Forms.Label()
        Me.lETC9 = New System.Windows.Forms.Label()
        Me.lETC10 = New System.Windows.Forms.Label()
        Me.lETC11 = New System.Windows.Forms.Label()
        Me.lETC12 = New System.Windows.Forms.Label()
        Me.lETC13 = New System.Windows.Forms.Label()
        Me.lETC14 = New System.Windows.Forms.Label()
        Me.pEPreview = New System.Windows.Forms.Panel()
        Me.lVL = New System.Windows.Forms.Label()
        Me.lHL = New System.Windows.Forms.Label()
        Me.lTime = New System.Windows.Forms.Label()
        Me.lEventP = New System.Windows.Forms.Label()
        Me.lDate = New System.Windows.Forms.Label()
        Me.lPreview = New System.Windows.Forms.Label()
        Me.cbSeconds = New System.Windows.Forms.CheckBox()
        Me.cbMins = New System.Windows.Forms.CheckBox()
        Me.cbHours = New System.Windows.Forms.CheckBox()
        Me.cbDays = New System.Windows.Forms.CheckBox()
        Me.cbWeeks = New System.Windows.Forms.CheckBox()
        Me.cbMonths = New System.Windows.Forms.CheckBox()
        Me.cbYears = New System.Windows.Forms.CheckBox()
        Me.lDisp = New System.Windows.Forms.Label()
        Me.lBCE = New System.Windows.Forms.Label()
        Me.lEBCustColor = New System.Windows.Forms.Label()
        Me.llSelColorEB = New System.Windows.Forms.LinkLabel()
        Me.lETCustColor = New System.Windows.Forms.Label()
        Me.llSelColorET = New System.Windows.Forms.LinkLabel()
        Me.lTC = New System.Windows.Forms.Label()
        Me.nudFSE = New System.Windows.Forms.NumericUpDown()
        Me.cbFNE = New System.Windows.Forms.ComboBox()
        Me.lFSE = New System.Windows.Forms.Label()
        Me.lFNE = New System.Windows.Forms.Label()
        Me.lCountsSettings = New System.Windows.Forms.Label()
        Me.pCS = New System.Windows.Forms.Panel()
        Me.nudMi = New System.Windows.Forms.NumericUpDown()
        Me.lMin = New System.Windows.Forms.Label()
        Me.nudH = New System.Windows.Forms.NumericUpDown()
        Me.lHour = New System.Windows.Forms.Label()
        Me.nudD = New System.Windows.Forms.NumericUpDown()
        Me.lDay = New System.Windows.Forms.Label()
        Me.nudW = New System.Windows.Forms.NumericUpDown()
        Me.lWeek = New System.Windows.Forms.Label()
        Me.nudM = New System.Windows.Forms.NumericUpDown()
        Me.lMonth = New System.Windows.Forms.Label()
        Me.nudY = New System.Windows.Forms.NumericUpDown()
        Me.lYear = New System.Windows.Forms.Label()
        Me.lPre = New System.Windows.Forms.Label()
        Me.nudRef = New System.Windows.Forms.NumericUpDown()
        Me.lRef = New System.Windows.Forms.Label()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.bCancel = New System.Windows.Forms.Button()
        Me.bReset = New System.Windows.Forms.Button()
        Me.bSave = New System.Windows.Forms.Button()
        Me.p.SuspendLayout()
        Me.pLBColor.SuspendLayout()
        Me.pLTColor.SuspendLayout()
        CType(Me.nudFSL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pE.SuspendLayout()
        Me.pEBColor.SuspendLayout()
        Me.pETColor.SuspendLayout()
        Me.pEPreview.SuspendLayout()
        CType(Me.nudFSE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pCS.SuspendLayout()
        CType(Me.nudMi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lCls
        '
        Me.lCls.AccessibleName = "clear1"
        Me.lCls.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.lCls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lCls.ForeColor = System.Drawing.Color.White
        Me.lCls.Location = New System.Drawing.Point(49, 345)
        Me.lCls.Name = "lCls"
        Me.lCls.Size = New System.Drawing.Size(20, 20)
        Me.lCls.TabIndex = 28
        Me.lCls.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'p
        '
        Me.p.BackColor = System.Drawing.Color.White
        Me.p.Controls.Add(Me.pLBColor)
        Me.p.Controls.Add(Me.pLTColor)
        Me.p.Controls.Add(Me.lLPreview)
        Me.p.Controls.Add(Me.lPreL)
        Me.p.Controls.Add(Me.lBC)
        Me.p.Controls.Add(Me.lLBCustColor)
        Me.p.Controls.Add(Me.llSelColorLB)
        Me.p.Controls.Add(Me.lLTCustColor)
        Me.p.Controls.Add(Me.llSelColorLT)
        Me.p.Controls.Add(Me.lTextColor)
        Me.p.Controls.Add(Me.nudFSL)
        Me.p.Controls.Add(Me.cbFNL)
        Me.p.Controls.Add(Me.lFS)
        Me.p.Controls.Add(Me.lFN)
        Me.p.Location = New System.Drawing.Point(9, 37)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(581, 143)
        Me.p.TabIndex = 1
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
        Me.pLBColor.Location = New System.Drawing.Point(119, 73)
        Me.pLBColor.Name = "pLBColor"
        Me.pLBColor.Size = New System.Drawing.Size(348, 23)
        Me.pLBColor.TabIndex = 11
        '
        'lLBC5
        '
        Me.lLBC5.AccessibleName = ""
        Me.lLBC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.lLBC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC5.ForeColor = System.Drawing.Color.White
        Me.lLBC5.Location = New System.Drawing.Point(96, 0)
        Me.lLBC5.Name = "lLBC5"
        Me.lLBC5.Size = New System.Drawing.Size(24, 23)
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
        Me.lLBC1.Size = New System.Drawing.Size(24, 23)
        Me.lLBC1.TabIndex = 521
        Me.lLBC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC2
        '
        Me.lLBC2.AccessibleName = ""
        Me.lLBC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lLBC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC2.ForeColor = System.Drawing.Color.White
        Me.lLBC2.Location = New System.Drawing.Point(24, 0)
        Me.lLBC2.Name = "lLBC2"
        Me.lLBC2.Size = New System.Drawing.Size(24, 23)
        Me.lLBC2.TabIndex = 522
        Me.lLBC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC3
        '
        Me.lLBC3.AccessibleName = ""
        Me.lLBC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lLBC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC3.ForeColor = System.Drawing.Color.White
        Me.lLBC3.Location = New System.Drawing.Point(48, 0)
        Me.lLBC3.Name = "lLBC3"
        Me.lLBC3.Size = New System.Drawing.Size(24, 23)
        Me.lLBC3.TabIndex = 523
        Me.lLBC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC4
        '
        Me.lLBC4.AccessibleName = ""
        Me.lLBC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.lLBC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC4.ForeColor = System.Drawing.Color.White
        Me.lLBC4.Location = New System.Drawing.Point(72, 0)
        Me.lLBC4.Name = "lLBC4"
        Me.lLBC4.Size = New System.Drawing.Size(24, 23)
        Me.lLBC4.TabIndex = 524
        Me.lLBC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC14
        '
        Me.lLBC14.AccessibleName = ""
        Me.lLBC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lLBC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC14.ForeColor = System.Drawing.Color.White
        Me.lLBC14.Location = New System.Drawing.Point(312, 0)
        Me.lLBC14.Name = "lLBC14"
        Me.lLBC14.Size = New System.Drawing.Size(24, 23)
        Me.lLBC14.TabIndex = 536
        Me.lLBC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC6
        '
        Me.lLBC6.AccessibleName = ""
        Me.lLBC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lLBC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC6.ForeColor = System.Drawing.Color.White
        Me.lLBC6.Location = New System.Drawing.Point(120, 0)
        Me.lLBC6.Name = "lLBC6"
        Me.lLBC6.Size = New System.Drawing.Size(24, 23)
        Me.lLBC6.TabIndex = 526
        Me.lLBC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC13
        '
        Me.lLBC13.AccessibleName = ""
        Me.lLBC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lLBC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC13.ForeColor = System.Drawing.Color.White
        Me.lLBC13.Location = New System.Drawing.Point(288, 0)
        Me.lLBC13.Name = "lLBC13"
        Me.lLBC13.Size = New System.Drawing.Size(24, 23)
        Me.lLBC13.TabIndex = 535
        Me.lLBC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC7
        '
        Me.lLBC7.AccessibleName = ""
        Me.lLBC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.lLBC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC7.ForeColor = System.Drawing.Color.White
        Me.lLBC7.Location = New System.Drawing.Point(144, 0)
        Me.lLBC7.Name = "lLBC7"
        Me.lLBC7.Size = New System.Drawing.Size(24, 23)
        Me.lLBC7.TabIndex = 527
        Me.lLBC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC12
        '
        Me.lLBC12.AccessibleName = ""
        Me.lLBC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lLBC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC12.ForeColor = System.Drawing.Color.White
        Me.lLBC12.Location = New System.Drawing.Point(264, 0)
        Me.lLBC12.Name = "lLBC12"
        Me.lLBC12.Size = New System.Drawing.Size(24, 23)
        Me.lLBC12.TabIndex = 534
        Me.lLBC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC8
        '
        Me.lLBC8.AccessibleName = ""
        Me.lLBC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(19, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.lLBC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC8.ForeColor = System.Drawing.Color.White
        Me.lLBC8.Location = New System.Drawing.Point(168, 0)
        Me.lLBC8.Name = "lLBC8"
        Me.lLBC8.Size = New System.Drawing.Size(24, 23)
        Me.lLBC8.TabIndex = 530
        Me.lLBC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC11
        '
        Me.lLBC11.AccessibleName = ""
        Me.lLBC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lLBC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC11.ForeColor = System.Drawing.Color.White
        Me.lLBC11.Location = New System.Drawing.Point(240, 0)
        Me.lLBC11.Name = "lLBC11"
        Me.lLBC11.Size = New System.Drawing.Size(24, 23)
        Me.lLBC11.TabIndex = 533
        Me.lLBC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC9
        '
        Me.lLBC9.AccessibleName = ""
        Me.lLBC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lLBC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC9.ForeColor = System.Drawing.Color.White
        Me.lLBC9.Location = New System.Drawing.Point(192, 0)
        Me.lLBC9.Name = "lLBC9"
        Me.lLBC9.Size = New System.Drawing.Size(24, 23)
        Me.lLBC9.TabIndex = 531
        Me.lLBC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLBC10
        '
        Me.lLBC10.AccessibleName = ""
        Me.lLBC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.lLBC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBC10.ForeColor = System.Drawing.Color.White
        Me.lLBC10.Location = New System.Drawing.Point(216, 0)
        Me.lLBC10.Name = "lLBC10"
        Me.lLBC10.Size = New System.Drawing.Size(24, 23)
        Me.lLBC10.TabIndex = 532
        Me.lLBC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.pLTColor.Location = New System.Drawing.Point(119, 41)
        Me.pLTColor.Name = "pLTColor"
        Me.pLTColor.Size = New System.Drawing.Size(348, 23)
        Me.pLTColor.TabIndex = 7
        '
        'lC4
        '
        Me.lC4.AccessibleName = ""
        Me.lC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC4.ForeColor = System.Drawing.Color.White
        Me.lC4.Location = New System.Drawing.Point(72, 0)
        Me.lC4.Name = "lC4"
        Me.lC4.Size = New System.Drawing.Size(24, 23)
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
        Me.lC1.Size = New System.Drawing.Size(24, 23)
        Me.lC1.TabIndex = 521
        Me.lC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC2
        '
        Me.lC2.AccessibleName = ""
        Me.lC2.BackColor = System.Drawing.Color.White
        Me.lC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC2.ForeColor = System.Drawing.Color.White
        Me.lC2.Location = New System.Drawing.Point(24, 0)
        Me.lC2.Name = "lC2"
        Me.lC2.Size = New System.Drawing.Size(24, 23)
        Me.lC2.TabIndex = 522
        Me.lC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC3
        '
        Me.lC3.AccessibleName = ""
        Me.lC3.BackColor = System.Drawing.Color.Yellow
        Me.lC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC3.ForeColor = System.Drawing.Color.White
        Me.lC3.Location = New System.Drawing.Point(48, 0)
        Me.lC3.Name = "lC3"
        Me.lC3.Size = New System.Drawing.Size(24, 23)
        Me.lC3.TabIndex = 523
        Me.lC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC5
        '
        Me.lC5.AccessibleName = ""
        Me.lC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC5.ForeColor = System.Drawing.Color.White
        Me.lC5.Location = New System.Drawing.Point(96, 0)
        Me.lC5.Name = "lC5"
        Me.lC5.Size = New System.Drawing.Size(24, 23)
        Me.lC5.TabIndex = 525
        Me.lC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC14
        '
        Me.lC14.AccessibleName = ""
        Me.lC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.lC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC14.ForeColor = System.Drawing.Color.White
        Me.lC14.Location = New System.Drawing.Point(312, 0)
        Me.lC14.Name = "lC14"
        Me.lC14.Size = New System.Drawing.Size(24, 23)
        Me.lC14.TabIndex = 536
        Me.lC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC6
        '
        Me.lC6.AccessibleName = ""
        Me.lC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC6.ForeColor = System.Drawing.Color.White
        Me.lC6.Location = New System.Drawing.Point(120, 0)
        Me.lC6.Name = "lC6"
        Me.lC6.Size = New System.Drawing.Size(24, 23)
        Me.lC6.TabIndex = 526
        Me.lC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC7
        '
        Me.lC7.AccessibleName = ""
        Me.lC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.lC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC7.ForeColor = System.Drawing.Color.White
        Me.lC7.Location = New System.Drawing.Point(144, 0)
        Me.lC7.Name = "lC7"
        Me.lC7.Size = New System.Drawing.Size(24, 23)
        Me.lC7.TabIndex = 527
        Me.lC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC13
        '
        Me.lC13.AccessibleName = ""
        Me.lC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC13.ForeColor = System.Drawing.Color.White
        Me.lC13.Location = New System.Drawing.Point(288, 0)
        Me.lC13.Name = "lC13"
        Me.lC13.Size = New System.Drawing.Size(24, 23)
        Me.lC13.TabIndex = 535
        Me.lC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC8
        '
        Me.lC8.AccessibleName = ""
        Me.lC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.lC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC8.ForeColor = System.Drawing.Color.White
        Me.lC8.Location = New System.Drawing.Point(168, 0)
        Me.lC8.Name = "lC8"
        Me.lC8.Size = New System.Drawing.Size(24, 23)
        Me.lC8.TabIndex = 530
        Me.lC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC9
        '
        Me.lC9.AccessibleName = ""
        Me.lC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC9.ForeColor = System.Drawing.Color.White
        Me.lC9.Location = New System.Drawing.Point(192, 0)
        Me.lC9.Name = "lC9"
        Me.lC9.Size = New System.Drawing.Size(24, 23)
        Me.lC9.TabIndex = 531
        Me.lC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC12
        '
        Me.lC12.AccessibleName = ""
        Me.lC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.lC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC12.ForeColor = System.Drawing.Color.White
        Me.lC12.Location = New System.Drawing.Point(264, 0)
        Me.lC12.Name = "lC12"
        Me.lC12.Size = New System.Drawing.Size(24, 23)
        Me.lC12.TabIndex = 534
        Me.lC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC10
        '
        Me.lC10.AccessibleName = ""
        Me.lC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.lC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC10.ForeColor = System.Drawing.Color.White
        Me.lC10.Location = New System.Drawing.Point(216, 0)
        Me.lC10.Name = "lC10"
        Me.lC10.Size = New System.Drawing.Size(24, 23)
        Me.lC10.TabIndex = 532
        Me.lC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lC11
        '
        Me.lC11.AccessibleName = ""
        Me.lC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.lC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lC11.ForeColor = System.Drawing.Color.White
        Me.lC11.Location = New System.Drawing.Point(240, 0)
        Me.lC11.Name = "lC11"
        Me.lC11.Size = New System.Drawing.Size(24, 23)
        Me.lC11.TabIndex = 533
        Me.lC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lLPreview
        '
        Me.lLPreview.AccessibleDescription = "test_label"
        Me.lLPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.lLPreview.ForeColor = System.Drawing.Color.White
        Me.lLPreview.Location = New System.Drawing.Point(119, 105)
        Me.lLPreview.Name = "lLPreview"
        Me.lLPreview.Size = New System.Drawing.Size(453, 29)
        Me.lLPreview.TabIndex = 15
        Me.lLPreview.Text = "This is a test label"
        Me.lLPreview.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lPreL
        '
        Me.lPreL.AccessibleDescription = "preview"
        Me.lPreL.AutoSize = True
        Me.lPreL.Location = New System.Drawing.Point(62, 112)
        Me.lPreL.Name = "lPreL"
        Me.lPreL.Size = New System.Drawing.Size(48, 15)
        Me.lPreL.TabIndex = 14
        Me.lPreL.Text = "Preview"
        '
        'lBC
        '
        Me.lBC.AccessibleDescription = "bcolor"
        Me.lBC.AutoSize = True
        Me.lBC.Location = New System.Drawing.Point(9, 77)
        Me.lBC.Name = "lBC"
        Me.lBC.Size = New System.Drawing.Size(101, 15)
        Me.lBC.TabIndex = 10
        Me.lBC.Text = "Background color"
        '
        'lLBCustColor
        '
        Me.lLBCustColor.AccessibleName = ""
        Me.lLBCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lLBCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLBCustColor.ForeColor = System.Drawing.Color.White
        Me.lLBCustColor.Location = New System.Drawing.Point(549, 73)
        Me.lLBCustColor.Name = "lLBCustColor"
        Me.lLBCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lLBCustColor.TabIndex = 13
        Me.lLBCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorLB
        '
        Me.llSelColorLB.AccessibleDescription = "other_color"
        Me.llSelColorLB.AutoSize = True
        Me.llSelColorLB.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorLB.Location = New System.Drawing.Point(464, 77)
        Me.llSelColorLB.Name = "llSelColorLB"
        Me.llSelColorLB.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorLB.TabIndex = 12
        Me.llSelColorLB.TabStop = True
        Me.llSelColorLB.Text = "Other color..."
        '
        'lLTCustColor
        '
        Me.lLTCustColor.AccessibleName = ""
        Me.lLTCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lLTCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lLTCustColor.ForeColor = System.Drawing.Color.White
        Me.lLTCustColor.Location = New System.Drawing.Point(549, 41)
        Me.lLTCustColor.Name = "lLTCustColor"
        Me.lLTCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lLTCustColor.TabIndex = 9
        Me.lLTCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorLT
        '
        Me.llSelColorLT.AccessibleDescription = "other_color"
        Me.llSelColorLT.AutoSize = True
        Me.llSelColorLT.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorLT.Location = New System.Drawing.Point(464, 45)
        Me.llSelColorLT.Name = "llSelColorLT"
        Me.llSelColorLT.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorLT.TabIndex = 8
        Me.llSelColorLT.TabStop = True
        Me.llSelColorLT.Text = "Other color..."
        '
        'lTextColor
        '
        Me.lTextColor.AccessibleDescription = "text_color"
        Me.lTextColor.AutoSize = True
        Me.lTextColor.Location = New System.Drawing.Point(51, 45)
        Me.lTextColor.Name = "lTextColor"
        Me.lTextColor.Size = New System.Drawing.Size(59, 15)
        Me.lTextColor.TabIndex = 6
        Me.lTextColor.Text = "Text color"
        '
        'nudFSL
        '
        Me.nudFSL.BackColor = System.Drawing.Color.White
        Me.nudFSL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFSL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudFSL.Location = New System.Drawing.Point(534, 9)
        Me.nudFSL.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFSL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFSL.Name = "nudFSL"
        Me.nudFSL.Size = New System.Drawing.Size(38, 23)
        Me.nudFSL.TabIndex = 5
        Me.nudFSL.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cbFNL
        '
        Me.cbFNL.BackColor = System.Drawing.Color.White
        Me.cbFNL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFNL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFNL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.cbFNL.FormattingEnabled = True
        Me.cbFNL.Location = New System.Drawing.Point(119, 9)
        Me.cbFNL.Name = "cbFNL"
        Me.cbFNL.Size = New System.Drawing.Size(336, 23)
        Me.cbFNL.TabIndex = 3
        '
        'lFS
        '
        Me.lFS.AccessibleDescription = "font_size"
        Me.lFS.AutoSize = True
        Me.lFS.Location = New System.Drawing.Point(472, 13)
        Me.lFS.Name = "lFS"
        Me.lFS.Size = New System.Drawing.Size(53, 15)
        Me.lFS.TabIndex = 4
        Me.lFS.Text = "Font size"
        Me.lFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lFN
        '
        Me.lFN.AccessibleDescription = "font_name"
        Me.lFN.AutoSize = True
        Me.lFN.Location = New System.Drawing.Point(46, 13)
        Me.lFN.Name = "lFN"
        Me.lFN.Size = New System.Drawing.Size(64, 15)
        Me.lFN.TabIndex = 2
        Me.lFN.Text = "Font name"
        '
        'lLabels
        '
        Me.lLabels.AccessibleDescription = "label_appearance"
        Me.lLabels.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lLabels.Font = New System.Drawing.Font("Segoe UI", 15.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lLabels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.lLabels.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lLabels.Location = New System.Drawing.Point(9, 9)
        Me.lLabels.Name = "lLabels"
        Me.lLabels.Size = New System.Drawing.Size(581, 28)
        Me.lLabels.TabIndex = 0
        Me.lLabels.Text = "Default appearance of labels"
        Me.lLabels.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lEvents
        '
        Me.lEvents.AccessibleDescription = "event_appearance"
        Me.lEvents.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lEvents.Font = New System.Drawing.Font("Segoe UI", 15.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lEvents.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.lEvents.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lEvents.Location = New System.Drawing.Point(9, 189)
        Me.lEvents.Name = "lEvents"
        Me.lEvents.Size = New System.Drawing.Size(581, 28)
        Me.lEvents.TabIndex = 16
        Me.lEvents.Text = "Default appearance of event"
        Me.lEvents.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pE
        '
        Me.pE.BackColor = System.Drawing.Color.White
        Me.pE.Controls.Add(Me.cbVL)
        Me.pE.Controls.Add(Me.cbHL)
        Me.pE.Controls.Add(Me.pEBColor)
        Me.pE.Controls.Add(Me.pETColor)
        Me.pE.Controls.Add(Me.pEPreview)
        Me.pE.Controls.Add(Me.lPreview)
        Me.pE.Controls.Add(Me.cbSeconds)
        Me.pE.Controls.Add(Me.cbMins)
        Me.pE.Controls.Add(Me.cbHours)
        Me.pE.Controls.Add(Me.cbDays)
        Me.pE.Controls.Add(Me.cbWeeks)
        Me.pE.Controls.Add(Me.cbMonths)
        Me.pE.Controls.Add(Me.cbYears)
        Me.pE.Controls.Add(Me.lDisp)
        Me.pE.Controls.Add(Me.lBCE)
        Me.pE.Controls.Add(Me.lEBCustColor)
        Me.pE.Controls.Add(Me.llSelColorEB)
        Me.pE.Controls.Add(Me.lETCustColor)
        Me.pE.Controls.Add(Me.llSelColorET)
        Me.pE.Controls.Add(Me.lTC)
        Me.pE.Controls.Add(Me.nudFSE)
        Me.pE.Controls.Add(Me.cbFNE)
        Me.pE.Controls.Add(Me.lFSE)
        Me.pE.Controls.Add(Me.lFNE)
        Me.pE.Location = New System.Drawing.Point(9, 217)
        Me.pE.Name = "pE"
        Me.pE.Size = New System.Drawing.Size(581, 294)
        Me.pE.TabIndex = 17
        '
        'cbVL
        '
        Me.cbVL.AccessibleDescription = "vline"
        Me.cbVL.AutoSize = True
        Me.cbVL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbVL.Location = New System.Drawing.Point(119, 245)
        Me.cbVL.Name = "cbVL"
        Me.cbVL.Size = New System.Drawing.Size(84, 19)
        Me.cbVL.TabIndex = 39
        Me.cbVL.Text = "Vertical line"
        Me.cbVL.UseVisualStyleBackColor = True
        '
        'cbHL
        '
        Me.cbHL.AccessibleDescription = "line"
        Me.cbHL.AutoSize = True
        Me.cbHL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbHL.Location = New System.Drawing.Point(119, 217)
        Me.cbHL.Name = "cbHL"
        Me.cbHL.Size = New System.Drawing.Size(100, 19)
        Me.cbHL.TabIndex = 38
        Me.cbHL.Text = "Horizontal line"
        Me.cbHL.UseVisualStyleBackColor = True
        '
        'pEBColor
        '
        Me.pEBColor.Controls.Add(Me.lEBC3)
        Me.pEBColor.Controls.Add(Me.lEBC1)
        Me.pEBColor.Controls.Add(Me.lEBC2)
        Me.pEBColor.Controls.Add(Me.lEBC4)
        Me.pEBColor.Controls.Add(Me.lEBC5)
        Me.pEBColor.Controls.Add(Me.lEBC6)
        Me.pEBColor.Controls.Add(Me.lEBC7)
        Me.pEBColor.Controls.Add(Me.lEBC8)
        Me.pEBColor.Controls.Add(Me.lEBC9)
        Me.pEBColor.Controls.Add(Me.lEBC10)
        Me.pEBColor.Controls.Add(Me.lEBC11)
        Me.pEBColor.Controls.Add(Me.lEBC12)
        Me.pEBColor.Controls.Add(Me.lEBC13)
        Me.pEBColor.Controls.Add(Me.lEBC14)
        Me.pEBColor.Location = New System.Drawing.Point(119, 73)
        Me.pEBColor.Name = "pEBColor"
        Me.pEBColor.Size = New System.Drawing.Size(348, 23)
        Me.pEBColor.TabIndex = 27
        '
        'lEBC3
        '
        Me.lEBC3.AccessibleName = ""
        Me.lEBC3.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.lEBC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC3.ForeColor = System.Drawing.Color.White
        Me.lEBC3.Location = New System.Drawing.Point(48, 0)
        Me.lEBC3.Name = "lEBC3"
        Me.lEBC3.Size = New System.Drawing.Size(24, 23)
        Me.lEBC3.TabIndex = 523
        Me.lEBC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC1
        '
        Me.lEBC1.AccessibleName = ""
        Me.lEBC1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.lEBC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC1.ForeColor = System.Drawing.Color.White
        Me.lEBC1.Location = New System.Drawing.Point(0, 0)
        Me.lEBC1.Name = "lEBC1"
        Me.lEBC1.Size = New System.Drawing.Size(24, 23)
        Me.lEBC1.TabIndex = 521
        Me.lEBC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC2
        '
        Me.lEBC2.AccessibleName = ""
        Me.lEBC2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.lEBC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC2.ForeColor = System.Drawing.Color.White
        Me.lEBC2.Location = New System.Drawing.Point(24, 0)
        Me.lEBC2.Name = "lEBC2"
        Me.lEBC2.Size = New System.Drawing.Size(24, 23)
        Me.lEBC2.TabIndex = 522
        Me.lEBC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC4
        '
        Me.lEBC4.AccessibleName = ""
        Me.lEBC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(162, Byte), Integer))
        Me.lEBC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC4.ForeColor = System.Drawing.Color.White
        Me.lEBC4.Location = New System.Drawing.Point(72, 0)
        Me.lEBC4.Name = "lEBC4"
        Me.lEBC4.Size = New System.Drawing.Size(24, 23)
        Me.lEBC4.TabIndex = 524
        Me.lEBC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC5
        '
        Me.lEBC5.AccessibleName = ""
        Me.lEBC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.lEBC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC5.ForeColor = System.Drawing.Color.White
        Me.lEBC5.Location = New System.Drawing.Point(96, 0)
        Me.lEBC5.Name = "lEBC5"
        Me.lEBC5.Size = New System.Drawing.Size(24, 23)
        Me.lEBC5.TabIndex = 525
        Me.lEBC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC6
        '
        Me.lEBC6.AccessibleName = ""
        Me.lEBC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lEBC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC6.ForeColor = System.Drawing.Color.White
        Me.lEBC6.Location = New System.Drawing.Point(120, 0)
        Me.lEBC6.Name = "lEBC6"
        Me.lEBC6.Size = New System.Drawing.Size(24, 23)
        Me.lEBC6.TabIndex = 526
        Me.lEBC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC7
        '
        Me.lEBC7.AccessibleName = ""
        Me.lEBC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(125, Byte), Integer))
        Me.lEBC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC7.ForeColor = System.Drawing.Color.White
        Me.lEBC7.Location = New System.Drawing.Point(144, 0)
        Me.lEBC7.Name = "lEBC7"
        Me.lEBC7.Size = New System.Drawing.Size(24, 23)
        Me.lEBC7.TabIndex = 527
        Me.lEBC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC8
        '
        Me.lEBC8.AccessibleName = ""
        Me.lEBC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(19, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.lEBC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC8.ForeColor = System.Drawing.Color.White
        Me.lEBC8.Location = New System.Drawing.Point(168, 0)
        Me.lEBC8.Name = "lEBC8"
        Me.lEBC8.Size = New System.Drawing.Size(24, 23)
        Me.lEBC8.TabIndex = 530
        Me.lEBC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC9
        '
        Me.lEBC9.AccessibleName = ""
        Me.lEBC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lEBC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC9.ForeColor = System.Drawing.Color.White
        Me.lEBC9.Location = New System.Drawing.Point(192, 0)
        Me.lEBC9.Name = "lEBC9"
        Me.lEBC9.Size = New System.Drawing.Size(24, 23)
        Me.lEBC9.TabIndex = 531
        Me.lEBC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC10
        '
        Me.lEBC10.AccessibleName = ""
        Me.lEBC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(114, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(173, Byte), Integer))
        Me.lEBC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC10.ForeColor = System.Drawing.Color.White
        Me.lEBC10.Location = New System.Drawing.Point(216, 0)
        Me.lEBC10.Name = "lEBC10"
        Me.lEBC10.Size = New System.Drawing.Size(24, 23)
        Me.lEBC10.TabIndex = 532
        Me.lEBC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC11
        '
        Me.lEBC11.AccessibleName = ""
        Me.lEBC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lEBC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC11.ForeColor = System.Drawing.Color.White
        Me.lEBC11.Location = New System.Drawing.Point(240, 0)
        Me.lEBC11.Name = "lEBC11"
        Me.lEBC11.Size = New System.Drawing.Size(24, 23)
        Me.lEBC11.TabIndex = 533
        Me.lEBC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC12
        '
        Me.lEBC12.AccessibleName = ""
        Me.lEBC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lEBC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC12.ForeColor = System.Drawing.Color.White
        Me.lEBC12.Location = New System.Drawing.Point(264, 0)
        Me.lEBC12.Name = "lEBC12"
        Me.lEBC12.Size = New System.Drawing.Size(24, 23)
        Me.lEBC12.TabIndex = 534
        Me.lEBC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC13
        '
        Me.lEBC13.AccessibleName = ""
        Me.lEBC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lEBC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC13.ForeColor = System.Drawing.Color.White
        Me.lEBC13.Location = New System.Drawing.Point(288, 0)
        Me.lEBC13.Name = "lEBC13"
        Me.lEBC13.Size = New System.Drawing.Size(24, 23)
        Me.lEBC13.TabIndex = 535
        Me.lEBC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC14
        '
        Me.lEBC14.AccessibleName = ""
        Me.lEBC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lEBC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC14.ForeColor = System.Drawing.Color.White
        Me.lEBC14.Location = New System.Drawing.Point(312, 0)
        Me.lEBC14.Name = "lEBC14"
        Me.lEBC14.Size = New System.Drawing.Size(24, 23)
        Me.lEBC14.TabIndex = 536
        Me.lEBC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pETColor
        '
        Me.pETColor.Controls.Add(Me.lETC5)
        Me.pETColor.Controls.Add(Me.lETC1)
        Me.pETColor.Controls.Add(Me.lETC2)
        Me.pETColor.Controls.Add(Me.lETC3)
        Me.pETColor.Controls.Add(Me.lETC4)
        Me.pETColor.Controls.Add(Me.lETC6)
        Me.pETColor.Controls.Add(Me.lETC7)
        Me.pETColor.Controls.Add(Me.lETC8)
        Me.pETColor.Controls.Add(Me.lETC9)
        Me.pETColor.Controls.Add(Me.lETC10)
        Me.pETColor.Controls.Add(Me.lETC11)
        Me.pETColor.Controls.Add(Me.lETC12)
        Me.pETColor.Controls.Add(Me.lETC13)
        Me.pETColor.Controls.Add(Me.lETC14)
        Me.pETColor.Location = New System.Drawing.Point(119, 41)
        Me.pETColor.Name = "pETColor"
        Me.pETColor.Size = New System.Drawing.Size(348, 23)
        Me.pETColor.TabIndex = 23
        '
        'lETC5
        '
        Me.lETC5.AccessibleName = ""
        Me.lETC5.BackColor = System.Drawing.Color.FromArgb(CType(CType(112, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(160, Byte), Integer))
        Me.lETC5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC5.ForeColor = System.Drawing.Color.White
        Me.lETC5.Location = New System.Drawing.Point(96, 0)
        Me.lETC5.Name = "lETC5"
        Me.lETC5.Size = New System.Drawing.Size(24, 23)
        Me.lETC5.TabIndex = 525
        Me.lETC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC1
        '
        Me.lETC1.AccessibleName = ""
        Me.lETC1.BackColor = System.Drawing.Color.Black
        Me.lETC1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC1.ForeColor = System.Drawing.Color.White
        Me.lETC1.Location = New System.Drawing.Point(0, 0)
        Me.lETC1.Name = "lETC1"
        Me.lETC1.Size = New System.Drawing.Size(24, 23)
        Me.lETC1.TabIndex = 521
        Me.lETC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC2
        '
        Me.lETC2.AccessibleName = ""
        Me.lETC2.BackColor = System.Drawing.Color.White
        Me.lETC2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC2.ForeColor = System.Drawing.Color.White
        Me.lETC2.Location = New System.Drawing.Point(24, 0)
        Me.lETC2.Name = "lETC2"
        Me.lETC2.Size = New System.Drawing.Size(24, 23)
        Me.lETC2.TabIndex = 522
        Me.lETC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC3
        '
        Me.lETC3.AccessibleName = ""
        Me.lETC3.BackColor = System.Drawing.Color.Yellow
        Me.lETC3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC3.ForeColor = System.Drawing.Color.White
        Me.lETC3.Location = New System.Drawing.Point(48, 0)
        Me.lETC3.Name = "lETC3"
        Me.lETC3.Size = New System.Drawing.Size(24, 23)
        Me.lETC3.TabIndex = 523
        Me.lETC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC4
        '
        Me.lETC4.AccessibleName = ""
        Me.lETC4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(39, Byte), Integer))
        Me.lETC4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC4.ForeColor = System.Drawing.Color.White
        Me.lETC4.Location = New System.Drawing.Point(72, 0)
        Me.lETC4.Name = "lETC4"
        Me.lETC4.Size = New System.Drawing.Size(24, 23)
        Me.lETC4.TabIndex = 524
        Me.lETC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC6
        '
        Me.lETC6.AccessibleName = ""
        Me.lETC6.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(150, Byte), Integer), CType(CType(70, Byte), Integer))
        Me.lETC6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC6.ForeColor = System.Drawing.Color.White
        Me.lETC6.Location = New System.Drawing.Point(120, 0)
        Me.lETC6.Name = "lETC6"
        Me.lETC6.Size = New System.Drawing.Size(24, 23)
        Me.lETC6.TabIndex = 526
        Me.lETC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC7
        '
        Me.lETC7.AccessibleName = ""
        Me.lETC7.BackColor = System.Drawing.Color.FromArgb(CType(CType(136, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(21, Byte), Integer))
        Me.lETC7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC7.ForeColor = System.Drawing.Color.White
        Me.lETC7.Location = New System.Drawing.Point(144, 0)
        Me.lETC7.Name = "lETC7"
        Me.lETC7.Size = New System.Drawing.Size(24, 23)
        Me.lETC7.TabIndex = 527
        Me.lETC7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC8
        '
        Me.lETC8.AccessibleName = ""
        Me.lETC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.lETC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC8.ForeColor = System.Drawing.Color.White
        Me.lETC8.Location = New System.Drawing.Point(168, 0)
        Me.lETC8.Name = "lETC8"
        Me.lETC8.Size = New System.Drawing.Size(24, 23)
        Me.lETC8.TabIndex = 530
        Me.lETC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC9
        '
        Me.lETC9.AccessibleName = ""
        Me.lETC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lETC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC9.ForeColor = System.Drawing.Color.White
        Me.lETC9.Location = New System.Drawing.Point(192, 0)
        Me.lETC9.Name = "lETC9"
        Me.lETC9.Size = New System.Drawing.Size(24, 23)
        Me.lETC9.TabIndex = 531
        Me.lETC9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC10
        '
        Me.lETC10.AccessibleName = ""
        Me.lETC10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(14, Byte), Integer))
        Me.lETC10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC10.ForeColor = System.Drawing.Color.White
        Me.lETC10.Location = New System.Drawing.Point(216, 0)
        Me.lETC10.Name = "lETC10"
        Me.lETC10.Size = New System.Drawing.Size(24, 23)
        Me.lETC10.TabIndex = 532
        Me.lETC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC11
        '
        Me.lETC11.AccessibleName = ""
        Me.lETC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(228, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.lETC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC11.ForeColor = System.Drawing.Color.White
        Me.lETC11.Location = New System.Drawing.Point(240, 0)
        Me.lETC11.Name = "lETC11"
        Me.lETC11.Size = New System.Drawing.Size(24, 23)
        Me.lETC11.TabIndex = 533
        Me.lETC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC12
        '
        Me.lETC12.AccessibleName = ""
        Me.lETC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.lETC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC12.ForeColor = System.Drawing.Color.White
        Me.lETC12.Location = New System.Drawing.Point(264, 0)
        Me.lETC12.Name = "lETC12"
        Me.lETC12.Size = New System.Drawing.Size(24, 23)
        Me.lETC12.TabIndex = 534
        Me.lETC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC13
        '
        Me.lETC13.AccessibleName = ""
        Me.lETC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(234, Byte), Integer))
        Me.lETC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC13.ForeColor = System.Drawing.Color.White
        Me.lETC13.Location = New System.Drawing.Point(288, 0)
        Me.lETC13.Name = "lETC13"
        Me.lETC13.Size = New System.Drawing.Size(24, 23)
        Me.lETC13.TabIndex = 535
        Me.lETC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lETC14
        '
        Me.lETC14.AccessibleName = ""
        Me.lETC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(200, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(231, Byte), Integer))
        Me.lETC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETC14.ForeColor = System.Drawing.Color.White
        Me.lETC14.Location = New System.Drawing.Point(312, 0)
        Me.lETC14.Name = "lETC14"
        Me.lETC14.Size = New System.Drawing.Size(24, 23)
        Me.lETC14.TabIndex = 536
        Me.lETC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pEPreview
        '
        Me.pEPreview.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.pEPreview.Controls.Add(Me.lVL)
        Me.pEPreview.Controls.Add(Me.lHL)
        Me.pEPreview.Controls.Add(Me.lTime)
        Me.pEPreview.Controls.Add(Me.lEventP)
        Me.pEPreview.Controls.Add(Me.lDate)
        Me.pEPreview.ForeColor = System.Drawing.Color.White
        Me.pEPreview.Location = New System.Drawing.Point(305, 131)
        Me.pEPreview.Name = "pEPreview"
        Me.pEPreview.Size = New System.Drawing.Size(267, 148)
        Me.pEPreview.TabIndex = 41
        '
        'lVL
        '
        Me.lVL.BackColor = System.Drawing.Color.White
        Me.lVL.Location = New System.Drawing.Point(133, 72)
        Me.lVL.Name = "lVL"
        Me.lVL.Size = New System.Drawing.Size(1, 1000)
        Me.lVL.TabIndex = 187
        '
        'lHL
        '
        Me.lHL.BackColor = System.Drawing.Color.White
        Me.lHL.Location = New System.Drawing.Point(-346, 72)
        Me.lHL.Name = "lHL"
        Me.lHL.Size = New System.Drawing.Size(1000, 1)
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
        'lEventP
        '
        Me.lEventP.AccessibleDescription = "test_event"
        Me.lEventP.AutoSize = True
        Me.lEventP.Location = New System.Drawing.Point(0, 2)
        Me.lEventP.Name = "lEventP"
        Me.lEventP.Size = New System.Drawing.Size(103, 15)
        Me.lEventP.TabIndex = 184
        Me.lEventP.Text = "This is a test event"
        Me.lEventP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'lPreview
        '
        Me.lPreview.AccessibleDescription = "preview"
        Me.lPreview.AutoSize = True
        Me.lPreview.Location = New System.Drawing.Point(305, 107)
        Me.lPreview.Name = "lPreview"
        Me.lPreview.Size = New System.Drawing.Size(48, 15)
        Me.lPreview.TabIndex = 40
        Me.lPreview.Text = "Preview"
        '
        'cbSeconds
        '
        Me.cbSeconds.AccessibleDescription = "secs1"
        Me.cbSeconds.AutoSize = True
        Me.cbSeconds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbSeconds.Location = New System.Drawing.Point(119, 189)
        Me.cbSeconds.Name = "cbSeconds"
        Me.cbSeconds.Size = New System.Drawing.Size(67, 19)
        Me.cbSeconds.TabIndex = 37
        Me.cbSeconds.Text = "Seconds"
        Me.cbSeconds.UseVisualStyleBackColor = True
        '
        'cbMins
        '
        Me.cbMins.AccessibleDescription = "mins3"
        Me.cbMins.AutoSize = True
        Me.cbMins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbMins.Location = New System.Drawing.Point(195, 161)
        Me.cbMins.Name = "cbMins"
        Me.cbMins.Size = New System.Drawing.Size(66, 19)
        Me.cbMins.TabIndex = 36
        Me.cbMins.Text = "Minutes"
        Me.cbMins.UseVisualStyleBackColor = True
        '
        'cbHours
        '
        Me.cbHours.AccessibleDescription = "hours2"
        Me.cbHours.AutoSize = True
        Me.cbHours.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbHours.Location = New System.Drawing.Point(119, 161)
        Me.cbHours.Name = "cbHours"
        Me.cbHours.Size = New System.Drawing.Size(55, 19)
        Me.cbHours.TabIndex = 35
        Me.cbHours.Text = "Hours"
        Me.cbHours.UseVisualStyleBackColor = True
        '
        'cbDays
        '
        Me.cbDays.AccessibleDescription = "days2"
        Me.cbDays.AutoSize = True
        Me.cbDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbDays.Location = New System.Drawing.Point(195, 133)
        Me.cbDays.Name = "cbDays"
        Me.cbDays.Size = New System.Drawing.Size(48, 19)
        Me.cbDays.TabIndex = 34
        Me.cbDays.Text = "Days"
        Me.cbDays.UseVisualStyleBackColor = True
        '
        'cbWeeks
        '
        Me.cbWeeks.AccessibleDescription = "weeks2"
        Me.cbWeeks.AutoSize = True
        Me.cbWeeks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbWeeks.Location = New System.Drawing.Point(119, 133)
        Me.cbWeeks.Name = "cbWeeks"
        Me.cbWeeks.Size = New System.Drawing.Size(57, 19)
        Me.cbWeeks.TabIndex = 33
        Me.cbWeeks.Text = "Weeks"
        Me.cbWeeks.UseVisualStyleBackColor = True
        '
        'cbMonths
        '
        Me.cbMonths.AccessibleDescription = "month1"
        Me.cbMonths.AutoSize = True
        Me.cbMonths.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbMonths.Location = New System.Drawing.Point(195, 105)
        Me.cbMonths.Name = "cbMonths"
        Me.cbMonths.Size = New System.Drawing.Size(64, 19)
        Me.cbMonths.TabIndex = 32
        Me.cbMonths.Text = "Months"
        Me.cbMonths.UseVisualStyleBackColor = True
        '
        'cbYears
        '
        Me.cbYears.AccessibleDescription = "years1"
        Me.cbYears.AutoSize = True
        Me.cbYears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbYears.Location = New System.Drawing.Point(119, 105)
        Me.cbYears.Name = "cbYears"
        Me.cbYears.Size = New System.Drawing.Size(51, 19)
        Me.cbYears.TabIndex = 31
        Me.cbYears.Text = "Years"
        Me.cbYears.UseVisualStyleBackColor = True
        '
        'lDisp
        '
        Me.lDisp.AccessibleDescription = "disp"
        Me.lDisp.AutoSize = True
        Me.lDisp.Location = New System.Drawing.Point(65, 107)
        Me.lDisp.Name = "lDisp"
        Me.lDisp.Size = New System.Drawing.Size(45, 15)
        Me.lDisp.TabIndex = 30
        Me.lDisp.Text = "Display"
        '
        'lBCE
        '
        Me.lBCE.AccessibleDescription = "bcolor"
        Me.lBCE.AutoSize = True
        Me.lBCE.Location = New System.Drawing.Point(9, 77)
        Me.lBCE.Name = "lBCE"
        Me.lBCE.Size = New System.Drawing.Size(101, 15)
        Me.lBCE.TabIndex = 26
        Me.lBCE.Text = "Background color"
        '
        'lEBCustColor
        '
        Me.lEBCustColor.AccessibleName = ""
        Me.lEBCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lEBCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBCustColor.ForeColor = System.Drawing.Color.White
        Me.lEBCustColor.Location = New System.Drawing.Point(549, 73)
        Me.lEBCustColor.Name = "lEBCustColor"
        Me.lEBCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lEBCustColor.TabIndex = 29
        Me.lEBCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorEB
        '
        Me.llSelColorEB.AccessibleDescription = "other_color"
        Me.llSelColorEB.AutoSize = True
        Me.llSelColorEB.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorEB.Location = New System.Drawing.Point(464, 77)
        Me.llSelColorEB.Name = "llSelColorEB"
        Me.llSelColorEB.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorEB.TabIndex = 28
        Me.llSelColorEB.TabStop = True
        Me.llSelColorEB.Text = "Other color..."
        '
        'lETCustColor
        '
        Me.lETCustColor.AccessibleName = ""
        Me.lETCustColor.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lETCustColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lETCustColor.ForeColor = System.Drawing.Color.White
        Me.lETCustColor.Location = New System.Drawing.Point(549, 41)
        Me.lETCustColor.Name = "lETCustColor"
        Me.lETCustColor.Size = New System.Drawing.Size(23, 23)
        Me.lETCustColor.TabIndex = 25
        Me.lETCustColor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorET
        '
        Me.llSelColorET.AccessibleDescription = "other_color"
        Me.llSelColorET.AutoSize = True
        Me.llSelColorET.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorET.Location = New System.Drawing.Point(464, 45)
        Me.llSelColorET.Name = "llSelColorET"
        Me.llSelColorET.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorET.TabIndex = 24
        Me.llSelColorET.TabStop = True
        Me.llSelColorET.Text = "Other color..."
        '
        'lTC
        '
        Me.lTC.AccessibleDescription = "text_color"
        Me.lTC.AutoSize = True
        Me.lTC.Location = New System.Drawing.Point(51, 45)
        Me.lTC.Name = "lTC"
        Me.lTC.Size = New System.Drawing.Size(59, 15)
        Me.lTC.TabIndex = 22
        Me.lTC.Text = "Text color"
        '
        'nudFSE
        '
        Me.nudFSE.BackColor = System.Drawing.Color.White
        Me.nudFSE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFSE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudFSE.Location = New System.Drawing.Point(534, 9)
        Me.nudFSE.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFSE.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFSE.Name = "nudFSE"
        Me.nudFSE.Size = New System.Drawing.Size(38, 23)
        Me.nudFSE.TabIndex = 21
        Me.nudFSE.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cbFNE
        '
        Me.cbFNE.BackColor = System.Drawing.Color.White
        Me.cbFNE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFNE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFNE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.cbFNE.FormattingEnabled = True
        Me.cbFNE.Location = New System.Drawing.Point(119, 9)
        Me.cbFNE.Name = "cbFNE"
        Me.cbFNE.Size = New System.Drawing.Size(336, 23)
        Me.cbFNE.TabIndex = 19
        '
        'lFSE
        '
        Me.lFSE.AccessibleDescription = "font_size"
        Me.lFSE.AutoSize = True
        Me.lFSE.Location = New System.Drawing.Point(472, 13)
        Me.lFSE.Name = "lFSE"
        Me.lFSE.Size = New System.Drawing.Size(53, 15)
        Me.lFSE.TabIndex = 20
        Me.lFSE.Text = "Font size"
        Me.lFSE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lFNE
        '
        Me.lFNE.AccessibleDescription = "font_name"
        Me.lFNE.AutoSize = True
        Me.lFNE.Location = New System.Drawing.Point(46, 13)
        Me.lFNE.Name = "lFNE"
        Me.lFNE.Size = New System.Drawing.Size(64, 15)
        Me.lFNE.TabIndex = 18
        Me.lFNE.Text = "Font name"
        '
        'lCountsSettings
        '
        Me.lCountsSettings.AccessibleDescription = "counts_set"
        Me.lCountsSettings.BackColor = System.Drawing.Color.FromArgb(CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lCountsSettings.Font = New System.Drawing.Font("Segoe UI", 15.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lCountsSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.lCountsSettings.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lCountsSettings.Location = New System.Drawing.Point(9, 520)
        Me.lCountsSettings.Name = "lCountsSettings"
        Me.lCountsSettings.Size = New System.Drawing.Size(581, 28)
        Me.lCountsSettings.TabIndex = 42
        Me.lCountsSettings.Text = "Counts settings"
        Me.lCountsSettings.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pCS
        '
        Me.pCS.BackColor = System.Drawing.Color.White
        Me.pCS.Controls.Add(Me.nudMi)
        Me.pCS.Controls.Add(Me.lMin)
        Me.pCS.Controls.Add(Me.nudH)
        Me.pCS.Controls.Add(Me.lHour)
        Me.pCS.Controls.Add(Me.nudD)
        Me.pCS.Controls.Add(Me.lDay)
        Me.pCS.Controls.Add(Me.nudW)
        Me.pCS.Controls.Add(Me.lWeek)
        Me.pCS.Controls.Add(Me.nudM)
        Me.pCS.Controls.Add(Me.lMonth)
        Me.pCS.Controls.Add(Me.nudY)
        Me.pCS.Controls.Add(Me.lYear)
        Me.pCS.Controls.Add(Me.lPre)
        Me.pCS.Controls.Add(Me.nudRef)
        Me.pCS.Controls.Add(Me.lRef)
        Me.pCS.Location = New System.Drawing.Point(9, 548)
        Me.pCS.Name = "pCS"
        Me.pCS.Size = New System.Drawing.Size(581, 73)
        Me.pCS.TabIndex = 43
        '
        'nudMi
        '
        Me.nudMi.BackColor = System.Drawing.Color.White
        Me.nudMi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudMi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudMi.Location = New System.Drawing.Point(544, 9)
        Me.nudMi.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudMi.Name = "nudMi"
        Me.nudMi.Size = New System.Drawing.Size(27, 23)
        Me.nudMi.TabIndex = 56
        Me.nudMi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lMin
        '
        Me.lMin.AccessibleDescription = "mins3"
        Me.lMin.AutoSize = True
        Me.lMin.Location = New System.Drawing.Point(485, 13)
        Me.lMin.Name = "lMin"
        Me.lMin.Size = New System.Drawing.Size(50, 15)
        Me.lMin.TabIndex = 55
        Me.lMin.Text = "Minutes"
        '
        'nudH
        '
        Me.nudH.BackColor = System.Drawing.Color.White
        Me.nudH.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudH.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudH.Location = New System.Drawing.Point(451, 9)
        Me.nudH.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudH.Name = "nudH"
        Me.nudH.Size = New System.Drawing.Size(27, 23)
        Me.nudH.TabIndex = 54
        Me.nudH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lHour
        '
        Me.lHour.AccessibleDescription = "hours2"
        Me.lHour.AutoSize = True
        Me.lHour.Location = New System.Drawing.Point(403, 13)
        Me.lHour.Name = "lHour"
        Me.lHour.Size = New System.Drawing.Size(39, 15)
        Me.lHour.TabIndex = 53
        Me.lHour.Text = "Hours"
        '
        'nudD
        '
        Me.nudD.BackColor = System.Drawing.Color.White
        Me.nudD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudD.Location = New System.Drawing.Point(369, 9)
        Me.nudD.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudD.Name = "nudD"
        Me.nudD.Size = New System.Drawing.Size(27, 23)
        Me.nudD.TabIndex = 52
        Me.nudD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lDay
        '
        Me.lDay.AccessibleDescription = "days2"
        Me.lDay.AutoSize = True
        Me.lDay.Location = New System.Drawing.Point(328, 13)
        Me.lDay.Name = "lDay"
        Me.lDay.Size = New System.Drawing.Size(32, 15)
        Me.lDay.TabIndex = 51
        Me.lDay.Text = "Days"
        '
        'nudW
        '
        Me.nudW.BackColor = System.Drawing.Color.White
        Me.nudW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudW.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudW.Location = New System.Drawing.Point(294, 9)
        Me.nudW.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudW.Name = "nudW"
        Me.nudW.Size = New System.Drawing.Size(27, 23)
        Me.nudW.TabIndex = 50
        Me.nudW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lWeek
        '
        Me.lWeek.AccessibleDescription = "weeks2"
        Me.lWeek.AutoSize = True
        Me.lWeek.Location = New System.Drawing.Point(244, 13)
        Me.lWeek.Name = "lWeek"
        Me.lWeek.Size = New System.Drawing.Size(41, 15)
        Me.lWeek.TabIndex = 49
        Me.lWeek.Text = "Weeks"
        '
        'nudM
        '
        Me.nudM.BackColor = System.Drawing.Color.White
        Me.nudM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudM.Location = New System.Drawing.Point(210, 9)
        Me.nudM.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudM.Name = "nudM"
        Me.nudM.Size = New System.Drawing.Size(27, 23)
        Me.nudM.TabIndex = 48
        Me.nudM.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lMonth
        '
        Me.lMonth.AccessibleDescription = "month1"
        Me.lMonth.AutoSize = True
        Me.lMonth.Location = New System.Drawing.Point(153, 13)
        Me.lMonth.Name = "lMonth"
        Me.lMonth.Size = New System.Drawing.Size(48, 15)
        Me.lMonth.TabIndex = 47
        Me.lMonth.Text = "Months"
        '
        'nudY
        '
        Me.nudY.BackColor = System.Drawing.Color.White
        Me.nudY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudY.Location = New System.Drawing.Point(119, 9)
        Me.nudY.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.nudY.Name = "nudY"
        Me.nudY.Size = New System.Drawing.Size(27, 23)
        Me.nudY.TabIndex = 46
        Me.nudY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lYear
        '
        Me.lYear.AccessibleDescription = "years1"
        Me.lYear.AutoSize = True
        Me.lYear.Location = New System.Drawing.Point(75, 13)
        Me.lYear.Name = "lYear"
        Me.lYear.Size = New System.Drawing.Size(35, 15)
        Me.lYear.TabIndex = 45
        Me.lYear.Text = "Years"
        '
        'lPre
        '
        Me.lPre.AccessibleDescription = "precision"
        Me.lPre.AutoSize = True
        Me.lPre.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel)
        Me.lPre.Location = New System.Drawing.Point(9, 13)
        Me.lPre.Name = "lPre"
        Me.lPre.Size = New System.Drawing.Size(57, 15)
        Me.lPre.TabIndex = 44
        Me.lPre.Text = "Precision"
        '
        'nudRef
        '
        Me.nudRef.BackColor = System.Drawing.Color.White
        Me.nudRef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudRef.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudRef.Location = New System.Drawing.Point(174, 41)
        Me.nudRef.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudRef.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRef.Name = "nudRef"
        Me.nudRef.Size = New System.Drawing.Size(38, 23)
        Me.nudRef.TabIndex = 58
        Me.nudRef.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'lRef
        '
        Me.lRef.AccessibleDescription = "refresh"
        Me.lRef.AutoSize = True
        Me.lRef.Location = New System.Drawing.Point(9, 45)
        Me.lRef.Name = "lRef"
        Me.lRef.Size = New System.Drawing.Size(156, 15)
        Me.lRef.TabIndex = 57
        Me.lRef.Text = "Refresh frequency (seconds)"
        Me.lRef.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1000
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
        Me.bCancel.Location = New System.Drawing.Point(503, 630)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(87, 27)
        Me.bCancel.TabIndex = 61
        Me.bCancel.Text = "Cancel"
        Me.bCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bReset
        '
        Me.bReset.AccessibleDescription = "reset_no_save"
        Me.bReset.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bReset.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bReset.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bReset.FlatAppearance.BorderSize = 0
        Me.bReset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bReset.ForeColor = System.Drawing.Color.White
        Me.bReset.Image = Global.My.Resources.Resources.reset32
        Me.bReset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bReset.Location = New System.Drawing.Point(9, 630)
        Me.bReset.Name = "bReset"
        Me.bReset.Size = New System.Drawing.Size(147, 27)
        Me.bReset.TabIndex = 59
        Me.bReset.Text = "Reset without Save"
        Me.bReset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bReset.UseVisualStyleBackColor = False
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
        Me.bSave.Location = New System.Drawing.Point(378, 630)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(127, 27)
        Me.bSave.TabIndex = 60
        Me.bSave.Text = "Save && close"
        Me.bSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSave.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.AccessibleDescription = "options"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(598, 673)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bReset)
        Me.Controls.Add(Me.bSave)
        Me.Controls.Add(Me.pCS)
        Me.Controls.Add(Me.lCountsSettings)
        Me.Controls.Add(Me.lEvents)
        Me.Controls.Add(Me.lLabels)
        Me.Controls.Add(Me.pE)
        Me.Controls.Add(Me.p)
        Me.Controls.Add(Me.lCls)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.p.ResumeLayout(False)
        Me.p.PerformLayout()
        Me.pLBColor.ResumeLayout(False)
        Me.pLTColor.ResumeLayout(False)
        CType(Me.nudFSL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pE.ResumeLayout(False)
        Me.pE.PerformLayout()
        Me.pEBColor.ResumeLayout(False)
        Me.pETColor.ResumeLayout(False)
        Me.pEPreview.ResumeLayout(False)
        Me.pEPreview.PerformLayout()
        CType(Me.nudFSE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pCS.ResumeLayout(False)
        Me.pCS.PerformLayout()
        CType(Me.nudMi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
