Partial Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PoolChemistryForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.hscTemp = New System.Windows.Forms.HScrollBar
        Me.hscpH = New System.Windows.Forms.HScrollBar
        Me.hscTDS = New System.Windows.Forms.HScrollBar
        Me.hscCaHard = New System.Windows.Forms.HScrollBar
        Me.hscTotAlk = New System.Windows.Forms.HScrollBar
        Me.hscICA = New System.Windows.Forms.HScrollBar
        Me.txtpH = New System.Windows.Forms.TextBox
        Me.gbx1 = New System.Windows.Forms.GroupBox
        Me.lbl_TA_CloseBracket = New System.Windows.Forms.Label
        Me.lbl_TA_3 = New System.Windows.Forms.Label
        Me.lbl_CH_CloseBracket = New System.Windows.Forms.Label
        Me.lbl_CH_3 = New System.Windows.Forms.Label
        Me.picWaterBalance = New System.Windows.Forms.PictureBox
        Me.lblICA = New System.Windows.Forms.Label
        Me.lblTDS = New System.Windows.Forms.Label
        Me.lblTotAlkSecond = New System.Windows.Forms.Label
        Me.txtTotAlkSecond = New System.Windows.Forms.TextBox
        Me.lblTotAlkMain = New System.Windows.Forms.Label
        Me.lblCaHardSecond = New System.Windows.Forms.Label
        Me.txtCaHardSecond = New System.Windows.Forms.TextBox
        Me.lblCaHardMain = New System.Windows.Forms.Label
        Me.lblICACaption = New System.Windows.Forms.Label
        Me.lblTDSCaption = New System.Windows.Forms.Label
        Me.lblTotAlkCaption = New System.Windows.Forms.Label
        Me.lblCaHardCaption = New System.Windows.Forms.Label
        Me.lblTempCaption = New System.Windows.Forms.Label
        Me.lblpHCaption = New System.Windows.Forms.Label
        Me.lblTempSecond = New System.Windows.Forms.Label
        Me.txtTempSecond = New System.Windows.Forms.TextBox
        Me.lblTempMain = New System.Windows.Forms.Label
        Me.txtICA = New System.Windows.Forms.TextBox
        Me.txtTDS = New System.Windows.Forms.TextBox
        Me.txtTotAlkMain = New System.Windows.Forms.TextBox
        Me.txtCaHardMain = New System.Windows.Forms.TextBox
        Me.txtTempMain = New System.Windows.Forms.TextBox
        Me.pnlICA = New System.Windows.Forms.Panel
        Me.pnlTDS = New System.Windows.Forms.Panel
        Me.pnlTotAlk = New System.Windows.Forms.Panel
        Me.pnlCaHard = New System.Windows.Forms.Panel
        Me.pnlTemp = New System.Windows.Forms.Panel
        Me.pnlpH = New System.Windows.Forms.Panel
        Me.pnlInfo = New System.Windows.Forms.Panel
        Me.lblInfo = New System.Windows.Forms.Label
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.txtInfo = New System.Windows.Forms.TextBox
        Me.grpCorrectionType = New System.Windows.Forms.GroupBox
        Me.radManual = New System.Windows.Forms.RadioButton
        Me.radAutomatic = New System.Windows.Forms.RadioButton
        Me.picCorrMethod = New System.Windows.Forms.PictureBox
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.tsbStartParameters = New System.Windows.Forms.ToolStripButton
        Me.tsbStartParamReset = New System.Windows.Forms.ToolStripButton
        Me.grpStartParameters = New System.Windows.Forms.GroupBox
        Me.lblStartParamAccepted = New System.Windows.Forms.Label
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.chkICAstabilization = New System.Windows.Forms.CheckBox
        Me.chkTDSunknown = New System.Windows.Forms.CheckBox
        Me.chkTAcorrection = New System.Windows.Forms.CheckBox
        Me.picStartParam = New System.Windows.Forms.PictureBox
        Me.picOptions = New System.Windows.Forms.PictureBox
        Me.grpStartCorrection = New System.Windows.Forms.GroupBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tsbStartCorrection = New System.Windows.Forms.ToolStripButton
        Me.picStartCorrection = New System.Windows.Forms.PictureBox
        Me.lblInterpretation = New System.Windows.Forms.Label
        Me.grpSI = New System.Windows.Forms.GroupBox
        Me.lblSIvalue = New System.Windows.Forms.Label
        Me.lblSI_is = New System.Windows.Forms.Label
        Me.picSIresult = New System.Windows.Forms.PictureBox
        Me.FlagGray = New System.Windows.Forms.PictureBox
        Me.FlagGreen = New System.Windows.Forms.PictureBox
        Me.FlagOrange = New System.Windows.Forms.PictureBox
        Me.FlagRed = New System.Windows.Forms.PictureBox
        Me.TimInterpretation = New System.Windows.Forms.Timer(Me.components)
        Me.lblClickForComment = New System.Windows.Forms.Label
        Me.TabCtrl1 = New System.Windows.Forms.TabControl
        Me.TabSeries = New System.Windows.Forms.TabPage
        Me.lblPoolIDandDescription = New System.Windows.Forms.Label
        Me.radSortDescendant = New System.Windows.Forms.RadioButton
        Me.radSortAscendant = New System.Windows.Forms.RadioButton
        Me.lblSortDateTime = New System.Windows.Forms.Label
        Me.btnDisplaySeries = New System.Windows.Forms.Button
        Me.DGV1 = New System.Windows.Forms.DataGridView
        Me.TabPool = New System.Windows.Forms.TabPage
        Me.lblCapacityUnitSecond = New System.Windows.Forms.Label
        Me.lblCapacityUnitMain = New System.Windows.Forms.Label
        Me.lblVolumeUnitSecond = New System.Windows.Forms.Label
        Me.lblVolumeUnitMain = New System.Windows.Forms.Label
        Me.LblPoolIDValue = New System.Windows.Forms.Label
        Me.lblPoolCounter = New System.Windows.Forms.Label
        Me.lblPoolID = New System.Windows.Forms.Label
        Me.lblPoolDescription = New System.Windows.Forms.Label
        Me.lblPpumpcapacitySecond = New System.Windows.Forms.Label
        Me.lblPpumpcapacityMain = New System.Windows.Forms.Label
        Me.lblPfiltration = New System.Windows.Forms.Label
        Me.lblPfreshwater = New System.Windows.Forms.Label
        Me.lblPtreatment = New System.Windows.Forms.Label
        Me.lblPpollution = New System.Windows.Forms.Label
        Me.lblPsunshine = New System.Windows.Forms.Label
        Me.lblPfrequency = New System.Windows.Forms.Label
        Me.lblPlocation = New System.Windows.Forms.Label
        Me.lblPcoating = New System.Windows.Forms.Label
        Me.lblPcategory = New System.Windows.Forms.Label
        Me.lblPvolumeSecond = New System.Windows.Forms.Label
        Me.lblPvolumeMain = New System.Windows.Forms.Label
        Me.lblPoolFilterCapacity = New System.Windows.Forms.Label
        Me.lblPoolFiltration = New System.Windows.Forms.Label
        Me.lblPoolFreshWater = New System.Windows.Forms.Label
        Me.lblPoolTreatment = New System.Windows.Forms.Label
        Me.lblPoolPollution = New System.Windows.Forms.Label
        Me.lblPoolSunExposure = New System.Windows.Forms.Label
        Me.lblPoolUseFrequency = New System.Windows.Forms.Label
        Me.lblPoolLocation = New System.Windows.Forms.Label
        Me.lblPoolCoating = New System.Windows.Forms.Label
        Me.lblPoolCategory = New System.Windows.Forms.Label
        Me.lblPoolVolume = New System.Windows.Forms.Label
        Me.txtPoolDescription = New System.Windows.Forms.TextBox
        Me.nudPoolDescription = New System.Windows.Forms.NumericUpDown
        Me.TabProducts = New System.Windows.Forms.TabPage
        Me.picProducts = New System.Windows.Forms.PictureBox
        Me.lblICAincreaser = New System.Windows.Forms.Label
        Me.lblCHincreaser = New System.Windows.Forms.Label
        Me.lblTAincreaser = New System.Windows.Forms.Label
        Me.lblTAreducer = New System.Windows.Forms.Label
        Me.lblpHincreaser = New System.Windows.Forms.Label
        Me.lblpHreducer = New System.Windows.Forms.Label
        Me.btnSaveAvailableProducts = New System.Windows.Forms.Button
        Me.lblDescription = New System.Windows.Forms.Label
        Me.ChkListICAplus = New System.Windows.Forms.CheckedListBox
        Me.ChkListCaHPlus = New System.Windows.Forms.CheckedListBox
        Me.ChkListTAPlus = New System.Windows.Forms.CheckedListBox
        Me.ChkListTAMin = New System.Windows.Forms.CheckedListBox
        Me.ChkListpHPlus = New System.Windows.Forms.CheckedListBox
        Me.ChkListpHMin = New System.Windows.Forms.CheckedListBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.timDescription = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.tsbSearchCustomer = New System.Windows.Forms.ToolStripButton
        Me.grpCustomer = New System.Windows.Forms.GroupBox
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.timStartParamAccepted = New System.Windows.Forms.Timer(Me.components)
        Me.grpStartParams = New System.Windows.Forms.GroupBox
        Me.lblppm4 = New System.Windows.Forms.Label
        Me.lblppm3 = New System.Windows.Forms.Label
        Me.lblppm2 = New System.Windows.Forms.Label
        Me.lblppm1 = New System.Windows.Forms.Label
        Me.lblTempUnitStart = New System.Windows.Forms.Label
        Me.lblICAStartVal = New System.Windows.Forms.Label
        Me.lblTDSStartVal = New System.Windows.Forms.Label
        Me.lblTAStartVal = New System.Windows.Forms.Label
        Me.lblCHStartVal = New System.Windows.Forms.Label
        Me.lblTempStartVal = New System.Windows.Forms.Label
        Me.lblpHStartVal = New System.Windows.Forms.Label
        Me.lblICAStart = New System.Windows.Forms.Label
        Me.lblTDSStart = New System.Windows.Forms.Label
        Me.LblCHStart = New System.Windows.Forms.Label
        Me.lblTAStart = New System.Windows.Forms.Label
        Me.lblTempStart = New System.Windows.Forms.Label
        Me.lblpHStart = New System.Windows.Forms.Label
        Me.grpEndParams = New System.Windows.Forms.GroupBox
        Me.lblppm8 = New System.Windows.Forms.Label
        Me.lblppm7 = New System.Windows.Forms.Label
        Me.lblppm6 = New System.Windows.Forms.Label
        Me.lblppm5 = New System.Windows.Forms.Label
        Me.lblTempUnitEnd = New System.Windows.Forms.Label
        Me.lblICAEndVal = New System.Windows.Forms.Label
        Me.lblTDSEndVal = New System.Windows.Forms.Label
        Me.lblTAEndVal = New System.Windows.Forms.Label
        Me.lblCHEndVal = New System.Windows.Forms.Label
        Me.lblTempEndVal = New System.Windows.Forms.Label
        Me.lblpHEndVal = New System.Windows.Forms.Label
        Me.lblICAEnd = New System.Windows.Forms.Label
        Me.lblTDSEnd = New System.Windows.Forms.Label
        Me.LblCHEnd = New System.Windows.Forms.Label
        Me.lblTAEnd = New System.Windows.Forms.Label
        Me.lblTempEnd = New System.Windows.Forms.Label
        Me.lblpHEnd = New System.Windows.Forms.Label
        Me.FlagWarning = New System.Windows.Forms.PictureBox
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimResize = New System.Windows.Forms.Timer(Me.components)
        Me.gbx1.SuspendLayout()
        CType(Me.picWaterBalance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlICA.SuspendLayout()
        Me.pnlTDS.SuspendLayout()
        Me.pnlTotAlk.SuspendLayout()
        Me.pnlCaHard.SuspendLayout()
        Me.pnlTemp.SuspendLayout()
        Me.pnlpH.SuspendLayout()
        Me.pnlInfo.SuspendLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCorrectionType.SuspendLayout()
        CType(Me.picCorrMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.grpStartParameters.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        CType(Me.picStartParam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpStartCorrection.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picStartCorrection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSI.SuspendLayout()
        CType(Me.picSIresult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlagGray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlagGreen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlagOrange, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FlagRed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCtrl1.SuspendLayout()
        Me.TabSeries.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPool.SuspendLayout()
        CType(Me.nudPoolDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabProducts.SuspendLayout()
        CType(Me.picProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.grpCustomer.SuspendLayout()
        Me.grpStartParams.SuspendLayout()
        Me.grpEndParams.SuspendLayout()
        CType(Me.FlagWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'hscTemp
        '
        Me.hscTemp.Location = New System.Drawing.Point(1, 1)
        Me.hscTemp.Maximum = 509
        Me.hscTemp.Minimum = 20
        Me.hscTemp.Name = "hscTemp"
        Me.hscTemp.Size = New System.Drawing.Size(270, 20)
        Me.hscTemp.TabIndex = 0
        Me.hscTemp.TabStop = True
        Me.hscTemp.Value = 20
        '
        'hscpH
        '
        Me.hscpH.Location = New System.Drawing.Point(1, 1)
        Me.hscpH.Maximum = 909
        Me.hscpH.Minimum = 600
        Me.hscpH.Name = "hscpH"
        Me.hscpH.Size = New System.Drawing.Size(270, 20)
        Me.hscpH.TabIndex = 0
        Me.hscpH.TabStop = True
        Me.hscpH.Value = 600
        '
        'hscTDS
        '
        Me.hscTDS.LargeChange = 50
        Me.hscTDS.Location = New System.Drawing.Point(1, 1)
        Me.hscTDS.Maximum = 12049
        Me.hscTDS.Name = "hscTDS"
        Me.hscTDS.Size = New System.Drawing.Size(270, 20)
        Me.hscTDS.SmallChange = 10
        Me.hscTDS.TabIndex = 0
        Me.hscTDS.TabStop = True
        '
        'hscCaHard
        '
        Me.hscCaHard.Location = New System.Drawing.Point(1, 1)
        Me.hscCaHard.Maximum = 1009
        Me.hscCaHard.Name = "hscCaHard"
        Me.hscCaHard.Size = New System.Drawing.Size(270, 20)
        Me.hscCaHard.TabIndex = 0
        Me.hscCaHard.TabStop = True
        '
        'hscTotAlk
        '
        Me.hscTotAlk.Location = New System.Drawing.Point(1, 1)
        Me.hscTotAlk.Maximum = 809
        Me.hscTotAlk.Name = "hscTotAlk"
        Me.hscTotAlk.Size = New System.Drawing.Size(270, 20)
        Me.hscTotAlk.TabIndex = 0
        Me.hscTotAlk.TabStop = True
        '
        'hscICA
        '
        Me.hscICA.LargeChange = 5
        Me.hscICA.Location = New System.Drawing.Point(1, 1)
        Me.hscICA.Maximum = 304
        Me.hscICA.Name = "hscICA"
        Me.hscICA.Size = New System.Drawing.Size(270, 20)
        Me.hscICA.TabIndex = 0
        Me.hscICA.TabStop = True
        '
        'txtpH
        '
        Me.txtpH.BackColor = System.Drawing.SystemColors.Window
        Me.txtpH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpH.Location = New System.Drawing.Point(133, 37)
        Me.txtpH.MaxLength = 10
        Me.txtpH.Name = "txtpH"
        Me.txtpH.Size = New System.Drawing.Size(49, 22)
        Me.txtpH.TabIndex = 0
        Me.txtpH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'gbx1
        '
        Me.gbx1.BackColor = System.Drawing.Color.DarkRed
        Me.gbx1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.gbx1.Controls.Add(Me.lbl_TA_CloseBracket)
        Me.gbx1.Controls.Add(Me.lbl_TA_3)
        Me.gbx1.Controls.Add(Me.lbl_CH_CloseBracket)
        Me.gbx1.Controls.Add(Me.lbl_CH_3)
        Me.gbx1.Controls.Add(Me.picWaterBalance)
        Me.gbx1.Controls.Add(Me.lblICA)
        Me.gbx1.Controls.Add(Me.lblTDS)
        Me.gbx1.Controls.Add(Me.lblTotAlkSecond)
        Me.gbx1.Controls.Add(Me.txtTotAlkSecond)
        Me.gbx1.Controls.Add(Me.lblTotAlkMain)
        Me.gbx1.Controls.Add(Me.lblCaHardSecond)
        Me.gbx1.Controls.Add(Me.txtCaHardSecond)
        Me.gbx1.Controls.Add(Me.lblCaHardMain)
        Me.gbx1.Controls.Add(Me.lblICACaption)
        Me.gbx1.Controls.Add(Me.lblTDSCaption)
        Me.gbx1.Controls.Add(Me.lblTotAlkCaption)
        Me.gbx1.Controls.Add(Me.lblCaHardCaption)
        Me.gbx1.Controls.Add(Me.lblTempCaption)
        Me.gbx1.Controls.Add(Me.lblpHCaption)
        Me.gbx1.Controls.Add(Me.lblTempSecond)
        Me.gbx1.Controls.Add(Me.txtTempSecond)
        Me.gbx1.Controls.Add(Me.lblTempMain)
        Me.gbx1.Controls.Add(Me.txtpH)
        Me.gbx1.Controls.Add(Me.txtICA)
        Me.gbx1.Controls.Add(Me.txtTDS)
        Me.gbx1.Controls.Add(Me.txtTotAlkMain)
        Me.gbx1.Controls.Add(Me.txtCaHardMain)
        Me.gbx1.Controls.Add(Me.txtTempMain)
        Me.gbx1.Controls.Add(Me.pnlICA)
        Me.gbx1.Controls.Add(Me.pnlTDS)
        Me.gbx1.Controls.Add(Me.pnlTotAlk)
        Me.gbx1.Controls.Add(Me.pnlCaHard)
        Me.gbx1.Controls.Add(Me.pnlTemp)
        Me.gbx1.Controls.Add(Me.pnlpH)
        Me.gbx1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.gbx1.Location = New System.Drawing.Point(0, -5)
        Me.gbx1.Name = "gbx1"
        Me.gbx1.Size = New System.Drawing.Size(991, 206)
        Me.gbx1.TabIndex = 8
        Me.gbx1.TabStop = False
        '
        'lbl_TA_CloseBracket
        '
        Me.lbl_TA_CloseBracket.AutoSize = True
        Me.lbl_TA_CloseBracket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TA_CloseBracket.ForeColor = System.Drawing.Color.White
        Me.lbl_TA_CloseBracket.Location = New System.Drawing.Point(142, 133)
        Me.lbl_TA_CloseBracket.Name = "lbl_TA_CloseBracket"
        Me.lbl_TA_CloseBracket.Size = New System.Drawing.Size(12, 16)
        Me.lbl_TA_CloseBracket.TabIndex = 79
        Me.lbl_TA_CloseBracket.Text = ")"
        '
        'lbl_TA_3
        '
        Me.lbl_TA_3.AutoSize = True
        Me.lbl_TA_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TA_3.ForeColor = System.Drawing.Color.White
        Me.lbl_TA_3.Location = New System.Drawing.Point(128, 139)
        Me.lbl_TA_3.Name = "lbl_TA_3"
        Me.lbl_TA_3.Size = New System.Drawing.Size(10, 12)
        Me.lbl_TA_3.TabIndex = 78
        Me.lbl_TA_3.Text = "3"
        '
        'lbl_CH_CloseBracket
        '
        Me.lbl_CH_CloseBracket.AutoSize = True
        Me.lbl_CH_CloseBracket.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CH_CloseBracket.ForeColor = System.Drawing.Color.White
        Me.lbl_CH_CloseBracket.Location = New System.Drawing.Point(822, 39)
        Me.lbl_CH_CloseBracket.Name = "lbl_CH_CloseBracket"
        Me.lbl_CH_CloseBracket.Size = New System.Drawing.Size(12, 16)
        Me.lbl_CH_CloseBracket.TabIndex = 77
        Me.lbl_CH_CloseBracket.Text = ")"
        '
        'lbl_CH_3
        '
        Me.lbl_CH_3.AutoSize = True
        Me.lbl_CH_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CH_3.ForeColor = System.Drawing.Color.White
        Me.lbl_CH_3.Location = New System.Drawing.Point(806, 45)
        Me.lbl_CH_3.Name = "lbl_CH_3"
        Me.lbl_CH_3.Size = New System.Drawing.Size(10, 12)
        Me.lbl_CH_3.TabIndex = 76
        Me.lbl_CH_3.Text = "3"
        '
        'picWaterBalance
        '
        Me.picWaterBalance.Image = CType(resources.GetObject("picWaterBalance.Image"), System.Drawing.Image)
        Me.picWaterBalance.Location = New System.Drawing.Point(963, 9)
        Me.picWaterBalance.Name = "picWaterBalance"
        Me.picWaterBalance.Size = New System.Drawing.Size(26, 26)
        Me.picWaterBalance.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picWaterBalance.TabIndex = 71
        Me.picWaterBalance.TabStop = False
        '
        'lblICA
        '
        Me.lblICA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICA.ForeColor = System.Drawing.Color.White
        Me.lblICA.Location = New System.Drawing.Point(866, 133)
        Me.lblICA.Name = "lblICA"
        Me.lblICA.Size = New System.Drawing.Size(66, 18)
        Me.lblICA.TabIndex = 28
        Me.lblICA.Text = "Label1"
        Me.lblICA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTDS
        '
        Me.lblTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDS.ForeColor = System.Drawing.Color.White
        Me.lblTDS.Location = New System.Drawing.Point(526, 133)
        Me.lblTDS.Name = "lblTDS"
        Me.lblTDS.Size = New System.Drawing.Size(66, 18)
        Me.lblTDS.TabIndex = 27
        Me.lblTDS.Text = "Label1"
        Me.lblTDS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTotAlkSecond
        '
        Me.lblTotAlkSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAlkSecond.ForeColor = System.Drawing.Color.White
        Me.lblTotAlkSecond.Location = New System.Drawing.Point(160, 133)
        Me.lblTotAlkSecond.Name = "lblTotAlkSecond"
        Me.lblTotAlkSecond.Size = New System.Drawing.Size(66, 18)
        Me.lblTotAlkSecond.TabIndex = 26
        Me.lblTotAlkSecond.Text = "Label1"
        Me.lblTotAlkSecond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTotAlkSecond
        '
        Me.txtTotAlkSecond.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotAlkSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotAlkSecond.Location = New System.Drawing.Point(232, 131)
        Me.txtTotAlkSecond.MaxLength = 10
        Me.txtTotAlkSecond.Name = "txtTotAlkSecond"
        Me.txtTotAlkSecond.Size = New System.Drawing.Size(49, 22)
        Me.txtTotAlkSecond.TabIndex = 25
        Me.txtTotAlkSecond.TabStop = False
        Me.txtTotAlkSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblTotAlkMain
        '
        Me.lblTotAlkMain.AutoSize = True
        Me.lblTotAlkMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAlkMain.ForeColor = System.Drawing.Color.White
        Me.lblTotAlkMain.Location = New System.Drawing.Point(84, 133)
        Me.lblTotAlkMain.Name = "lblTotAlkMain"
        Me.lblTotAlkMain.Size = New System.Drawing.Size(49, 16)
        Me.lblTotAlkMain.TabIndex = 24
        Me.lblTotAlkMain.Text = "Label1"
        Me.lblTotAlkMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCaHardSecond
        '
        Me.lblCaHardSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaHardSecond.ForeColor = System.Drawing.Color.White
        Me.lblCaHardSecond.Location = New System.Drawing.Point(843, 39)
        Me.lblCaHardSecond.Name = "lblCaHardSecond"
        Me.lblCaHardSecond.Size = New System.Drawing.Size(66, 18)
        Me.lblCaHardSecond.TabIndex = 23
        Me.lblCaHardSecond.Text = "Label1"
        Me.lblCaHardSecond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCaHardSecond
        '
        Me.txtCaHardSecond.BackColor = System.Drawing.SystemColors.Window
        Me.txtCaHardSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaHardSecond.Location = New System.Drawing.Point(915, 37)
        Me.txtCaHardSecond.MaxLength = 10
        Me.txtCaHardSecond.Name = "txtCaHardSecond"
        Me.txtCaHardSecond.Size = New System.Drawing.Size(49, 22)
        Me.txtCaHardSecond.TabIndex = 22
        Me.txtCaHardSecond.TabStop = False
        Me.txtCaHardSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCaHardMain
        '
        Me.lblCaHardMain.AutoSize = True
        Me.lblCaHardMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaHardMain.ForeColor = System.Drawing.Color.White
        Me.lblCaHardMain.Location = New System.Drawing.Point(763, 39)
        Me.lblCaHardMain.Name = "lblCaHardMain"
        Me.lblCaHardMain.Size = New System.Drawing.Size(49, 16)
        Me.lblCaHardMain.TabIndex = 21
        Me.lblCaHardMain.Text = "Label1"
        Me.lblCaHardMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblICACaption
        '
        Me.lblICACaption.AutoSize = True
        Me.lblICACaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICACaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblICACaption.Location = New System.Drawing.Point(695, 110)
        Me.lblICACaption.Name = "lblICACaption"
        Me.lblICACaption.Size = New System.Drawing.Size(55, 16)
        Me.lblICACaption.TabIndex = 20
        Me.lblICACaption.Text = "Label1"
        '
        'lblTDSCaption
        '
        Me.lblTDSCaption.AutoSize = True
        Me.lblTDSCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTDSCaption.Location = New System.Drawing.Point(355, 110)
        Me.lblTDSCaption.Name = "lblTDSCaption"
        Me.lblTDSCaption.Size = New System.Drawing.Size(55, 16)
        Me.lblTDSCaption.TabIndex = 19
        Me.lblTDSCaption.Text = "Label1"
        '
        'lblTotAlkCaption
        '
        Me.lblTotAlkCaption.AutoSize = True
        Me.lblTotAlkCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotAlkCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTotAlkCaption.Location = New System.Drawing.Point(17, 110)
        Me.lblTotAlkCaption.Name = "lblTotAlkCaption"
        Me.lblTotAlkCaption.Size = New System.Drawing.Size(55, 16)
        Me.lblTotAlkCaption.TabIndex = 18
        Me.lblTotAlkCaption.Text = "Label1"
        '
        'lblCaHardCaption
        '
        Me.lblCaHardCaption.AutoSize = True
        Me.lblCaHardCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaHardCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblCaHardCaption.Location = New System.Drawing.Point(695, 16)
        Me.lblCaHardCaption.Name = "lblCaHardCaption"
        Me.lblCaHardCaption.Size = New System.Drawing.Size(55, 16)
        Me.lblCaHardCaption.TabIndex = 17
        Me.lblCaHardCaption.Text = "Label1"
        '
        'lblTempCaption
        '
        Me.lblTempCaption.AutoSize = True
        Me.lblTempCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblTempCaption.Location = New System.Drawing.Point(355, 16)
        Me.lblTempCaption.Name = "lblTempCaption"
        Me.lblTempCaption.Size = New System.Drawing.Size(55, 16)
        Me.lblTempCaption.TabIndex = 16
        Me.lblTempCaption.Text = "Label1"
        '
        'lblpHCaption
        '
        Me.lblpHCaption.AutoSize = True
        Me.lblpHCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHCaption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblpHCaption.Location = New System.Drawing.Point(17, 16)
        Me.lblpHCaption.Name = "lblpHCaption"
        Me.lblpHCaption.Size = New System.Drawing.Size(55, 16)
        Me.lblpHCaption.TabIndex = 15
        Me.lblpHCaption.Text = "Label1"
        '
        'lblTempSecond
        '
        Me.lblTempSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempSecond.ForeColor = System.Drawing.Color.White
        Me.lblTempSecond.Location = New System.Drawing.Point(500, 39)
        Me.lblTempSecond.Name = "lblTempSecond"
        Me.lblTempSecond.Size = New System.Drawing.Size(66, 18)
        Me.lblTempSecond.TabIndex = 14
        Me.lblTempSecond.Text = "Label1"
        Me.lblTempSecond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTempSecond.Visible = False
        '
        'txtTempSecond
        '
        Me.txtTempSecond.BackColor = System.Drawing.SystemColors.Window
        Me.txtTempSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempSecond.Location = New System.Drawing.Point(572, 37)
        Me.txtTempSecond.MaxLength = 10
        Me.txtTempSecond.Name = "txtTempSecond"
        Me.txtTempSecond.Size = New System.Drawing.Size(49, 22)
        Me.txtTempSecond.TabIndex = 13
        Me.txtTempSecond.TabStop = False
        Me.txtTempSecond.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtTempSecond.Visible = False
        '
        'lblTempMain
        '
        Me.lblTempMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempMain.ForeColor = System.Drawing.Color.White
        Me.lblTempMain.Location = New System.Drawing.Point(421, 39)
        Me.lblTempMain.Name = "lblTempMain"
        Me.lblTempMain.Size = New System.Drawing.Size(66, 18)
        Me.lblTempMain.TabIndex = 12
        Me.lblTempMain.Text = "Label1"
        Me.lblTempMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtICA
        '
        Me.txtICA.BackColor = System.Drawing.SystemColors.Window
        Me.txtICA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtICA.Location = New System.Drawing.Point(808, 131)
        Me.txtICA.MaxLength = 10
        Me.txtICA.Name = "txtICA"
        Me.txtICA.Size = New System.Drawing.Size(49, 22)
        Me.txtICA.TabIndex = 10
        Me.txtICA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTDS
        '
        Me.txtTDS.BackColor = System.Drawing.SystemColors.Window
        Me.txtTDS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDS.Location = New System.Drawing.Point(471, 131)
        Me.txtTDS.MaxLength = 10
        Me.txtTDS.Name = "txtTDS"
        Me.txtTDS.Size = New System.Drawing.Size(49, 22)
        Me.txtTDS.TabIndex = 8
        Me.txtTDS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotAlkMain
        '
        Me.txtTotAlkMain.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotAlkMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotAlkMain.Location = New System.Drawing.Point(29, 131)
        Me.txtTotAlkMain.MaxLength = 10
        Me.txtTotAlkMain.Name = "txtTotAlkMain"
        Me.txtTotAlkMain.Size = New System.Drawing.Size(49, 22)
        Me.txtTotAlkMain.TabIndex = 6
        Me.txtTotAlkMain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCaHardMain
        '
        Me.txtCaHardMain.BackColor = System.Drawing.SystemColors.Window
        Me.txtCaHardMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCaHardMain.Location = New System.Drawing.Point(707, 37)
        Me.txtCaHardMain.MaxLength = 10
        Me.txtCaHardMain.Name = "txtCaHardMain"
        Me.txtCaHardMain.Size = New System.Drawing.Size(49, 22)
        Me.txtCaHardMain.TabIndex = 4
        Me.txtCaHardMain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTempMain
        '
        Me.txtTempMain.BackColor = System.Drawing.SystemColors.Window
        Me.txtTempMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempMain.Location = New System.Drawing.Point(366, 37)
        Me.txtTempMain.MaxLength = 10
        Me.txtTempMain.Name = "txtTempMain"
        Me.txtTempMain.Size = New System.Drawing.Size(49, 22)
        Me.txtTempMain.TabIndex = 2
        Me.txtTempMain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlICA
        '
        Me.pnlICA.BackColor = System.Drawing.SystemColors.Control
        Me.pnlICA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlICA.Controls.Add(Me.hscICA)
        Me.pnlICA.Location = New System.Drawing.Point(695, 159)
        Me.pnlICA.Name = "pnlICA"
        Me.pnlICA.Size = New System.Drawing.Size(275, 25)
        Me.pnlICA.TabIndex = 11
        Me.pnlICA.TabStop = True
        '
        'pnlTDS
        '
        Me.pnlTDS.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTDS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTDS.Controls.Add(Me.hscTDS)
        Me.pnlTDS.Location = New System.Drawing.Point(358, 159)
        Me.pnlTDS.Name = "pnlTDS"
        Me.pnlTDS.Size = New System.Drawing.Size(275, 25)
        Me.pnlTDS.TabIndex = 9
        Me.pnlTDS.TabStop = True
        '
        'pnlTotAlk
        '
        Me.pnlTotAlk.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTotAlk.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTotAlk.Controls.Add(Me.hscTotAlk)
        Me.pnlTotAlk.Location = New System.Drawing.Point(20, 159)
        Me.pnlTotAlk.Name = "pnlTotAlk"
        Me.pnlTotAlk.Size = New System.Drawing.Size(275, 25)
        Me.pnlTotAlk.TabIndex = 7
        Me.pnlTotAlk.TabStop = True
        '
        'pnlCaHard
        '
        Me.pnlCaHard.BackColor = System.Drawing.SystemColors.Control
        Me.pnlCaHard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCaHard.Controls.Add(Me.hscCaHard)
        Me.pnlCaHard.Location = New System.Drawing.Point(695, 65)
        Me.pnlCaHard.Name = "pnlCaHard"
        Me.pnlCaHard.Size = New System.Drawing.Size(275, 25)
        Me.pnlCaHard.TabIndex = 5
        Me.pnlCaHard.TabStop = True
        '
        'pnlTemp
        '
        Me.pnlTemp.BackColor = System.Drawing.SystemColors.Control
        Me.pnlTemp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTemp.Controls.Add(Me.hscTemp)
        Me.pnlTemp.Location = New System.Drawing.Point(358, 65)
        Me.pnlTemp.Name = "pnlTemp"
        Me.pnlTemp.Size = New System.Drawing.Size(275, 25)
        Me.pnlTemp.TabIndex = 3
        Me.pnlTemp.TabStop = True
        '
        'pnlpH
        '
        Me.pnlpH.BackColor = System.Drawing.SystemColors.Control
        Me.pnlpH.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlpH.Controls.Add(Me.hscpH)
        Me.pnlpH.Location = New System.Drawing.Point(20, 65)
        Me.pnlpH.Name = "pnlpH"
        Me.pnlpH.Size = New System.Drawing.Size(275, 25)
        Me.pnlpH.TabIndex = 1
        Me.pnlpH.TabStop = True
        '
        'pnlInfo
        '
        Me.pnlInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlInfo.Controls.Add(Me.lblInfo)
        Me.pnlInfo.Controls.Add(Me.picClose)
        Me.pnlInfo.Controls.Add(Me.txtInfo)
        Me.pnlInfo.Location = New System.Drawing.Point(446, 203)
        Me.pnlInfo.Name = "pnlInfo"
        Me.pnlInfo.Size = New System.Drawing.Size(73, 59)
        Me.pnlInfo.TabIndex = 141
        Me.pnlInfo.Visible = False
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Navy
        Me.lblInfo.Location = New System.Drawing.Point(2, 6)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(55, 16)
        Me.lblInfo.TabIndex = 1
        Me.lblInfo.Text = "Label1"
        '
        'picClose
        '
        Me.picClose.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.picClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picClose.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.picClose.Location = New System.Drawing.Point(-49, -43)
        Me.picClose.Name = "picClose"
        Me.picClose.Size = New System.Drawing.Size(16, 16)
        Me.picClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picClose.TabIndex = 76
        Me.picClose.TabStop = False
        '
        'txtInfo
        '
        Me.txtInfo.BackColor = System.Drawing.Color.Navy
        Me.txtInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo.ForeColor = System.Drawing.Color.White
        Me.txtInfo.Location = New System.Drawing.Point(5, 24)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(64, 35)
        Me.txtInfo.TabIndex = 0
        '
        'grpCorrectionType
        '
        Me.grpCorrectionType.BackColor = System.Drawing.SystemColors.Control
        Me.grpCorrectionType.Controls.Add(Me.radManual)
        Me.grpCorrectionType.Controls.Add(Me.radAutomatic)
        Me.grpCorrectionType.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCorrectionType.Location = New System.Drawing.Point(20, 219)
        Me.grpCorrectionType.Name = "grpCorrectionType"
        Me.grpCorrectionType.Size = New System.Drawing.Size(146, 69)
        Me.grpCorrectionType.TabIndex = 9
        Me.grpCorrectionType.TabStop = False
        Me.grpCorrectionType.Text = "Corr method"
        '
        'radManual
        '
        Me.radManual.AutoSize = True
        Me.radManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radManual.Location = New System.Drawing.Point(12, 43)
        Me.radManual.Name = "radManual"
        Me.radManual.Size = New System.Drawing.Size(46, 17)
        Me.radManual.TabIndex = 1
        Me.radManual.TabStop = True
        Me.radManual.Text = "Man"
        Me.radManual.UseVisualStyleBackColor = True
        '
        'radAutomatic
        '
        Me.radAutomatic.AutoSize = True
        Me.radAutomatic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAutomatic.Location = New System.Drawing.Point(12, 20)
        Me.radAutomatic.Name = "radAutomatic"
        Me.radAutomatic.Size = New System.Drawing.Size(41, 17)
        Me.radAutomatic.TabIndex = 0
        Me.radAutomatic.TabStop = True
        Me.radAutomatic.Text = "Aut"
        Me.radAutomatic.UseVisualStyleBackColor = True
        '
        'picCorrMethod
        '
        Me.picCorrMethod.Image = CType(resources.GetObject("picCorrMethod.Image"), System.Drawing.Image)
        Me.picCorrMethod.Location = New System.Drawing.Point(155, 216)
        Me.picCorrMethod.Name = "picCorrMethod"
        Me.picCorrMethod.Size = New System.Drawing.Size(19, 19)
        Me.picCorrMethod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCorrMethod.TabIndex = 70
        Me.picCorrMethod.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStartParameters, Me.tsbStartParamReset})
        Me.ToolStrip2.Location = New System.Drawing.Point(47, 16)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(56, 53)
        Me.ToolStrip2.TabIndex = 91
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tsbStartParameters
        '
        Me.tsbStartParameters.AutoSize = False
        Me.tsbStartParameters.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStartParameters.Image = CType(resources.GetObject("tsbStartParameters.Image"), System.Drawing.Image)
        Me.tsbStartParameters.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStartParameters.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStartParameters.Name = "tsbStartParameters"
        Me.tsbStartParameters.Size = New System.Drawing.Size(53, 50)
        Me.tsbStartParameters.Text = "Start"
        Me.tsbStartParameters.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'tsbStartParamReset
        '
        Me.tsbStartParamReset.AutoSize = False
        Me.tsbStartParamReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStartParamReset.Image = CType(resources.GetObject("tsbStartParamReset.Image"), System.Drawing.Image)
        Me.tsbStartParamReset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStartParamReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStartParamReset.Name = "tsbStartParamReset"
        Me.tsbStartParamReset.Size = New System.Drawing.Size(53, 50)
        Me.tsbStartParamReset.Text = "Reset"
        Me.tsbStartParamReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsbStartParamReset.Visible = False
        '
        'grpStartParameters
        '
        Me.grpStartParameters.Controls.Add(Me.lblStartParamAccepted)
        Me.grpStartParameters.Controls.Add(Me.ToolStrip2)
        Me.grpStartParameters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStartParameters.Location = New System.Drawing.Point(188, 219)
        Me.grpStartParameters.Name = "grpStartParameters"
        Me.grpStartParameters.Size = New System.Drawing.Size(146, 69)
        Me.grpStartParameters.TabIndex = 93
        Me.grpStartParameters.TabStop = False
        Me.grpStartParameters.Text = "Start"
        '
        'lblStartParamAccepted
        '
        Me.lblStartParamAccepted.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStartParamAccepted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartParamAccepted.Location = New System.Drawing.Point(7, 20)
        Me.lblStartParamAccepted.Name = "lblStartParamAccepted"
        Me.lblStartParamAccepted.Size = New System.Drawing.Size(27, 18)
        Me.lblStartParamAccepted.TabIndex = 92
        Me.lblStartParamAccepted.Text = "Label1"
        Me.lblStartParamAccepted.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblStartParamAccepted.Visible = False
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.chkICAstabilization)
        Me.grpOptions.Controls.Add(Me.chkTDSunknown)
        Me.grpOptions.Controls.Add(Me.chkTAcorrection)
        Me.grpOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpOptions.Location = New System.Drawing.Point(357, 219)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(189, 69)
        Me.grpOptions.TabIndex = 94
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Opt"
        '
        'chkICAstabilization
        '
        Me.chkICAstabilization.AutoSize = True
        Me.chkICAstabilization.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkICAstabilization.Location = New System.Drawing.Point(8, 49)
        Me.chkICAstabilization.Name = "chkICAstabilization"
        Me.chkICAstabilization.Size = New System.Drawing.Size(92, 16)
        Me.chkICAstabilization.TabIndex = 2
        Me.chkICAstabilization.Text = "ICA stabilization"
        Me.chkICAstabilization.UseVisualStyleBackColor = True
        '
        'chkTDSunknown
        '
        Me.chkTDSunknown.AutoSize = True
        Me.chkTDSunknown.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTDSunknown.Location = New System.Drawing.Point(8, 33)
        Me.chkTDSunknown.Name = "chkTDSunknown"
        Me.chkTDSunknown.Size = New System.Drawing.Size(82, 16)
        Me.chkTDSunknown.TabIndex = 1
        Me.chkTDSunknown.Text = "TDS unknown"
        Me.chkTDSunknown.UseVisualStyleBackColor = True
        '
        'chkTAcorrection
        '
        Me.chkTAcorrection.AutoSize = True
        Me.chkTAcorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTAcorrection.Location = New System.Drawing.Point(8, 17)
        Me.chkTAcorrection.Name = "chkTAcorrection"
        Me.chkTAcorrection.Size = New System.Drawing.Size(54, 16)
        Me.chkTAcorrection.TabIndex = 0
        Me.chkTAcorrection.Text = "TA corr"
        Me.chkTAcorrection.UseVisualStyleBackColor = True
        '
        'picStartParam
        '
        Me.picStartParam.Image = CType(resources.GetObject("picStartParam.Image"), System.Drawing.Image)
        Me.picStartParam.Location = New System.Drawing.Point(323, 216)
        Me.picStartParam.Name = "picStartParam"
        Me.picStartParam.Size = New System.Drawing.Size(19, 19)
        Me.picStartParam.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStartParam.TabIndex = 96
        Me.picStartParam.TabStop = False
        '
        'picOptions
        '
        Me.picOptions.Image = CType(resources.GetObject("picOptions.Image"), System.Drawing.Image)
        Me.picOptions.Location = New System.Drawing.Point(535, 216)
        Me.picOptions.Name = "picOptions"
        Me.picOptions.Size = New System.Drawing.Size(19, 19)
        Me.picOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picOptions.TabIndex = 97
        Me.picOptions.TabStop = False
        '
        'grpStartCorrection
        '
        Me.grpStartCorrection.Controls.Add(Me.ToolStrip1)
        Me.grpStartCorrection.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStartCorrection.Location = New System.Drawing.Point(569, 219)
        Me.grpStartCorrection.Name = "grpStartCorrection"
        Me.grpStartCorrection.Size = New System.Drawing.Size(146, 69)
        Me.grpStartCorrection.TabIndex = 98
        Me.grpStartCorrection.TabStop = False
        Me.grpStartCorrection.Text = "Start corr"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbStartCorrection})
        Me.ToolStrip1.Location = New System.Drawing.Point(49, 16)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(56, 53)
        Me.ToolStrip1.TabIndex = 92
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tsbStartCorrection
        '
        Me.tsbStartCorrection.AutoSize = False
        Me.tsbStartCorrection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbStartCorrection.Image = CType(resources.GetObject("tsbStartCorrection.Image"), System.Drawing.Image)
        Me.tsbStartCorrection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbStartCorrection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbStartCorrection.Name = "tsbStartCorrection"
        Me.tsbStartCorrection.Size = New System.Drawing.Size(53, 50)
        Me.tsbStartCorrection.Text = "Start"
        Me.tsbStartCorrection.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'picStartCorrection
        '
        Me.picStartCorrection.Image = CType(resources.GetObject("picStartCorrection.Image"), System.Drawing.Image)
        Me.picStartCorrection.Location = New System.Drawing.Point(704, 216)
        Me.picStartCorrection.Name = "picStartCorrection"
        Me.picStartCorrection.Size = New System.Drawing.Size(19, 19)
        Me.picStartCorrection.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStartCorrection.TabIndex = 99
        Me.picStartCorrection.TabStop = False
        '
        'lblInterpretation
        '
        Me.lblInterpretation.BackColor = System.Drawing.SystemColors.Control
        Me.lblInterpretation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterpretation.ForeColor = System.Drawing.Color.Red
        Me.lblInterpretation.Location = New System.Drawing.Point(649, 291)
        Me.lblInterpretation.Name = "lblInterpretation"
        Me.lblInterpretation.Size = New System.Drawing.Size(324, 66)
        Me.lblInterpretation.TabIndex = 101
        Me.lblInterpretation.Text = "lblInterpretation"
        Me.lblInterpretation.Visible = False
        '
        'grpSI
        '
        Me.grpSI.Controls.Add(Me.lblSIvalue)
        Me.grpSI.Controls.Add(Me.lblSI_is)
        Me.grpSI.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSI.Location = New System.Drawing.Point(738, 219)
        Me.grpSI.Name = "grpSI"
        Me.grpSI.Size = New System.Drawing.Size(146, 69)
        Me.grpSI.TabIndex = 102
        Me.grpSI.TabStop = False
        Me.grpSI.Text = "SI"
        '
        'lblSIvalue
        '
        Me.lblSIvalue.BackColor = System.Drawing.Color.Navy
        Me.lblSIvalue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSIvalue.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSIvalue.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSIvalue.Location = New System.Drawing.Point(62, 27)
        Me.lblSIvalue.Name = "lblSIvalue"
        Me.lblSIvalue.Size = New System.Drawing.Size(65, 26)
        Me.lblSIvalue.TabIndex = 1
        Me.lblSIvalue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSI_is
        '
        Me.lblSI_is.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSI_is.Location = New System.Drawing.Point(7, 28)
        Me.lblSI_is.Name = "lblSI_is"
        Me.lblSI_is.Size = New System.Drawing.Size(53, 23)
        Me.lblSI_is.TabIndex = 0
        Me.lblSI_is.Text = "SI"
        Me.lblSI_is.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picSIresult
        '
        Me.picSIresult.Image = CType(resources.GetObject("picSIresult.Image"), System.Drawing.Image)
        Me.picSIresult.Location = New System.Drawing.Point(873, 216)
        Me.picSIresult.Name = "picSIresult"
        Me.picSIresult.Size = New System.Drawing.Size(19, 19)
        Me.picSIresult.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picSIresult.TabIndex = 103
        Me.picSIresult.TabStop = False
        '
        'FlagGray
        '
        Me.FlagGray.BackColor = System.Drawing.SystemColors.Control
        Me.FlagGray.Image = CType(resources.GetObject("FlagGray.Image"), System.Drawing.Image)
        Me.FlagGray.Location = New System.Drawing.Point(891, 211)
        Me.FlagGray.Name = "FlagGray"
        Me.FlagGray.Size = New System.Drawing.Size(82, 82)
        Me.FlagGray.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlagGray.TabIndex = 104
        Me.FlagGray.TabStop = False
        '
        'FlagGreen
        '
        Me.FlagGreen.Image = CType(resources.GetObject("FlagGreen.Image"), System.Drawing.Image)
        Me.FlagGreen.Location = New System.Drawing.Point(891, 211)
        Me.FlagGreen.Name = "FlagGreen"
        Me.FlagGreen.Size = New System.Drawing.Size(82, 82)
        Me.FlagGreen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlagGreen.TabIndex = 105
        Me.FlagGreen.TabStop = False
        Me.FlagGreen.Visible = False
        '
        'FlagOrange
        '
        Me.FlagOrange.Image = CType(resources.GetObject("FlagOrange.Image"), System.Drawing.Image)
        Me.FlagOrange.Location = New System.Drawing.Point(891, 211)
        Me.FlagOrange.Name = "FlagOrange"
        Me.FlagOrange.Size = New System.Drawing.Size(82, 82)
        Me.FlagOrange.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlagOrange.TabIndex = 106
        Me.FlagOrange.TabStop = False
        Me.FlagOrange.Visible = False
        '
        'FlagRed
        '
        Me.FlagRed.Image = CType(resources.GetObject("FlagRed.Image"), System.Drawing.Image)
        Me.FlagRed.Location = New System.Drawing.Point(891, 211)
        Me.FlagRed.Name = "FlagRed"
        Me.FlagRed.Size = New System.Drawing.Size(82, 82)
        Me.FlagRed.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlagRed.TabIndex = 107
        Me.FlagRed.TabStop = False
        Me.FlagRed.Visible = False
        '
        'TimInterpretation
        '
        Me.TimInterpretation.Interval = 5000
        '
        'lblClickForComment
        '
        Me.lblClickForComment.AutoSize = True
        Me.lblClickForComment.BackColor = System.Drawing.Color.Transparent
        Me.lblClickForComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickForComment.Location = New System.Drawing.Point(908, 274)
        Me.lblClickForComment.Name = "lblClickForComment"
        Me.lblClickForComment.Size = New System.Drawing.Size(26, 12)
        Me.lblClickForComment.TabIndex = 109
        Me.lblClickForComment.Text = "Click"
        Me.lblClickForComment.Visible = False
        '
        'TabCtrl1
        '
        Me.TabCtrl1.Controls.Add(Me.TabSeries)
        Me.TabCtrl1.Controls.Add(Me.TabPool)
        Me.TabCtrl1.Controls.Add(Me.TabProducts)
        Me.TabCtrl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCtrl1.ImageList = Me.ImageList1
        Me.TabCtrl1.Location = New System.Drawing.Point(9, 376)
        Me.TabCtrl1.Name = "TabCtrl1"
        Me.TabCtrl1.SelectedIndex = 0
        Me.TabCtrl1.Size = New System.Drawing.Size(980, 265)
        Me.TabCtrl1.TabIndex = 110
        '
        'TabSeries
        '
        Me.TabSeries.Controls.Add(Me.lblPoolIDandDescription)
        Me.TabSeries.Controls.Add(Me.radSortDescendant)
        Me.TabSeries.Controls.Add(Me.radSortAscendant)
        Me.TabSeries.Controls.Add(Me.lblSortDateTime)
        Me.TabSeries.Controls.Add(Me.btnDisplaySeries)
        Me.TabSeries.Controls.Add(Me.DGV1)
        Me.TabSeries.ImageIndex = 0
        Me.TabSeries.Location = New System.Drawing.Point(4, 27)
        Me.TabSeries.Name = "TabSeries"
        Me.TabSeries.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSeries.Size = New System.Drawing.Size(972, 234)
        Me.TabSeries.TabIndex = 0
        Me.TabSeries.Text = "Series"
        Me.TabSeries.UseVisualStyleBackColor = True
        '
        'lblPoolIDandDescription
        '
        Me.lblPoolIDandDescription.BackColor = System.Drawing.Color.Transparent
        Me.lblPoolIDandDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolIDandDescription.Location = New System.Drawing.Point(5, -2)
        Me.lblPoolIDandDescription.Name = "lblPoolIDandDescription"
        Me.lblPoolIDandDescription.Size = New System.Drawing.Size(604, 12)
        Me.lblPoolIDandDescription.TabIndex = 6
        Me.lblPoolIDandDescription.Text = "Label1"
        '
        'radSortDescendant
        '
        Me.radSortDescendant.AutoSize = True
        Me.radSortDescendant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSortDescendant.Location = New System.Drawing.Point(857, 85)
        Me.radSortDescendant.Name = "radSortDescendant"
        Me.radSortDescendant.Size = New System.Drawing.Size(100, 19)
        Me.radSortDescendant.TabIndex = 5
        Me.radSortDescendant.Text = "RadioButton1"
        Me.radSortDescendant.UseVisualStyleBackColor = True
        '
        'radSortAscendant
        '
        Me.radSortAscendant.AutoSize = True
        Me.radSortAscendant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSortAscendant.Location = New System.Drawing.Point(857, 63)
        Me.radSortAscendant.Name = "radSortAscendant"
        Me.radSortAscendant.Size = New System.Drawing.Size(100, 19)
        Me.radSortAscendant.TabIndex = 4
        Me.radSortAscendant.Text = "RadioButton1"
        Me.radSortAscendant.UseVisualStyleBackColor = True
        '
        'lblSortDateTime
        '
        Me.lblSortDateTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSortDateTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSortDateTime.Location = New System.Drawing.Point(854, 11)
        Me.lblSortDateTime.Name = "lblSortDateTime"
        Me.lblSortDateTime.Size = New System.Drawing.Size(117, 49)
        Me.lblSortDateTime.TabIndex = 3
        Me.lblSortDateTime.Text = "Label1"
        Me.lblSortDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDisplaySeries
        '
        Me.btnDisplaySeries.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDisplaySeries.Image = CType(resources.GetObject("btnDisplaySeries.Image"), System.Drawing.Image)
        Me.btnDisplaySeries.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDisplaySeries.Location = New System.Drawing.Point(866, 112)
        Me.btnDisplaySeries.Name = "btnDisplaySeries"
        Me.btnDisplaySeries.Size = New System.Drawing.Size(96, 118)
        Me.btnDisplaySeries.TabIndex = 1
        Me.btnDisplaySeries.Text = "Button1"
        Me.btnDisplaySeries.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDisplaySeries.UseVisualStyleBackColor = True
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV1.Location = New System.Drawing.Point(6, 11)
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(845, 219)
        Me.DGV1.TabIndex = 0
        '
        'TabPool
        '
        Me.TabPool.Controls.Add(Me.lblCapacityUnitSecond)
        Me.TabPool.Controls.Add(Me.lblCapacityUnitMain)
        Me.TabPool.Controls.Add(Me.lblVolumeUnitSecond)
        Me.TabPool.Controls.Add(Me.lblVolumeUnitMain)
        Me.TabPool.Controls.Add(Me.LblPoolIDValue)
        Me.TabPool.Controls.Add(Me.lblPoolCounter)
        Me.TabPool.Controls.Add(Me.lblPoolID)
        Me.TabPool.Controls.Add(Me.lblPoolDescription)
        Me.TabPool.Controls.Add(Me.lblPpumpcapacitySecond)
        Me.TabPool.Controls.Add(Me.lblPpumpcapacityMain)
        Me.TabPool.Controls.Add(Me.lblPfiltration)
        Me.TabPool.Controls.Add(Me.lblPfreshwater)
        Me.TabPool.Controls.Add(Me.lblPtreatment)
        Me.TabPool.Controls.Add(Me.lblPpollution)
        Me.TabPool.Controls.Add(Me.lblPsunshine)
        Me.TabPool.Controls.Add(Me.lblPfrequency)
        Me.TabPool.Controls.Add(Me.lblPlocation)
        Me.TabPool.Controls.Add(Me.lblPcoating)
        Me.TabPool.Controls.Add(Me.lblPcategory)
        Me.TabPool.Controls.Add(Me.lblPvolumeSecond)
        Me.TabPool.Controls.Add(Me.lblPvolumeMain)
        Me.TabPool.Controls.Add(Me.lblPoolFilterCapacity)
        Me.TabPool.Controls.Add(Me.lblPoolFiltration)
        Me.TabPool.Controls.Add(Me.lblPoolFreshWater)
        Me.TabPool.Controls.Add(Me.lblPoolTreatment)
        Me.TabPool.Controls.Add(Me.lblPoolPollution)
        Me.TabPool.Controls.Add(Me.lblPoolSunExposure)
        Me.TabPool.Controls.Add(Me.lblPoolUseFrequency)
        Me.TabPool.Controls.Add(Me.lblPoolLocation)
        Me.TabPool.Controls.Add(Me.lblPoolCoating)
        Me.TabPool.Controls.Add(Me.lblPoolCategory)
        Me.TabPool.Controls.Add(Me.lblPoolVolume)
        Me.TabPool.Controls.Add(Me.txtPoolDescription)
        Me.TabPool.Controls.Add(Me.nudPoolDescription)
        Me.TabPool.ImageIndex = 1
        Me.TabPool.Location = New System.Drawing.Point(4, 27)
        Me.TabPool.Name = "TabPool"
        Me.TabPool.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPool.Size = New System.Drawing.Size(972, 234)
        Me.TabPool.TabIndex = 1
        Me.TabPool.Text = "Pool"
        Me.TabPool.UseVisualStyleBackColor = True
        '
        'lblCapacityUnitSecond
        '
        Me.lblCapacityUnitSecond.AutoSize = True
        Me.lblCapacityUnitSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacityUnitSecond.Location = New System.Drawing.Point(889, 215)
        Me.lblCapacityUnitSecond.Name = "lblCapacityUnitSecond"
        Me.lblCapacityUnitSecond.Size = New System.Drawing.Size(0, 15)
        Me.lblCapacityUnitSecond.TabIndex = 34
        '
        'lblCapacityUnitMain
        '
        Me.lblCapacityUnitMain.AutoSize = True
        Me.lblCapacityUnitMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapacityUnitMain.Location = New System.Drawing.Point(682, 215)
        Me.lblCapacityUnitMain.Name = "lblCapacityUnitMain"
        Me.lblCapacityUnitMain.Size = New System.Drawing.Size(0, 15)
        Me.lblCapacityUnitMain.TabIndex = 33
        '
        'lblVolumeUnitSecond
        '
        Me.lblVolumeUnitSecond.AutoSize = True
        Me.lblVolumeUnitSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeUnitSecond.Location = New System.Drawing.Point(889, 35)
        Me.lblVolumeUnitSecond.Name = "lblVolumeUnitSecond"
        Me.lblVolumeUnitSecond.Size = New System.Drawing.Size(0, 15)
        Me.lblVolumeUnitSecond.TabIndex = 32
        '
        'lblVolumeUnitMain
        '
        Me.lblVolumeUnitMain.AutoSize = True
        Me.lblVolumeUnitMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeUnitMain.Location = New System.Drawing.Point(684, 35)
        Me.lblVolumeUnitMain.Name = "lblVolumeUnitMain"
        Me.lblVolumeUnitMain.Size = New System.Drawing.Size(0, 15)
        Me.lblVolumeUnitMain.TabIndex = 31
        '
        'LblPoolIDValue
        '
        Me.LblPoolIDValue.BackColor = System.Drawing.Color.White
        Me.LblPoolIDValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblPoolIDValue.Location = New System.Drawing.Point(16, 73)
        Me.LblPoolIDValue.Name = "LblPoolIDValue"
        Me.LblPoolIDValue.Size = New System.Drawing.Size(45, 19)
        Me.LblPoolIDValue.TabIndex = 29
        Me.LblPoolIDValue.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPoolCounter
        '
        Me.lblPoolCounter.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPoolCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPoolCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolCounter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPoolCounter.Location = New System.Drawing.Point(308, 3)
        Me.lblPoolCounter.Name = "lblPoolCounter"
        Me.lblPoolCounter.Size = New System.Drawing.Size(41, 17)
        Me.lblPoolCounter.TabIndex = 28
        Me.lblPoolCounter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPoolID
        '
        Me.lblPoolID.AutoSize = True
        Me.lblPoolID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolID.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPoolID.Location = New System.Drawing.Point(13, 58)
        Me.lblPoolID.Name = "lblPoolID"
        Me.lblPoolID.Size = New System.Drawing.Size(45, 13)
        Me.lblPoolID.TabIndex = 27
        Me.lblPoolID.Text = "Label1"
        '
        'lblPoolDescription
        '
        Me.lblPoolDescription.AutoSize = True
        Me.lblPoolDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolDescription.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblPoolDescription.Location = New System.Drawing.Point(13, 6)
        Me.lblPoolDescription.Name = "lblPoolDescription"
        Me.lblPoolDescription.Size = New System.Drawing.Size(45, 13)
        Me.lblPoolDescription.TabIndex = 26
        Me.lblPoolDescription.Text = "Label1"
        '
        'lblPpumpcapacitySecond
        '
        Me.lblPpumpcapacitySecond.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPpumpcapacitySecond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPpumpcapacitySecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPpumpcapacitySecond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPpumpcapacitySecond.Location = New System.Drawing.Point(813, 214)
        Me.lblPpumpcapacitySecond.Name = "lblPpumpcapacitySecond"
        Me.lblPpumpcapacitySecond.Size = New System.Drawing.Size(75, 17)
        Me.lblPpumpcapacitySecond.TabIndex = 25
        Me.lblPpumpcapacitySecond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPpumpcapacityMain
        '
        Me.lblPpumpcapacityMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPpumpcapacityMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPpumpcapacityMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPpumpcapacityMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPpumpcapacityMain.Location = New System.Drawing.Point(604, 214)
        Me.lblPpumpcapacityMain.Name = "lblPpumpcapacityMain"
        Me.lblPpumpcapacityMain.Size = New System.Drawing.Size(75, 17)
        Me.lblPpumpcapacityMain.TabIndex = 24
        Me.lblPpumpcapacityMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPfiltration
        '
        Me.lblPfiltration.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPfiltration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPfiltration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPfiltration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPfiltration.Location = New System.Drawing.Point(604, 196)
        Me.lblPfiltration.Name = "lblPfiltration"
        Me.lblPfiltration.Size = New System.Drawing.Size(284, 17)
        Me.lblPfiltration.TabIndex = 23
        Me.lblPfiltration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPfreshwater
        '
        Me.lblPfreshwater.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPfreshwater.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPfreshwater.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPfreshwater.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPfreshwater.Location = New System.Drawing.Point(604, 178)
        Me.lblPfreshwater.Name = "lblPfreshwater"
        Me.lblPfreshwater.Size = New System.Drawing.Size(284, 17)
        Me.lblPfreshwater.TabIndex = 22
        Me.lblPfreshwater.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPtreatment
        '
        Me.lblPtreatment.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPtreatment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPtreatment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPtreatment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPtreatment.Location = New System.Drawing.Point(604, 160)
        Me.lblPtreatment.Name = "lblPtreatment"
        Me.lblPtreatment.Size = New System.Drawing.Size(284, 17)
        Me.lblPtreatment.TabIndex = 21
        Me.lblPtreatment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPpollution
        '
        Me.lblPpollution.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPpollution.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPpollution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPpollution.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPpollution.Location = New System.Drawing.Point(604, 142)
        Me.lblPpollution.Name = "lblPpollution"
        Me.lblPpollution.Size = New System.Drawing.Size(284, 17)
        Me.lblPpollution.TabIndex = 20
        Me.lblPpollution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPsunshine
        '
        Me.lblPsunshine.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPsunshine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPsunshine.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPsunshine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPsunshine.Location = New System.Drawing.Point(604, 124)
        Me.lblPsunshine.Name = "lblPsunshine"
        Me.lblPsunshine.Size = New System.Drawing.Size(284, 17)
        Me.lblPsunshine.TabIndex = 19
        Me.lblPsunshine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPfrequency
        '
        Me.lblPfrequency.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPfrequency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPfrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPfrequency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPfrequency.Location = New System.Drawing.Point(604, 106)
        Me.lblPfrequency.Name = "lblPfrequency"
        Me.lblPfrequency.Size = New System.Drawing.Size(284, 17)
        Me.lblPfrequency.TabIndex = 18
        Me.lblPfrequency.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPlocation
        '
        Me.lblPlocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPlocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlocation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPlocation.Location = New System.Drawing.Point(604, 88)
        Me.lblPlocation.Name = "lblPlocation"
        Me.lblPlocation.Size = New System.Drawing.Size(284, 17)
        Me.lblPlocation.TabIndex = 17
        Me.lblPlocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPcoating
        '
        Me.lblPcoating.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPcoating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPcoating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPcoating.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPcoating.Location = New System.Drawing.Point(604, 70)
        Me.lblPcoating.Name = "lblPcoating"
        Me.lblPcoating.Size = New System.Drawing.Size(284, 17)
        Me.lblPcoating.TabIndex = 16
        Me.lblPcoating.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPcategory
        '
        Me.lblPcategory.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPcategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPcategory.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPcategory.Location = New System.Drawing.Point(604, 52)
        Me.lblPcategory.Name = "lblPcategory"
        Me.lblPcategory.Size = New System.Drawing.Size(284, 17)
        Me.lblPcategory.TabIndex = 15
        Me.lblPcategory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPvolumeSecond
        '
        Me.lblPvolumeSecond.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPvolumeSecond.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPvolumeSecond.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvolumeSecond.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPvolumeSecond.Location = New System.Drawing.Point(811, 34)
        Me.lblPvolumeSecond.Name = "lblPvolumeSecond"
        Me.lblPvolumeSecond.Size = New System.Drawing.Size(77, 17)
        Me.lblPvolumeSecond.TabIndex = 14
        Me.lblPvolumeSecond.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPvolumeMain
        '
        Me.lblPvolumeMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblPvolumeMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPvolumeMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPvolumeMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPvolumeMain.Location = New System.Drawing.Point(604, 34)
        Me.lblPvolumeMain.Name = "lblPvolumeMain"
        Me.lblPvolumeMain.Size = New System.Drawing.Size(77, 17)
        Me.lblPvolumeMain.TabIndex = 13
        Me.lblPvolumeMain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolFilterCapacity
        '
        Me.lblPoolFilterCapacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolFilterCapacity.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolFilterCapacity.Location = New System.Drawing.Point(302, 214)
        Me.lblPoolFilterCapacity.Name = "lblPoolFilterCapacity"
        Me.lblPoolFilterCapacity.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolFilterCapacity.TabIndex = 12
        Me.lblPoolFilterCapacity.Text = "Label1"
        Me.lblPoolFilterCapacity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolFiltration
        '
        Me.lblPoolFiltration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolFiltration.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolFiltration.Location = New System.Drawing.Point(302, 196)
        Me.lblPoolFiltration.Name = "lblPoolFiltration"
        Me.lblPoolFiltration.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolFiltration.TabIndex = 11
        Me.lblPoolFiltration.Text = "Label1"
        Me.lblPoolFiltration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolFreshWater
        '
        Me.lblPoolFreshWater.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolFreshWater.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolFreshWater.Location = New System.Drawing.Point(302, 178)
        Me.lblPoolFreshWater.Name = "lblPoolFreshWater"
        Me.lblPoolFreshWater.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolFreshWater.TabIndex = 10
        Me.lblPoolFreshWater.Text = "Label1"
        Me.lblPoolFreshWater.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolTreatment
        '
        Me.lblPoolTreatment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolTreatment.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolTreatment.Location = New System.Drawing.Point(302, 160)
        Me.lblPoolTreatment.Name = "lblPoolTreatment"
        Me.lblPoolTreatment.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolTreatment.TabIndex = 9
        Me.lblPoolTreatment.Text = "Label1"
        Me.lblPoolTreatment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolPollution
        '
        Me.lblPoolPollution.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolPollution.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolPollution.Location = New System.Drawing.Point(302, 142)
        Me.lblPoolPollution.Name = "lblPoolPollution"
        Me.lblPoolPollution.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolPollution.TabIndex = 8
        Me.lblPoolPollution.Text = "Label1"
        Me.lblPoolPollution.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolSunExposure
        '
        Me.lblPoolSunExposure.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolSunExposure.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolSunExposure.Location = New System.Drawing.Point(302, 124)
        Me.lblPoolSunExposure.Name = "lblPoolSunExposure"
        Me.lblPoolSunExposure.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolSunExposure.TabIndex = 7
        Me.lblPoolSunExposure.Text = "Label1"
        Me.lblPoolSunExposure.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolUseFrequency
        '
        Me.lblPoolUseFrequency.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolUseFrequency.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolUseFrequency.Location = New System.Drawing.Point(302, 106)
        Me.lblPoolUseFrequency.Name = "lblPoolUseFrequency"
        Me.lblPoolUseFrequency.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolUseFrequency.TabIndex = 6
        Me.lblPoolUseFrequency.Text = "Label1"
        Me.lblPoolUseFrequency.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolLocation
        '
        Me.lblPoolLocation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolLocation.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolLocation.Location = New System.Drawing.Point(302, 88)
        Me.lblPoolLocation.Name = "lblPoolLocation"
        Me.lblPoolLocation.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolLocation.TabIndex = 5
        Me.lblPoolLocation.Text = "Label1"
        Me.lblPoolLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolCoating
        '
        Me.lblPoolCoating.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolCoating.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolCoating.Location = New System.Drawing.Point(302, 70)
        Me.lblPoolCoating.Name = "lblPoolCoating"
        Me.lblPoolCoating.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolCoating.TabIndex = 4
        Me.lblPoolCoating.Text = "Label1"
        Me.lblPoolCoating.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolCategory
        '
        Me.lblPoolCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolCategory.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolCategory.Location = New System.Drawing.Point(302, 52)
        Me.lblPoolCategory.Name = "lblPoolCategory"
        Me.lblPoolCategory.Size = New System.Drawing.Size(296, 17)
        Me.lblPoolCategory.TabIndex = 3
        Me.lblPoolCategory.Text = "Label1"
        Me.lblPoolCategory.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPoolVolume
        '
        Me.lblPoolVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolVolume.ForeColor = System.Drawing.Color.Navy
        Me.lblPoolVolume.Location = New System.Drawing.Point(352, 34)
        Me.lblPoolVolume.Name = "lblPoolVolume"
        Me.lblPoolVolume.Size = New System.Drawing.Size(246, 17)
        Me.lblPoolVolume.TabIndex = 2
        Me.lblPoolVolume.Text = "Label1"
        Me.lblPoolVolume.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPoolDescription
        '
        Me.txtPoolDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoolDescription.Location = New System.Drawing.Point(15, 21)
        Me.txtPoolDescription.Name = "txtPoolDescription"
        Me.txtPoolDescription.Size = New System.Drawing.Size(314, 26)
        Me.txtPoolDescription.TabIndex = 1
        '
        'nudPoolDescription
        '
        Me.nudPoolDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudPoolDescription.ForeColor = System.Drawing.SystemColors.Window
        Me.nudPoolDescription.Location = New System.Drawing.Point(329, 22)
        Me.nudPoolDescription.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPoolDescription.Name = "nudPoolDescription"
        Me.nudPoolDescription.Size = New System.Drawing.Size(19, 26)
        Me.nudPoolDescription.TabIndex = 0
        Me.nudPoolDescription.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TabProducts
        '
        Me.TabProducts.Controls.Add(Me.picProducts)
        Me.TabProducts.Controls.Add(Me.lblICAincreaser)
        Me.TabProducts.Controls.Add(Me.lblCHincreaser)
        Me.TabProducts.Controls.Add(Me.lblTAincreaser)
        Me.TabProducts.Controls.Add(Me.lblTAreducer)
        Me.TabProducts.Controls.Add(Me.lblpHincreaser)
        Me.TabProducts.Controls.Add(Me.lblpHreducer)
        Me.TabProducts.Controls.Add(Me.btnSaveAvailableProducts)
        Me.TabProducts.Controls.Add(Me.lblDescription)
        Me.TabProducts.Controls.Add(Me.ChkListICAplus)
        Me.TabProducts.Controls.Add(Me.ChkListCaHPlus)
        Me.TabProducts.Controls.Add(Me.ChkListTAPlus)
        Me.TabProducts.Controls.Add(Me.ChkListTAMin)
        Me.TabProducts.Controls.Add(Me.ChkListpHPlus)
        Me.TabProducts.Controls.Add(Me.ChkListpHMin)
        Me.TabProducts.ImageIndex = 2
        Me.TabProducts.Location = New System.Drawing.Point(4, 27)
        Me.TabProducts.Name = "TabProducts"
        Me.TabProducts.Size = New System.Drawing.Size(972, 234)
        Me.TabProducts.TabIndex = 2
        Me.TabProducts.Text = "Products"
        Me.TabProducts.UseVisualStyleBackColor = True
        '
        'picProducts
        '
        Me.picProducts.Image = CType(resources.GetObject("picProducts.Image"), System.Drawing.Image)
        Me.picProducts.Location = New System.Drawing.Point(792, 4)
        Me.picProducts.Name = "picProducts"
        Me.picProducts.Size = New System.Drawing.Size(23, 23)
        Me.picProducts.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picProducts.TabIndex = 104
        Me.picProducts.TabStop = False
        '
        'lblICAincreaser
        '
        Me.lblICAincreaser.AutoSize = True
        Me.lblICAincreaser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICAincreaser.ForeColor = System.Drawing.Color.Navy
        Me.lblICAincreaser.Location = New System.Drawing.Point(588, 153)
        Me.lblICAincreaser.Name = "lblICAincreaser"
        Me.lblICAincreaser.Size = New System.Drawing.Size(51, 15)
        Me.lblICAincreaser.TabIndex = 13
        Me.lblICAincreaser.Text = "Label1"
        '
        'lblCHincreaser
        '
        Me.lblCHincreaser.AutoSize = True
        Me.lblCHincreaser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHincreaser.ForeColor = System.Drawing.Color.Navy
        Me.lblCHincreaser.Location = New System.Drawing.Point(588, 70)
        Me.lblCHincreaser.Name = "lblCHincreaser"
        Me.lblCHincreaser.Size = New System.Drawing.Size(51, 15)
        Me.lblCHincreaser.TabIndex = 12
        Me.lblCHincreaser.Text = "Label1"
        '
        'lblTAincreaser
        '
        Me.lblTAincreaser.AutoSize = True
        Me.lblTAincreaser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAincreaser.ForeColor = System.Drawing.Color.Navy
        Me.lblTAincreaser.Location = New System.Drawing.Point(307, 153)
        Me.lblTAincreaser.Name = "lblTAincreaser"
        Me.lblTAincreaser.Size = New System.Drawing.Size(51, 15)
        Me.lblTAincreaser.TabIndex = 11
        Me.lblTAincreaser.Text = "Label1"
        '
        'lblTAreducer
        '
        Me.lblTAreducer.AutoSize = True
        Me.lblTAreducer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAreducer.ForeColor = System.Drawing.Color.Navy
        Me.lblTAreducer.Location = New System.Drawing.Point(307, 70)
        Me.lblTAreducer.Name = "lblTAreducer"
        Me.lblTAreducer.Size = New System.Drawing.Size(51, 15)
        Me.lblTAreducer.TabIndex = 10
        Me.lblTAreducer.Text = "Label1"
        '
        'lblpHincreaser
        '
        Me.lblpHincreaser.AutoSize = True
        Me.lblpHincreaser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHincreaser.ForeColor = System.Drawing.Color.Navy
        Me.lblpHincreaser.Location = New System.Drawing.Point(29, 153)
        Me.lblpHincreaser.Name = "lblpHincreaser"
        Me.lblpHincreaser.Size = New System.Drawing.Size(51, 15)
        Me.lblpHincreaser.TabIndex = 9
        Me.lblpHincreaser.Text = "Label1"
        '
        'lblpHreducer
        '
        Me.lblpHreducer.AutoSize = True
        Me.lblpHreducer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHreducer.ForeColor = System.Drawing.Color.Navy
        Me.lblpHreducer.Location = New System.Drawing.Point(29, 70)
        Me.lblpHreducer.Name = "lblpHreducer"
        Me.lblpHreducer.Size = New System.Drawing.Size(51, 15)
        Me.lblpHreducer.TabIndex = 8
        Me.lblpHreducer.Text = "Label1"
        '
        'btnSaveAvailableProducts
        '
        Me.btnSaveAvailableProducts.Enabled = False
        Me.btnSaveAvailableProducts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveAvailableProducts.Image = CType(resources.GetObject("btnSaveAvailableProducts.Image"), System.Drawing.Image)
        Me.btnSaveAvailableProducts.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSaveAvailableProducts.Location = New System.Drawing.Point(853, 94)
        Me.btnSaveAvailableProducts.Name = "btnSaveAvailableProducts"
        Me.btnSaveAvailableProducts.Size = New System.Drawing.Size(89, 118)
        Me.btnSaveAvailableProducts.TabIndex = 7
        Me.btnSaveAvailableProducts.Text = "Button1"
        Me.btnSaveAvailableProducts.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSaveAvailableProducts.UseVisualStyleBackColor = True
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(197, 4)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(454, 64)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "Label1"
        Me.lblDescription.Visible = False
        '
        'ChkListICAplus
        '
        Me.ChkListICAplus.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkListICAplus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListICAplus.FormattingEnabled = True
        Me.ChkListICAplus.Location = New System.Drawing.Point(591, 171)
        Me.ChkListICAplus.Name = "ChkListICAplus"
        Me.ChkListICAplus.Size = New System.Drawing.Size(225, 55)
        Me.ChkListICAplus.TabIndex = 5
        '
        'ChkListCaHPlus
        '
        Me.ChkListCaHPlus.BackColor = System.Drawing.Color.Bisque
        Me.ChkListCaHPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListCaHPlus.FormattingEnabled = True
        Me.ChkListCaHPlus.Location = New System.Drawing.Point(591, 88)
        Me.ChkListCaHPlus.Name = "ChkListCaHPlus"
        Me.ChkListCaHPlus.Size = New System.Drawing.Size(225, 55)
        Me.ChkListCaHPlus.TabIndex = 4
        '
        'ChkListTAPlus
        '
        Me.ChkListTAPlus.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkListTAPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListTAPlus.FormattingEnabled = True
        Me.ChkListTAPlus.Location = New System.Drawing.Point(310, 171)
        Me.ChkListTAPlus.Name = "ChkListTAPlus"
        Me.ChkListTAPlus.Size = New System.Drawing.Size(225, 55)
        Me.ChkListTAPlus.TabIndex = 3
        '
        'ChkListTAMin
        '
        Me.ChkListTAMin.BackColor = System.Drawing.Color.Bisque
        Me.ChkListTAMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListTAMin.FormattingEnabled = True
        Me.ChkListTAMin.Location = New System.Drawing.Point(310, 88)
        Me.ChkListTAMin.Name = "ChkListTAMin"
        Me.ChkListTAMin.Size = New System.Drawing.Size(225, 55)
        Me.ChkListTAMin.TabIndex = 2
        '
        'ChkListpHPlus
        '
        Me.ChkListpHPlus.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ChkListpHPlus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListpHPlus.FormattingEnabled = True
        Me.ChkListpHPlus.Location = New System.Drawing.Point(32, 171)
        Me.ChkListpHPlus.Name = "ChkListpHPlus"
        Me.ChkListpHPlus.Size = New System.Drawing.Size(225, 55)
        Me.ChkListpHPlus.TabIndex = 1
        '
        'ChkListpHMin
        '
        Me.ChkListpHMin.BackColor = System.Drawing.Color.Bisque
        Me.ChkListpHMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkListpHMin.FormattingEnabled = True
        Me.ChkListpHMin.Location = New System.Drawing.Point(32, 88)
        Me.ChkListpHMin.Name = "ChkListpHMin"
        Me.ChkListpHMin.Size = New System.Drawing.Size(225, 55)
        Me.ChkListpHMin.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        Me.ImageList1.Images.SetKeyName(0, "Chemistry-48.png")
        Me.ImageList1.Images.SetKeyName(1, "Swim.png")
        Me.ImageList1.Images.SetKeyName(2, "Chemistry flasks transparant.PNG")
        '
        'timDescription
        '
        Me.timDescription.Interval = 10000
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbSearchCustomer})
        Me.ToolStrip3.Location = New System.Drawing.Point(465, 307)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(55, 55)
        Me.ToolStrip3.TabIndex = 136
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tsbSearchCustomer
        '
        Me.tsbSearchCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbSearchCustomer.Image = CType(resources.GetObject("tsbSearchCustomer.Image"), System.Drawing.Image)
        Me.tsbSearchCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbSearchCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbSearchCustomer.Name = "tsbSearchCustomer"
        Me.tsbSearchCustomer.Size = New System.Drawing.Size(52, 52)
        Me.tsbSearchCustomer.Text = "ToolStripButton4"
        '
        'grpCustomer
        '
        Me.grpCustomer.Controls.Add(Me.lblCustomer)
        Me.grpCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCustomer.Location = New System.Drawing.Point(20, 297)
        Me.grpCustomer.Name = "grpCustomer"
        Me.grpCustomer.Size = New System.Drawing.Size(314, 73)
        Me.grpCustomer.TabIndex = 137
        Me.grpCustomer.TabStop = False
        Me.grpCustomer.Text = "GroupBox1"
        '
        'lblCustomer
        '
        Me.lblCustomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer.Location = New System.Drawing.Point(11, 19)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(284, 46)
        Me.lblCustomer.TabIndex = 0
        '
        'timStartParamAccepted
        '
        Me.timStartParamAccepted.Interval = 1500
        '
        'grpStartParams
        '
        Me.grpStartParams.Controls.Add(Me.lblppm4)
        Me.grpStartParams.Controls.Add(Me.lblppm3)
        Me.grpStartParams.Controls.Add(Me.lblppm2)
        Me.grpStartParams.Controls.Add(Me.lblppm1)
        Me.grpStartParams.Controls.Add(Me.lblTempUnitStart)
        Me.grpStartParams.Controls.Add(Me.lblICAStartVal)
        Me.grpStartParams.Controls.Add(Me.lblTDSStartVal)
        Me.grpStartParams.Controls.Add(Me.lblTAStartVal)
        Me.grpStartParams.Controls.Add(Me.lblCHStartVal)
        Me.grpStartParams.Controls.Add(Me.lblTempStartVal)
        Me.grpStartParams.Controls.Add(Me.lblpHStartVal)
        Me.grpStartParams.Controls.Add(Me.lblICAStart)
        Me.grpStartParams.Controls.Add(Me.lblTDSStart)
        Me.grpStartParams.Controls.Add(Me.LblCHStart)
        Me.grpStartParams.Controls.Add(Me.lblTAStart)
        Me.grpStartParams.Controls.Add(Me.lblTempStart)
        Me.grpStartParams.Controls.Add(Me.lblpHStart)
        Me.grpStartParams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpStartParams.Location = New System.Drawing.Point(569, 289)
        Me.grpStartParams.Name = "grpStartParams"
        Me.grpStartParams.Size = New System.Drawing.Size(146, 108)
        Me.grpStartParams.TabIndex = 138
        Me.grpStartParams.TabStop = False
        Me.grpStartParams.Text = "GroupBox1"
        Me.grpStartParams.Visible = False
        '
        'lblppm4
        '
        Me.lblppm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm4.Location = New System.Drawing.Point(110, 91)
        Me.lblppm4.Name = "lblppm4"
        Me.lblppm4.Size = New System.Drawing.Size(29, 13)
        Me.lblppm4.TabIndex = 16
        Me.lblppm4.Text = "Label1"
        Me.lblppm4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm3
        '
        Me.lblppm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm3.Location = New System.Drawing.Point(110, 76)
        Me.lblppm3.Name = "lblppm3"
        Me.lblppm3.Size = New System.Drawing.Size(29, 13)
        Me.lblppm3.TabIndex = 15
        Me.lblppm3.Text = "Label1"
        Me.lblppm3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm2
        '
        Me.lblppm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm2.Location = New System.Drawing.Point(110, 61)
        Me.lblppm2.Name = "lblppm2"
        Me.lblppm2.Size = New System.Drawing.Size(29, 13)
        Me.lblppm2.TabIndex = 14
        Me.lblppm2.Text = "Label1"
        Me.lblppm2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm1
        '
        Me.lblppm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm1.Location = New System.Drawing.Point(110, 46)
        Me.lblppm1.Name = "lblppm1"
        Me.lblppm1.Size = New System.Drawing.Size(29, 13)
        Me.lblppm1.TabIndex = 13
        Me.lblppm1.Text = "Label1"
        Me.lblppm1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTempUnitStart
        '
        Me.lblTempUnitStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempUnitStart.Location = New System.Drawing.Point(110, 31)
        Me.lblTempUnitStart.Name = "lblTempUnitStart"
        Me.lblTempUnitStart.Size = New System.Drawing.Size(29, 13)
        Me.lblTempUnitStart.TabIndex = 12
        Me.lblTempUnitStart.Text = "Label1"
        Me.lblTempUnitStart.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblICAStartVal
        '
        Me.lblICAStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICAStartVal.Location = New System.Drawing.Point(78, 91)
        Me.lblICAStartVal.Name = "lblICAStartVal"
        Me.lblICAStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblICAStartVal.TabIndex = 11
        Me.lblICAStartVal.Text = "Label1"
        Me.lblICAStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTDSStartVal
        '
        Me.lblTDSStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSStartVal.Location = New System.Drawing.Point(78, 76)
        Me.lblTDSStartVal.Name = "lblTDSStartVal"
        Me.lblTDSStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTDSStartVal.TabIndex = 10
        Me.lblTDSStartVal.Text = "Label1"
        Me.lblTDSStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAStartVal
        '
        Me.lblTAStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAStartVal.Location = New System.Drawing.Point(78, 61)
        Me.lblTAStartVal.Name = "lblTAStartVal"
        Me.lblTAStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTAStartVal.TabIndex = 9
        Me.lblTAStartVal.Text = "Label1"
        Me.lblTAStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCHStartVal
        '
        Me.lblCHStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHStartVal.Location = New System.Drawing.Point(78, 46)
        Me.lblCHStartVal.Name = "lblCHStartVal"
        Me.lblCHStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblCHStartVal.TabIndex = 8
        Me.lblCHStartVal.Text = "Label1"
        Me.lblCHStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTempStartVal
        '
        Me.lblTempStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempStartVal.Location = New System.Drawing.Point(78, 31)
        Me.lblTempStartVal.Name = "lblTempStartVal"
        Me.lblTempStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTempStartVal.TabIndex = 7
        Me.lblTempStartVal.Text = "Label1"
        Me.lblTempStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpHStartVal
        '
        Me.lblpHStartVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHStartVal.Location = New System.Drawing.Point(78, 16)
        Me.lblpHStartVal.Name = "lblpHStartVal"
        Me.lblpHStartVal.Size = New System.Drawing.Size(30, 13)
        Me.lblpHStartVal.TabIndex = 6
        Me.lblpHStartVal.Text = "Label1"
        Me.lblpHStartVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblICAStart
        '
        Me.lblICAStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICAStart.ForeColor = System.Drawing.Color.Navy
        Me.lblICAStart.Location = New System.Drawing.Point(5, 91)
        Me.lblICAStart.Name = "lblICAStart"
        Me.lblICAStart.Size = New System.Drawing.Size(74, 13)
        Me.lblICAStart.TabIndex = 5
        Me.lblICAStart.Text = "Label1"
        Me.lblICAStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTDSStart
        '
        Me.lblTDSStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSStart.ForeColor = System.Drawing.Color.Navy
        Me.lblTDSStart.Location = New System.Drawing.Point(5, 76)
        Me.lblTDSStart.Name = "lblTDSStart"
        Me.lblTDSStart.Size = New System.Drawing.Size(74, 13)
        Me.lblTDSStart.TabIndex = 4
        Me.lblTDSStart.Text = "Label1"
        Me.lblTDSStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCHStart
        '
        Me.LblCHStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCHStart.ForeColor = System.Drawing.Color.Navy
        Me.LblCHStart.Location = New System.Drawing.Point(5, 46)
        Me.LblCHStart.Name = "LblCHStart"
        Me.LblCHStart.Size = New System.Drawing.Size(74, 13)
        Me.LblCHStart.TabIndex = 3
        Me.LblCHStart.Text = "Label1"
        Me.LblCHStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAStart
        '
        Me.lblTAStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAStart.ForeColor = System.Drawing.Color.Navy
        Me.lblTAStart.Location = New System.Drawing.Point(5, 61)
        Me.lblTAStart.Name = "lblTAStart"
        Me.lblTAStart.Size = New System.Drawing.Size(74, 13)
        Me.lblTAStart.TabIndex = 2
        Me.lblTAStart.Text = "Label1"
        Me.lblTAStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTempStart
        '
        Me.lblTempStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempStart.ForeColor = System.Drawing.Color.Navy
        Me.lblTempStart.Location = New System.Drawing.Point(5, 31)
        Me.lblTempStart.Name = "lblTempStart"
        Me.lblTempStart.Size = New System.Drawing.Size(74, 13)
        Me.lblTempStart.TabIndex = 1
        Me.lblTempStart.Text = "Label1"
        Me.lblTempStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpHStart
        '
        Me.lblpHStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHStart.ForeColor = System.Drawing.Color.Navy
        Me.lblpHStart.Location = New System.Drawing.Point(5, 16)
        Me.lblpHStart.Name = "lblpHStart"
        Me.lblpHStart.Size = New System.Drawing.Size(74, 13)
        Me.lblpHStart.TabIndex = 0
        Me.lblpHStart.Text = "Label1"
        Me.lblpHStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'grpEndParams
        '
        Me.grpEndParams.Controls.Add(Me.lblppm8)
        Me.grpEndParams.Controls.Add(Me.lblppm7)
        Me.grpEndParams.Controls.Add(Me.lblppm6)
        Me.grpEndParams.Controls.Add(Me.lblppm5)
        Me.grpEndParams.Controls.Add(Me.lblTempUnitEnd)
        Me.grpEndParams.Controls.Add(Me.lblICAEndVal)
        Me.grpEndParams.Controls.Add(Me.lblTDSEndVal)
        Me.grpEndParams.Controls.Add(Me.lblTAEndVal)
        Me.grpEndParams.Controls.Add(Me.lblCHEndVal)
        Me.grpEndParams.Controls.Add(Me.lblTempEndVal)
        Me.grpEndParams.Controls.Add(Me.lblpHEndVal)
        Me.grpEndParams.Controls.Add(Me.lblICAEnd)
        Me.grpEndParams.Controls.Add(Me.lblTDSEnd)
        Me.grpEndParams.Controls.Add(Me.LblCHEnd)
        Me.grpEndParams.Controls.Add(Me.lblTAEnd)
        Me.grpEndParams.Controls.Add(Me.lblTempEnd)
        Me.grpEndParams.Controls.Add(Me.lblpHEnd)
        Me.grpEndParams.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEndParams.Location = New System.Drawing.Point(738, 289)
        Me.grpEndParams.Name = "grpEndParams"
        Me.grpEndParams.Size = New System.Drawing.Size(146, 108)
        Me.grpEndParams.TabIndex = 139
        Me.grpEndParams.TabStop = False
        Me.grpEndParams.Text = "GroupBox1"
        Me.grpEndParams.Visible = False
        '
        'lblppm8
        '
        Me.lblppm8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm8.Location = New System.Drawing.Point(110, 91)
        Me.lblppm8.Name = "lblppm8"
        Me.lblppm8.Size = New System.Drawing.Size(29, 13)
        Me.lblppm8.TabIndex = 16
        Me.lblppm8.Text = "Label1"
        Me.lblppm8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm7
        '
        Me.lblppm7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm7.Location = New System.Drawing.Point(110, 76)
        Me.lblppm7.Name = "lblppm7"
        Me.lblppm7.Size = New System.Drawing.Size(29, 13)
        Me.lblppm7.TabIndex = 15
        Me.lblppm7.Text = "Label1"
        Me.lblppm7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm6
        '
        Me.lblppm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm6.Location = New System.Drawing.Point(110, 61)
        Me.lblppm6.Name = "lblppm6"
        Me.lblppm6.Size = New System.Drawing.Size(29, 13)
        Me.lblppm6.TabIndex = 14
        Me.lblppm6.Text = "Label1"
        Me.lblppm6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblppm5
        '
        Me.lblppm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblppm5.Location = New System.Drawing.Point(110, 46)
        Me.lblppm5.Name = "lblppm5"
        Me.lblppm5.Size = New System.Drawing.Size(29, 13)
        Me.lblppm5.TabIndex = 13
        Me.lblppm5.Text = "Label1"
        Me.lblppm5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTempUnitEnd
        '
        Me.lblTempUnitEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempUnitEnd.Location = New System.Drawing.Point(110, 31)
        Me.lblTempUnitEnd.Name = "lblTempUnitEnd"
        Me.lblTempUnitEnd.Size = New System.Drawing.Size(29, 13)
        Me.lblTempUnitEnd.TabIndex = 12
        Me.lblTempUnitEnd.Text = "Label1"
        Me.lblTempUnitEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblICAEndVal
        '
        Me.lblICAEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICAEndVal.Location = New System.Drawing.Point(78, 91)
        Me.lblICAEndVal.Name = "lblICAEndVal"
        Me.lblICAEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblICAEndVal.TabIndex = 11
        Me.lblICAEndVal.Text = "Label1"
        Me.lblICAEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTDSEndVal
        '
        Me.lblTDSEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSEndVal.Location = New System.Drawing.Point(78, 76)
        Me.lblTDSEndVal.Name = "lblTDSEndVal"
        Me.lblTDSEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTDSEndVal.TabIndex = 10
        Me.lblTDSEndVal.Text = "Label1"
        Me.lblTDSEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAEndVal
        '
        Me.lblTAEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAEndVal.Location = New System.Drawing.Point(78, 61)
        Me.lblTAEndVal.Name = "lblTAEndVal"
        Me.lblTAEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTAEndVal.TabIndex = 9
        Me.lblTAEndVal.Text = "Label1"
        Me.lblTAEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCHEndVal
        '
        Me.lblCHEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCHEndVal.Location = New System.Drawing.Point(78, 46)
        Me.lblCHEndVal.Name = "lblCHEndVal"
        Me.lblCHEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblCHEndVal.TabIndex = 8
        Me.lblCHEndVal.Text = "Label1"
        Me.lblCHEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTempEndVal
        '
        Me.lblTempEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempEndVal.Location = New System.Drawing.Point(78, 31)
        Me.lblTempEndVal.Name = "lblTempEndVal"
        Me.lblTempEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblTempEndVal.TabIndex = 7
        Me.lblTempEndVal.Text = "Label1"
        Me.lblTempEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpHEndVal
        '
        Me.lblpHEndVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHEndVal.Location = New System.Drawing.Point(78, 16)
        Me.lblpHEndVal.Name = "lblpHEndVal"
        Me.lblpHEndVal.Size = New System.Drawing.Size(30, 13)
        Me.lblpHEndVal.TabIndex = 6
        Me.lblpHEndVal.Text = "Label1"
        Me.lblpHEndVal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblICAEnd
        '
        Me.lblICAEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblICAEnd.ForeColor = System.Drawing.Color.Navy
        Me.lblICAEnd.Location = New System.Drawing.Point(5, 91)
        Me.lblICAEnd.Name = "lblICAEnd"
        Me.lblICAEnd.Size = New System.Drawing.Size(74, 13)
        Me.lblICAEnd.TabIndex = 5
        Me.lblICAEnd.Text = "Label1"
        Me.lblICAEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTDSEnd
        '
        Me.lblTDSEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTDSEnd.ForeColor = System.Drawing.Color.Navy
        Me.lblTDSEnd.Location = New System.Drawing.Point(5, 76)
        Me.lblTDSEnd.Name = "lblTDSEnd"
        Me.lblTDSEnd.Size = New System.Drawing.Size(74, 13)
        Me.lblTDSEnd.TabIndex = 4
        Me.lblTDSEnd.Text = "Label1"
        Me.lblTDSEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblCHEnd
        '
        Me.LblCHEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCHEnd.ForeColor = System.Drawing.Color.Navy
        Me.LblCHEnd.Location = New System.Drawing.Point(5, 46)
        Me.LblCHEnd.Name = "LblCHEnd"
        Me.LblCHEnd.Size = New System.Drawing.Size(74, 13)
        Me.LblCHEnd.TabIndex = 3
        Me.LblCHEnd.Text = "Label1"
        Me.LblCHEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTAEnd
        '
        Me.lblTAEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAEnd.ForeColor = System.Drawing.Color.Navy
        Me.lblTAEnd.Location = New System.Drawing.Point(5, 61)
        Me.lblTAEnd.Name = "lblTAEnd"
        Me.lblTAEnd.Size = New System.Drawing.Size(74, 13)
        Me.lblTAEnd.TabIndex = 2
        Me.lblTAEnd.Text = "Label1"
        Me.lblTAEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTempEnd
        '
        Me.lblTempEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempEnd.ForeColor = System.Drawing.Color.Navy
        Me.lblTempEnd.Location = New System.Drawing.Point(5, 31)
        Me.lblTempEnd.Name = "lblTempEnd"
        Me.lblTempEnd.Size = New System.Drawing.Size(74, 13)
        Me.lblTempEnd.TabIndex = 1
        Me.lblTempEnd.Text = "Label1"
        Me.lblTempEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpHEnd
        '
        Me.lblpHEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpHEnd.ForeColor = System.Drawing.Color.Navy
        Me.lblpHEnd.Location = New System.Drawing.Point(5, 16)
        Me.lblpHEnd.Name = "lblpHEnd"
        Me.lblpHEnd.Size = New System.Drawing.Size(74, 13)
        Me.lblpHEnd.TabIndex = 0
        Me.lblpHEnd.Text = "Label1"
        Me.lblpHEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlagWarning
        '
        Me.FlagWarning.BackColor = System.Drawing.SystemColors.Control
        Me.FlagWarning.Image = CType(resources.GetObject("FlagWarning.Image"), System.Drawing.Image)
        Me.FlagWarning.Location = New System.Drawing.Point(891, 211)
        Me.FlagWarning.Name = "FlagWarning"
        Me.FlagWarning.Size = New System.Drawing.Size(82, 82)
        Me.FlagWarning.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FlagWarning.TabIndex = 140
        Me.FlagWarning.TabStop = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'TimResize
        '
        Me.TimResize.Interval = 50
        '
        'PoolChemistryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(994, 645)
        Me.Controls.Add(Me.pnlInfo)
        Me.Controls.Add(Me.grpEndParams)
        Me.Controls.Add(Me.grpStartParams)
        Me.Controls.Add(Me.lblInterpretation)
        Me.Controls.Add(Me.grpCustomer)
        Me.Controls.Add(Me.ToolStrip3)
        Me.Controls.Add(Me.TabCtrl1)
        Me.Controls.Add(Me.lblClickForComment)
        Me.Controls.Add(Me.picStartParam)
        Me.Controls.Add(Me.picStartCorrection)
        Me.Controls.Add(Me.picSIresult)
        Me.Controls.Add(Me.picOptions)
        Me.Controls.Add(Me.picCorrMethod)
        Me.Controls.Add(Me.grpStartParameters)
        Me.Controls.Add(Me.grpStartCorrection)
        Me.Controls.Add(Me.grpSI)
        Me.Controls.Add(Me.grpOptions)
        Me.Controls.Add(Me.grpCorrectionType)
        Me.Controls.Add(Me.gbx1)
        Me.Controls.Add(Me.FlagGray)
        Me.Controls.Add(Me.FlagGreen)
        Me.Controls.Add(Me.FlagOrange)
        Me.Controls.Add(Me.FlagRed)
        Me.Controls.Add(Me.FlagWarning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmWaterBalance"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmWaterBalance"
        Me.gbx1.ResumeLayout(False)
        Me.gbx1.PerformLayout()
        CType(Me.picWaterBalance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlICA.ResumeLayout(False)
        Me.pnlTDS.ResumeLayout(False)
        Me.pnlTotAlk.ResumeLayout(False)
        Me.pnlCaHard.ResumeLayout(False)
        Me.pnlTemp.ResumeLayout(False)
        Me.pnlpH.ResumeLayout(False)
        Me.pnlInfo.ResumeLayout(False)
        Me.pnlInfo.PerformLayout()
        CType(Me.picClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCorrectionType.ResumeLayout(False)
        Me.grpCorrectionType.PerformLayout()
        CType(Me.picCorrMethod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.grpStartParameters.ResumeLayout(False)
        Me.grpStartParameters.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.grpOptions.PerformLayout()
        CType(Me.picStartParam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpStartCorrection.ResumeLayout(False)
        Me.grpStartCorrection.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picStartCorrection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSI.ResumeLayout(False)
        CType(Me.picSIresult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlagGray, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlagGreen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlagOrange, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FlagRed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCtrl1.ResumeLayout(False)
        Me.TabSeries.ResumeLayout(False)
        Me.TabSeries.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPool.ResumeLayout(False)
        Me.TabPool.PerformLayout()
        CType(Me.nudPoolDescription, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabProducts.ResumeLayout(False)
        Me.TabProducts.PerformLayout()
        CType(Me.picProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.grpCustomer.ResumeLayout(False)
        Me.grpStartParams.ResumeLayout(False)
        Me.grpEndParams.ResumeLayout(False)
        CType(Me.FlagWarning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
