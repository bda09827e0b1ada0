<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EventEditor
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
        Me.bCancel = New System.Windows.Forms.Button
        Me.bSC = New System.Windows.Forms.Button
        Me.bSA = New System.Windows.Forms.Button
        Me.dtpT = New System.Windows.Forms.DateTimePicker
        Me.dtpD = New System.Windows.Forms.DateTimePicker
        Me.lDT = New System.Windows.Forms.Label
        Me.p = New System.Windows.Forms.Panel
        Me.pTextColor = New System.Windows.Forms.Panel
        Me.lETC5 = New System.Windows.Forms.Label
        Me.lETC1 = New System.Windows.Forms.Label
        Me.lETC2 = New System.Windows.Forms.Label
        Me.lETC3 = New System.Windows.Forms.Label
        Me.lETC4 = New System.Windows.Forms.Label
        Me.lETC6 = New System.Windows.Forms.Label
        Me.lETC7 = New System.Windows.Forms.Label
        Me.lETC8 = New System.Windows.Forms.Label
        Me.lETC9 = New System.Windows.Forms.Label
        Me.lETC10 = New System.Windows.Forms.Label
        Me.lETC11 = New System.Windows.Forms.Label
        Me.lETC12 = New System.Windows.Forms.Label
        Me.lETC13 = New System.Windows.Forms.Label
        Me.lETC14 = New System.Windows.Forms.Label
        Me.lCustColorFore = New System.Windows.Forms.Label
        Me.llSelColorFore = New System.Windows.Forms.LinkLabel
        Me.lTC = New System.Windows.Forms.Label
        Me.pEPreview = New System.Windows.Forms.Panel
        Me.lVL = New System.Windows.Forms.Label
        Me.lHL = New System.Windows.Forms.Label
        Me.lTime = New System.Windows.Forms.Label
        Me.lEventP = New System.Windows.Forms.Label
        Me.lDate = New System.Windows.Forms.Label
        Me.lPreview = New System.Windows.Forms.Label
        Me.cbVL = New System.Windows.Forms.CheckBox
        Me.cbHL = New System.Windows.Forms.CheckBox
        Me.cbSeconds = New System.Windows.Forms.CheckBox
        Me.cbMins = New System.Windows.Forms.CheckBox
        Me.cbHours = New System.Windows.Forms.CheckBox
        Me.cbDays = New System.Windows.Forms.CheckBox
        Me.cbWeeks = New System.Windows.Forms.CheckBox
        Me.cbMonths = New System.Windows.Forms.CheckBox
        Me.cbYears = New System.Windows.Forms.CheckBox
        Me.lDisp = New System.Windows.Forms.Label
        Me.pBackColor = New System.Windows.Forms.Panel
        Me.lEBC5 = New System.Windows.Forms.Label
        Me.lEBC1 = New System.Windows.Forms.Label
        Me.lEBC2 = New System.Windows.Forms.Label
        Me.lEBC3 = New System.Windows.Forms.Label
        Me.lEBC4 = New System.Windows.Forms.Label
        Me.lEBC14 = New System.Windows.Forms.Label
        Me.lEBC6 = New System.Windows.Forms.Label
        Me.lEBC13 = New System.Windows.Forms.Label
        Me.lEBC7 = New System.Windows.Forms.Label
        Me.lEBC12 = New System.Windows.Forms.Label
        Me.lEBC8 = New System.Windows.Forms.Label
        Me.lEBC11 = New System.Windows.Forms.Label
        Me.lEBC9 = New System.Windows.Forms.Label
        Me.lEBC10 = New System.Windows.Forms.Label
        Me.lBC = New System.Windows.Forms.Label
        Me.lCustColorBack = New System.Windows.Forms.Label
        Me.llSelColorBack = New System.Windows.Forms.LinkLabel
        Me.nudFS = New System.Windows.Forms.NumericUpDown
        Me.cbFN = New System.Windows.Forms.ComboBox
        Me.lFS = New System.Windows.Forms.Label
        Me.lFN = New System.Windows.Forms.Label
        Me.tbTooltip = New System.Windows.Forms.TextBox
        Me.lTooltip = New System.Windows.Forms.Label
        Me.tbEvent = New System.Windows.Forms.TextBox
        Me.lEvent = New System.Windows.Forms.Label
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        Me.bSet = New System.Windows.Forms.Button
        Me.p.SuspendLayout()
        Me.pTextColor.SuspendLayout()
        Me.pEPreview.SuspendLayout()
        Me.pBackColor.SuspendLayout()
        CType(Me.nudFS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.bCancel.Location = New System.Drawing.Point(599, 421)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(53, 27)
        Me.bCancel.TabIndex = 25
        Me.bCancel.Text = "Cancel"
        Me.bCancel.UseVisualStyleBackColor = True
        '
        'bSC
        '
        Me.bSC.AccessibleDescription = "save_close1"
        Me.bSC.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bSC.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bSC.FlatAppearance.BorderSize = 0
        Me.bSC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bSC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSC.ForeColor = System.Drawing.Color.White
        Me.bSC.Location = New System.Drawing.Point(490, 421)
        Me.bSC.Name = "bSC"
        Me.bSC.Size = New System.Drawing.Size(100, 27)
        Me.bSC.TabIndex = 24
        Me.bSC.Text = "Save && &Close"
        Me.bSC.UseVisualStyleBackColor = True
        '
        'bSA
        '
        Me.bSA.AccessibleDescription = "save_add1"
        Me.bSA.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.bSA.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.bSA.FlatAppearance.BorderSize = 0
        Me.bSA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(77, Byte), Integer))
        Me.bSA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bSA.ForeColor = System.Drawing.Color.White
        Me.bSA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.bSA.Location = New System.Drawing.Point(359, 421)
        Me.bSA.Name = "bSA"
        Me.bSA.Size = New System.Drawing.Size(111, 27)
        Me.bSA.TabIndex = 23
        Me.bSA.Text = "Save && add"
        Me.bSA.UseVisualStyleBackColor = True
        '
        'dtpT
        '
        Me.dtpT.CustomFormat = "HH:mm:ss"
        Me.dtpT.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpT.Location = New System.Drawing.Point(326, 41)
        Me.dtpT.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtpT.Name = "dtpT"
        Me.dtpT.ShowUpDown = True
        Me.dtpT.Size = New System.Drawing.Size(65, 23)
        Me.dtpT.TabIndex = 5
        '
        'dtpD
        '
        Me.dtpD.CustomFormat = ""
        Me.dtpD.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpD.Location = New System.Drawing.Point(83, 41)
        Me.dtpD.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.dtpD.Name = "dtpD"
        Me.dtpD.Size = New System.Drawing.Size(239, 23)
        Me.dtpD.TabIndex = 4
        '
        'lDT
        '
        Me.lDT.AccessibleDescription = "dt"
        Me.lDT.AutoSize = True
        Me.lDT.Location = New System.Drawing.Point(3, 45)
        Me.lDT.Name = "lDT"
        Me.lDT.Size = New System.Drawing.Size(71, 15)
        Me.lDT.TabIndex = 3
        Me.lDT.Text = "Date && time"
        Me.lDT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'p
        '
        Me.p.BackColor = System.Drawing.Color.White
        Me.p.Controls.Add(Me.pTextColor)
        Me.p.Controls.Add(Me.lCustColorFore)
        Me.p.Controls.Add(Me.llSelColorFore)
        Me.p.Controls.Add(Me.lTC)
        Me.p.Controls.Add(Me.pEPreview)
        Me.p.Controls.Add(Me.lPreview)
        Me.p.Controls.Add(Me.cbVL)
        Me.p.Controls.Add(Me.cbHL)
        Me.p.Controls.Add(Me.cbSeconds)
        Me.p.Controls.Add(Me.cbMins)
        Me.p.Controls.Add(Me.cbHours)
        Me.p.Controls.Add(Me.cbDays)
        Me.p.Controls.Add(Me.cbWeeks)
        Me.p.Controls.Add(Me.cbMonths)
        Me.p.Controls.Add(Me.cbYears)
        Me.p.Controls.Add(Me.lDisp)
        Me.p.Controls.Add(Me.pBackColor)
        Me.p.Controls.Add(Me.lBC)
        Me.p.Controls.Add(Me.lCustColorBack)
        Me.p.Controls.Add(Me.llSelColorBack)
        Me.p.Controls.Add(Me.nudFS)
        Me.p.Controls.Add(Me.cbFN)
        Me.p.Controls.Add(Me.lFS)
        Me.p.Controls.Add(Me.lFN)
        Me.p.Controls.Add(Me.tbTooltip)
        Me.p.Controls.Add(Me.lTooltip)
        Me.p.Controls.Add(Me.dtpT)
        Me.p.Controls.Add(Me.lDT)
        Me.p.Controls.Add(Me.dtpD)
        Me.p.Controls.Add(Me.tbEvent)
        Me.p.Controls.Add(Me.lEvent)
        Me.p.Location = New System.Drawing.Point(9, 9)
        Me.p.Name = "p"
        Me.p.Size = New System.Drawing.Size(643, 392)
        Me.p.TabIndex = 0
        '
        'pTextColor
        '
        Me.pTextColor.Controls.Add(Me.lETC5)
        Me.pTextColor.Controls.Add(Me.lETC1)
        Me.pTextColor.Controls.Add(Me.lETC2)
        Me.pTextColor.Controls.Add(Me.lETC3)
        Me.pTextColor.Controls.Add(Me.lETC4)
        Me.pTextColor.Controls.Add(Me.lETC6)
        Me.pTextColor.Controls.Add(Me.lETC7)
        Me.pTextColor.Controls.Add(Me.lETC8)
        Me.pTextColor.Controls.Add(Me.lETC9)
        Me.pTextColor.Controls.Add(Me.lETC10)
        Me.pTextColor.Controls.Add(Me.lETC11)
        Me.pTextColor.Controls.Add(Me.lETC12)
        Me.pTextColor.Controls.Add(Me.lETC13)
        Me.pTextColor.Controls.Add(Me.lETC14)
        Me.pTextColor.Location = New System.Drawing.Point(117, 137)
        Me.pTextColor.Name = "pTextColor"
        Me.pTextColor.Size = New System.Drawing.Size(345, 23)
        Me.pTextColor.TabIndex = 213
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
        Me.lETC8.Location = New System.Drawing.Point(167, 0)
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
        Me.lETC9.Location = New System.Drawing.Point(191, 0)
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
        Me.lETC10.Location = New System.Drawing.Point(214, 0)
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
        Me.lETC11.Location = New System.Drawing.Point(238, 0)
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
        Me.lETC12.Location = New System.Drawing.Point(262, 0)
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
        Me.lETC13.Location = New System.Drawing.Point(286, 0)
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
        Me.lETC14.Location = New System.Drawing.Point(310, 0)
        Me.lETC14.Name = "lETC14"
        Me.lETC14.Size = New System.Drawing.Size(24, 23)
        Me.lETC14.TabIndex = 536
        Me.lETC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lCustColorFore
        '
        Me.lCustColorFore.AccessibleName = ""
        Me.lCustColorFore.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lCustColorFore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lCustColorFore.ForeColor = System.Drawing.Color.White
        Me.lCustColorFore.Location = New System.Drawing.Point(547, 137)
        Me.lCustColorFore.Name = "lCustColorFore"
        Me.lCustColorFore.Size = New System.Drawing.Size(23, 23)
        Me.lCustColorFore.TabIndex = 215
        Me.lCustColorFore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorFore
        '
        Me.llSelColorFore.AccessibleDescription = "other_color"
        Me.llSelColorFore.AutoSize = True
        Me.llSelColorFore.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorFore.Location = New System.Drawing.Point(462, 141)
        Me.llSelColorFore.Name = "llSelColorFore"
        Me.llSelColorFore.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorFore.TabIndex = 12
        Me.llSelColorFore.TabStop = True
        Me.llSelColorFore.Text = "Other color..."
        '
        'lTC
        '
        Me.lTC.AccessibleDescription = "text_color"
        Me.lTC.AutoSize = True
        Me.lTC.Location = New System.Drawing.Point(49, 141)
        Me.lTC.Name = "lTC"
        Me.lTC.Size = New System.Drawing.Size(59, 15)
        Me.lTC.TabIndex = 212
        Me.lTC.Text = "Text color"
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
        Me.pEPreview.Location = New System.Drawing.Point(343, 227)
        Me.pEPreview.Name = "pEPreview"
        Me.pEPreview.Size = New System.Drawing.Size(267, 148)
        Me.pEPreview.TabIndex = 211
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
        Me.lPreview.Location = New System.Drawing.Point(343, 203)
        Me.lPreview.Name = "lPreview"
        Me.lPreview.Size = New System.Drawing.Size(48, 15)
        Me.lPreview.TabIndex = 210
        Me.lPreview.Text = "Preview"
        '
        'cbVL
        '
        Me.cbVL.AccessibleDescription = "vline"
        Me.cbVL.AutoSize = True
        Me.cbVL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbVL.Location = New System.Drawing.Point(141, 341)
        Me.cbVL.Name = "cbVL"
        Me.cbVL.Size = New System.Drawing.Size(84, 19)
        Me.cbVL.TabIndex = 22
        Me.cbVL.Text = "Vertical line"
        Me.cbVL.UseVisualStyleBackColor = True
        '
        'cbHL
        '
        Me.cbHL.AccessibleDescription = "line"
        Me.cbHL.AutoSize = True
        Me.cbHL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbHL.Location = New System.Drawing.Point(141, 313)
        Me.cbHL.Name = "cbHL"
        Me.cbHL.Size = New System.Drawing.Size(100, 19)
        Me.cbHL.TabIndex = 21
        Me.cbHL.Text = "Horizontal line"
        Me.cbHL.UseVisualStyleBackColor = True
        '
        'cbSeconds
        '
        Me.cbSeconds.AccessibleDescription = "secs1"
        Me.cbSeconds.AutoSize = True
        Me.cbSeconds.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbSeconds.Location = New System.Drawing.Point(141, 285)
        Me.cbSeconds.Name = "cbSeconds"
        Me.cbSeconds.Size = New System.Drawing.Size(67, 19)
        Me.cbSeconds.TabIndex = 20
        Me.cbSeconds.Text = "Seconds"
        Me.cbSeconds.UseVisualStyleBackColor = True
        '
        'cbMins
        '
        Me.cbMins.AccessibleDescription = "mins3"
        Me.cbMins.AutoSize = True
        Me.cbMins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbMins.Location = New System.Drawing.Point(217, 257)
        Me.cbMins.Name = "cbMins"
        Me.cbMins.Size = New System.Drawing.Size(66, 19)
        Me.cbMins.TabIndex = 19
        Me.cbMins.Text = "Minutes"
        Me.cbMins.UseVisualStyleBackColor = True
        '
        'cbHours
        '
        Me.cbHours.AccessibleDescription = "hours2"
        Me.cbHours.AutoSize = True
        Me.cbHours.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbHours.Location = New System.Drawing.Point(141, 257)
        Me.cbHours.Name = "cbHours"
        Me.cbHours.Size = New System.Drawing.Size(55, 19)
        Me.cbHours.TabIndex = 18
        Me.cbHours.Text = "Hours"
        Me.cbHours.UseVisualStyleBackColor = True
        '
        'cbDays
        '
        Me.cbDays.AccessibleDescription = "days2"
        Me.cbDays.AutoSize = True
        Me.cbDays.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbDays.Location = New System.Drawing.Point(217, 229)
        Me.cbDays.Name = "cbDays"
        Me.cbDays.Size = New System.Drawing.Size(48, 19)
        Me.cbDays.TabIndex = 17
        Me.cbDays.Text = "Days"
        Me.cbDays.UseVisualStyleBackColor = True
        '
        'cbWeeks
        '
        Me.cbWeeks.AccessibleDescription = "weeks2"
        Me.cbWeeks.AutoSize = True
        Me.cbWeeks.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbWeeks.Location = New System.Drawing.Point(141, 229)
        Me.cbWeeks.Name = "cbWeeks"
        Me.cbWeeks.Size = New System.Drawing.Size(57, 19)
        Me.cbWeeks.TabIndex = 16
        Me.cbWeeks.Text = "Weeks"
        Me.cbWeeks.UseVisualStyleBackColor = True
        '
        'cbMonths
        '
        Me.cbMonths.AccessibleDescription = "month1"
        Me.cbMonths.AutoSize = True
        Me.cbMonths.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbMonths.Location = New System.Drawing.Point(217, 201)
        Me.cbMonths.Name = "cbMonths"
        Me.cbMonths.Size = New System.Drawing.Size(64, 19)
        Me.cbMonths.TabIndex = 15
        Me.cbMonths.Text = "Months"
        Me.cbMonths.UseVisualStyleBackColor = True
        '
        'cbYears
        '
        Me.cbYears.AccessibleDescription = "years1"
        Me.cbYears.AutoSize = True
        Me.cbYears.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbYears.Location = New System.Drawing.Point(141, 201)
        Me.cbYears.Name = "cbYears"
        Me.cbYears.Size = New System.Drawing.Size(51, 19)
        Me.cbYears.TabIndex = 14
        Me.cbYears.Text = "Years"
        Me.cbYears.UseVisualStyleBackColor = True
        '
        'lDisp
        '
        Me.lDisp.AccessibleDescription = "disp"
        Me.lDisp.AutoSize = True
        Me.lDisp.Location = New System.Drawing.Point(87, 203)
        Me.lDisp.Name = "lDisp"
        Me.lDisp.Size = New System.Drawing.Size(45, 15)
        Me.lDisp.TabIndex = 200
        Me.lDisp.Text = "Display"
        '
        'pBackColor
        '
        Me.pBackColor.Controls.Add(Me.lEBC5)
        Me.pBackColor.Controls.Add(Me.lEBC1)
        Me.pBackColor.Controls.Add(Me.lEBC2)
        Me.pBackColor.Controls.Add(Me.lEBC3)
        Me.pBackColor.Controls.Add(Me.lEBC4)
        Me.pBackColor.Controls.Add(Me.lEBC14)
        Me.pBackColor.Controls.Add(Me.lEBC6)
        Me.pBackColor.Controls.Add(Me.lEBC13)
        Me.pBackColor.Controls.Add(Me.lEBC7)
        Me.pBackColor.Controls.Add(Me.lEBC12)
        Me.pBackColor.Controls.Add(Me.lEBC8)
        Me.pBackColor.Controls.Add(Me.lEBC11)
        Me.pBackColor.Controls.Add(Me.lEBC9)
        Me.pBackColor.Controls.Add(Me.lEBC10)
        Me.pBackColor.Location = New System.Drawing.Point(169, 169)
        Me.pBackColor.Name = "pBackColor"
        Me.pBackColor.Size = New System.Drawing.Size(339, 23)
        Me.pBackColor.TabIndex = 198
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
        'lEBC14
        '
        Me.lEBC14.AccessibleName = ""
        Me.lEBC14.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lEBC14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC14.ForeColor = System.Drawing.Color.White
        Me.lEBC14.Location = New System.Drawing.Point(310, 0)
        Me.lEBC14.Name = "lEBC14"
        Me.lEBC14.Size = New System.Drawing.Size(24, 23)
        Me.lEBC14.TabIndex = 536
        Me.lEBC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'lEBC13
        '
        Me.lEBC13.AccessibleName = ""
        Me.lEBC13.BackColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(18, Byte), Integer))
        Me.lEBC13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC13.ForeColor = System.Drawing.Color.White
        Me.lEBC13.Location = New System.Drawing.Point(286, 0)
        Me.lEBC13.Name = "lEBC13"
        Me.lEBC13.Size = New System.Drawing.Size(24, 23)
        Me.lEBC13.TabIndex = 535
        Me.lEBC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'lEBC12
        '
        Me.lEBC12.AccessibleName = ""
        Me.lEBC12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lEBC12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC12.ForeColor = System.Drawing.Color.White
        Me.lEBC12.Location = New System.Drawing.Point(262, 0)
        Me.lEBC12.Name = "lEBC12"
        Me.lEBC12.Size = New System.Drawing.Size(24, 23)
        Me.lEBC12.TabIndex = 534
        Me.lEBC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC8
        '
        Me.lEBC8.AccessibleName = ""
        Me.lEBC8.BackColor = System.Drawing.Color.FromArgb(CType(CType(189, Byte), Integer), CType(CType(19, Byte), Integer), CType(CType(152, Byte), Integer))
        Me.lEBC8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC8.ForeColor = System.Drawing.Color.White
        Me.lEBC8.Location = New System.Drawing.Point(167, 0)
        Me.lEBC8.Name = "lEBC8"
        Me.lEBC8.Size = New System.Drawing.Size(24, 23)
        Me.lEBC8.TabIndex = 530
        Me.lEBC8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC11
        '
        Me.lEBC11.AccessibleName = ""
        Me.lEBC11.BackColor = System.Drawing.Color.FromArgb(CType(CType(75, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(36, Byte), Integer))
        Me.lEBC11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC11.ForeColor = System.Drawing.Color.White
        Me.lEBC11.Location = New System.Drawing.Point(238, 0)
        Me.lEBC11.Name = "lEBC11"
        Me.lEBC11.Size = New System.Drawing.Size(24, 23)
        Me.lEBC11.TabIndex = 533
        Me.lEBC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lEBC9
        '
        Me.lEBC9.AccessibleName = ""
        Me.lEBC9.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(111, Byte), Integer), CType(CType(201, Byte), Integer))
        Me.lEBC9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lEBC9.ForeColor = System.Drawing.Color.White
        Me.lEBC9.Location = New System.Drawing.Point(191, 0)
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
        Me.lEBC10.Location = New System.Drawing.Point(214, 0)
        Me.lEBC10.Name = "lEBC10"
        Me.lEBC10.Size = New System.Drawing.Size(24, 23)
        Me.lEBC10.TabIndex = 532
        Me.lEBC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lBC
        '
        Me.lBC.AccessibleDescription = "bcolor"
        Me.lBC.AutoSize = True
        Me.lBC.Location = New System.Drawing.Point(59, 173)
        Me.lBC.Name = "lBC"
        Me.lBC.Size = New System.Drawing.Size(101, 15)
        Me.lBC.TabIndex = 197
        Me.lBC.Text = "Background color"
        '
        'lCustColorBack
        '
        Me.lCustColorBack.AccessibleName = ""
        Me.lCustColorBack.BackColor = System.Drawing.Color.MediumAquamarine
        Me.lCustColorBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lCustColorBack.ForeColor = System.Drawing.Color.White
        Me.lCustColorBack.Location = New System.Drawing.Point(599, 169)
        Me.lCustColorBack.Name = "lCustColorBack"
        Me.lCustColorBack.Size = New System.Drawing.Size(23, 23)
        Me.lCustColorBack.TabIndex = 199
        Me.lCustColorBack.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llSelColorBack
        '
        Me.llSelColorBack.AccessibleDescription = "other_color"
        Me.llSelColorBack.AutoSize = True
        Me.llSelColorBack.LinkColor = System.Drawing.Color.FromArgb(CType(CType(4, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.llSelColorBack.Location = New System.Drawing.Point(514, 173)
        Me.llSelColorBack.Name = "llSelColorBack"
        Me.llSelColorBack.Size = New System.Drawing.Size(76, 15)
        Me.llSelColorBack.TabIndex = 13
        Me.llSelColorBack.TabStop = True
        Me.llSelColorBack.Text = "Other color..."
        '
        'nudFS
        '
        Me.nudFS.BackColor = System.Drawing.Color.White
        Me.nudFS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudFS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.nudFS.Location = New System.Drawing.Point(496, 105)
        Me.nudFS.Maximum = New Decimal(New Integer() {72, 0, 0, 0})
        Me.nudFS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudFS.Name = "nudFS"
        Me.nudFS.Size = New System.Drawing.Size(38, 23)
        Me.nudFS.TabIndex = 11
        Me.nudFS.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'cbFN
        '
        Me.cbFN.BackColor = System.Drawing.Color.White
        Me.cbFN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.cbFN.FormattingEnabled = True
        Me.cbFN.Location = New System.Drawing.Point(81, 105)
        Me.cbFN.Name = "cbFN"
        Me.cbFN.Size = New System.Drawing.Size(334, 23)
        Me.cbFN.TabIndex = 9
        '
        'lFS
        '
        Me.lFS.AccessibleDescription = "font_size"
        Me.lFS.AutoSize = True
        Me.lFS.Location = New System.Drawing.Point(434, 109)
        Me.lFS.Name = "lFS"
        Me.lFS.Size = New System.Drawing.Size(53, 15)
        Me.lFS.TabIndex = 10
        Me.lFS.Text = "Font size"
        Me.lFS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lFN
        '
        Me.lFN.AccessibleDescription = "font_name"
        Me.lFN.AutoSize = True
        Me.lFN.Location = New System.Drawing.Point(8, 109)
        Me.lFN.Name = "lFN"
        Me.lFN.Size = New System.Drawing.Size(64, 15)
        Me.lFN.TabIndex = 8
        Me.lFN.Text = "Font name"
        '
        'tbTooltip
        '
        Me.tbTooltip.AccessibleDescription = ""
        Me.tbTooltip.AccessibleName = ""
        Me.tbTooltip.BackColor = System.Drawing.Color.White
        Me.tbTooltip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbTooltip.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.tbTooltip.Location = New System.Drawing.Point(81, 73)
        Me.tbTooltip.Name = "tbTooltip"
        Me.tbTooltip.Size = New System.Drawing.Size(442, 23)
        Me.tbTooltip.TabIndex = 7
        '
        'lTooltip
        '
        Me.lTooltip.AccessibleDescription = "tooltip"
        Me.lTooltip.AutoSize = True
        Me.lTooltip.Location = New System.Drawing.Point(27, 77)
        Me.lTooltip.Name = "lTooltip"
        Me.lTooltip.Size = New System.Drawing.Size(45, 15)
        Me.lTooltip.TabIndex = 6
        Me.lTooltip.Text = "Tooltip"
        '
        'tbEvent
        '
        Me.tbEvent.AccessibleDescription = ""
        Me.tbEvent.AccessibleName = ""
        Me.tbEvent.BackColor = System.Drawing.Color.White
        Me.tbEvent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tbEvent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.tbEvent.Location = New System.Drawing.Point(83, 9)
        Me.tbEvent.Name = "tbEvent"
        Me.tbEvent.Size = New System.Drawing.Size(308, 23)
        Me.tbEvent.TabIndex = 2
        '
        'lEvent
        '
        Me.lEvent.AccessibleDescription = "event"
        Me.lEvent.AutoSize = True
        Me.lEvent.Location = New System.Drawing.Point(38, 13)
        Me.lEvent.Name = "lEvent"
        Me.lEvent.Size = New System.Drawing.Size(36, 15)
        Me.lEvent.TabIndex = 1
        Me.lEvent.Text = "Event"
        '
        't
        '
        Me.t.Enabled = True
        Me.t.Interval = 1000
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
        Me.bSet.Location = New System.Drawing.Point(9, 421)
        Me.bSet.Name = "bSet"
        Me.bSet.Size = New System.Drawing.Size(27, 27)
        Me.bSet.TabIndex = 26
        Me.bSet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bSet.UseVisualStyleBackColor = True
        '
        'EventEditor
        '
        Me.AcceptButton = Me.bSC
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(103, Byte), Integer))
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(663, 465)
        Me.Controls.Add(Me.bSet)
        Me.Controls.Add(Me.p)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bSA)
        Me.Controls.Add(Me.bSC)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(72, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "EventEditor"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Event Detail"
        Me.p.ResumeLayout(False)
        Me.p.PerformLayout()
        Me.pTextColor.ResumeLayout(False)
        Me.pEPreview.ResumeLayout(False)
        Me.pEPreview.PerformLayout()
        Me.pBackColor.ResumeLayout(False)
        CType(Me.nudFS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents bCancel As System.Windows.Forms.Button
    Friend WithEvents bSC As System.Windows.Forms.Button
    Friend WithEvents bSA As System.Windows.Forms.Button
    Friend WithEvents dtpT As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpD As System.Windows.Forms.DateTimePicker
    Friend WithEvents lDT As System.Windows.Forms.Label
    Friend WithEvents p As System.Windows.Forms.Panel
    Friend WithEvents tbEvent As System.Windows.Forms.TextBox
    Friend WithEvents lEvent As System.Windows.Forms.Label
    Friend WithEvents t As System.Windows.Forms.Timer
    Friend WithEvents tt As System.Windows.Forms.ToolTip
    Friend WithEvents tbTooltip As System.Windows.Forms.TextBox
    Friend WithEvents lTooltip As System.Windows.Forms.Label
    Friend WithEvents nudFS As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbFN As System.Windows.Forms.ComboBox
    Friend WithEvents lFS As System.Windows.Forms.Label
    Friend WithEvents lFN As System.Windows.Forms.Label
    Friend WithEvents pBackColor As System.Windows.Forms.Panel
    Friend WithEvents lEBC5 As System.Windows.Forms.Label
    Friend WithEvents lEBC1 As System.Windows.Forms.Label
    Friend WithEvents lEBC2 As System.Windows.Forms.Label
    Friend WithEvents lEBC3 As System.Windows.Forms.Label
    Friend WithEvents lEBC4 As System.Windows.Forms.Label
    Friend WithEvents lEBC14 As System.Windows.Forms.Label
    Friend WithEvents lEBC6 As System.Windows.Forms.Label
    Friend WithEvents lEBC13 As System.Windows.Forms.Label
    Friend WithEvents lEBC7 As System.Windows.Forms.Label
    Friend WithEvents lEBC12 As System.Windows.Forms.Label
    Friend WithEvents lEBC8 As System.Windows.Forms.Label
    Friend WithEvents lEBC11 As System.Windows.Forms.Label
    Friend WithEvents lEBC9 As System.Windows.Forms.Label
    Friend WithEvents lEBC10 As System.Windows.Forms.Label
    Friend WithEvents lBC As System.Windows.Forms.Label
    Friend WithEvents lCustColorBack As System.Windows.Forms.Label
    Friend WithEvents llSelColorBack As System.Windows.Forms.LinkLabel
    Friend WithEvents cbVL As System.Windows.Forms.CheckBox
    Friend WithEvents cbHL As System.Windows.Forms.CheckBox
    Friend WithEvents cbSeconds As System.Windows.Forms.CheckBox
    Friend WithEvents cbMins As System.Windows.Forms.CheckBox
    Friend WithEvents cbHours As System.Windows.Forms.CheckBox
    Friend WithEvents cbDays As System.Windows.Forms.CheckBox
    Friend WithEvents cbWeeks As System.Windows.Forms.CheckBox
    Friend WithEvents cbMonths As System.Windows.Forms.CheckBox
    Friend WithEvents cbYears As System.Windows.Forms.CheckBox
    Friend WithEvents lDisp As System.Windows.Forms.Label
    Friend WithEvents pEPreview As System.Windows.Forms.Panel
    Friend WithEvents lVL As System.Windows.Forms.Label
    Friend WithEvents lHL As System.Windows.Forms.Label
    Friend WithEvents lTime As System.Windows.Forms.Label
    Friend WithEvents lEventP As System.Windows.Forms.Label
    Friend WithEvents lDate As System.Windows.Forms.Label
    Friend WithEvents lPreview As System.Windows.Forms.Label
    Friend WithEvents pTextColor As System.Windows.Forms.Panel
    Friend WithEvents lETC5 As System.Windows.Forms.Label
    Friend WithEvents lETC1 As System.Windows.Forms.Label
    Friend WithEvents lETC2 As System.Windows.Forms.Label
    Friend WithEvents lETC3 As System.Windows.Forms.Label
    Friend WithEvents lETC4 As System.Windows.Forms.Label
    Friend WithEvents lETC6 As System.Windows.Forms.Label
    Friend WithEvents lETC7 As System.Windows.Forms.Label
    Friend WithEvents lETC8 As System.Windows.Forms.Label
    Friend WithEvents lETC9 As System.Windows.Forms.Label
    Friend WithEvents lETC10 As System.Windows.Forms.Label
    Friend WithEvents lETC11 As System.Windows.Forms.Label
    Friend WithEvents lETC12 As System.Windows.Forms.Label
    Friend WithEvents lETC13 As System.Windows.Forms.Label
    Friend WithEvents lETC14 As System.Windows.Forms.Label
    Friend WithEvents lCustColorFore As System.Windows.Forms.Label
    Friend WithEvents llSelColorFore As System.Windows.Forms.LinkLabel
    Friend WithEvents lTC As System.Windows.Forms.Label
    Friend WithEvents bSet As System.Windows.Forms.Button
End Class
