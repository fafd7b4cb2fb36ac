Partial Public Class DosingForm
    Inherits System.Windows.Forms.Form

    Private zoomLevels() As Single
    Private allowIntegerIncrease As Integer
    Private allowDecimalIncrease As Integer
    Private allowDecimalDecrease As Integer
    Private agentIndex As Integer
    Private allowChemDecrease As Integer
    Private allowAlternateIncrease As Integer
    ''' <summary>
    ''' Upper bound 21 gives 22 elements, indexes 0 through 21.
    ''' </summary>
    Private doseValues(21) As Decimal
    Private rowCount As Integer = 0
    ''' <summary>
    ''' Arrays declared without a size stay Nothing until assigned, so indexing them first throws.
    ''' </summary>
    Private doseHistory() As Integer
    Private lineCounts() As Integer
    Private rowOffsets() As Integer
    Private columnWidths() As Integer
    Private fontSizes() As Integer
    Private pendingDoses() As Integer
    Private labelIndexes() As Integer

    ''' <summary>
    ''' CurrentPage and FirstPage are public fields, so other code can change them directly; both
    ''' start at 0.
    ''' </summary>
    Public CurrentPage As Integer
    Public FirstPage As Integer
    ''' <summary>
    ''' isEnabled starts as True, while every other Boolean field here defaults to False.
    ''' </summary>
    Private isEnabled As Boolean = True
    ''' <summary>
    ''' correctionMode and lastSearchText start as empty strings rather than Nothing, so members
    ''' such as Length can be read before any assignment; dosageUnit has no initializer and stays
    ''' Nothing until set.
    ''' </summary>
    Private correctionMode As String = ""
    Private lastSearchText As String = ""
    Private isPrinting As Boolean
    Private isPreviewVisible As Boolean
    Private pageFlags() As Boolean
    Private rowSelected() As Boolean
    Private dosageUnit As String
    ''' <summary>
    ''' Field initializers run before the constructor body, so this lookup happens before
    ''' InitializeComponent creates any control.
    ''' </summary>
    Private bannerText As String = Utilities.GetLocalizedString("T1407", New Object() {})
    ''' <summary>
    ''' minimumDose and maximumDose both hold 0 until code assigns them.
    ''' </summary>
    Private minimumDose As Integer
    Private maximumDose As Integer

    ''' <summary>
    ''' Field initializers such as bannerText run before this body, but every control is still
    ''' Nothing until InitializeComponent returns, so code that touches controls must follow the
    ''' call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container holds only the three timers and the tooltip; other controls are disposed
        ' by the base class through Controls.
        If disposing AndAlso Not _componentContainer Is Nothing Then
            _componentContainer.Dispose()
        End If
        ' Called last and always, so the base still releases child controls and the window handle
        ' even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _componentContainer As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._componentContainer = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DosingForm))
        Me.RefreshTimer2 = New System.Windows.Forms.Timer(Me._componentContainer)
        Me.DoseNewLabel = New System.Windows.Forms.Label
        Me.PrintPreview = New System.Windows.Forms.PrintPreviewControl
        Me.MainPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.BannerPicture = New System.Windows.Forms.PictureBox
        Me.PrintSetupDialog = New System.Windows.Forms.PrintDialog
        Me.FontSettingsDialog = New System.Windows.Forms.FontDialog
        Me.PreviewPrintDocument = New System.Drawing.Printing.PrintDocument
        Me.StatusTimer = New System.Windows.Forms.Timer(Me._componentContainer)
        Me.WaitLabel = New System.Windows.Forms.Label
        Me.WarningPanel = New System.Windows.Forms.Panel
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.WarningButton = New System.Windows.Forms.Button
        Me.WarningLabel = New System.Windows.Forms.Label
        Me.UnitUpDown = New System.Windows.Forms.DomainUpDown
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip
        Me.ButtonFirst = New System.Windows.Forms.ToolStripButton
        Me.ButtonFourth = New System.Windows.Forms.ToolStripButton
        Me.RefreshButton = New System.Windows.Forms.ToolStripButton
        Me.ButtonSecond = New System.Windows.Forms.ToolStripButton
        Me.LabelRight = New System.Windows.Forms.ToolStripLabel
        Me.ButtonThird = New System.Windows.Forms.ToolStripButton
        Me.SeparatorToolbar = New System.Windows.Forms.ToolStripSeparator
        Me.LabelLeft = New System.Windows.Forms.ToolStripLabel
        Me.PictureLogo = New System.Windows.Forms.PictureBox
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me._componentContainer)
        Me.PanelDetail = New System.Windows.Forms.Panel
        Me.LabelCaption = New System.Windows.Forms.Label
        Me.PictureIcon = New System.Windows.Forms.PictureBox
        Me.TextBoxValue = New System.Windows.Forms.TextBox
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me._componentContainer)
        CType(Me.BannerPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.WarningPanel.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.ToolStripMain.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDetail.SuspendLayout()
        CType(Me.PictureIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDoseNew
        '
        Me.DoseNewLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoseNewLabel.Location = New System.Drawing.Point(4, 40)
        Me.DoseNewLabel.Name = "lblDoseNew"
        Me.DoseNewLabel.Size = New System.Drawing.Size(56, 82)
        Me.DoseNewLabel.TabIndex = 10
        '
        'PrintPreviewControl1
        '
        Me.PrintPreview.AutoZoom = False
        Me.PrintPreview.BackColor = System.Drawing.Color.White
        Me.PrintPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PrintPreview.Location = New System.Drawing.Point(1, 1)
        Me.PrintPreview.Name = "PrintPreviewControl1"
        Me.PrintPreview.Size = New System.Drawing.Size(857, 603)
        Me.PrintPreview.TabIndex = 9
        Me.PrintPreview.UseAntiAlias = True
        Me.PrintPreview.UseWaitCursor = True
        Me.PrintPreview.Zoom = 0.6
        '
        'PictureBox1
        '
        Me.BannerPicture.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.BannerPicture.Location = New System.Drawing.Point(1, 0)
        Me.BannerPicture.Name = "PictureBox1"
        Me.BannerPicture.Size = New System.Drawing.Size(37, 37)
        Me.BannerPicture.TabIndex = 77
        Me.BannerPicture.TabStop = False
        Me.BannerPicture.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintSetupDialog.UseEXDialog = True
        '
        'lblWait
        '
        Me.WaitLabel.BackColor = System.Drawing.Color.DimGray
        Me.WaitLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WaitLabel.ForeColor = System.Drawing.Color.Gold
        Me.WaitLabel.Location = New System.Drawing.Point(73, 284)
        Me.WaitLabel.Name = "lblWait"
        Me.WaitLabel.Size = New System.Drawing.Size(342, 58)
        Me.WaitLabel.TabIndex = 79
        Me.WaitLabel.Text = "Wait!"
        Me.WaitLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.WaitLabel.Visible = False
        '
        'pnlWarning
        '
        Me.WarningPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.WarningPanel.Controls.Add(Me.PanelMain)
        Me.WarningPanel.Controls.Add(Me.WarningLabel)
        Me.WarningPanel.Location = New System.Drawing.Point(43, 85)
        Me.WarningPanel.Name = "pnlWarning"
        Me.WarningPanel.Size = New System.Drawing.Size(387, 157)
        Me.WarningPanel.TabIndex = 80
        Me.WarningPanel.Visible = False
        '
        'Panel1
        '
        Me.PanelMain.BackColor = System.Drawing.SystemColors.Control
        Me.PanelMain.Controls.Add(Me.WarningButton)
        Me.PanelMain.Location = New System.Drawing.Point(2, 129)
        Me.PanelMain.Name = "Panel1"
        Me.PanelMain.Size = New System.Drawing.Size(383, 25)
        Me.PanelMain.TabIndex = 2
        '
        'btnWarning
        '
        Me.WarningButton.Location = New System.Drawing.Point(163, 2)
        Me.WarningButton.Name = "btnWarning"
        Me.WarningButton.Size = New System.Drawing.Size(48, 23)
        Me.WarningButton.TabIndex = 0
        Me.WarningButton.Text = "Button3"
        Me.WarningButton.UseVisualStyleBackColor = True
        '
        'lblWarning
        '
        Me.WarningLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.WarningLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WarningLabel.ForeColor = System.Drawing.Color.White
        Me.WarningLabel.Location = New System.Drawing.Point(11, 8)
        Me.WarningLabel.Name = "lblWarning"
        Me.WarningLabel.Size = New System.Drawing.Size(365, 118)
        Me.WarningLabel.TabIndex = 1
        Me.WarningLabel.Text = "Label1"
        '
        'dudZoom
        '
        Me.UnitUpDown.BackColor = System.Drawing.Color.White
        Me.UnitUpDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitUpDown.Location = New System.Drawing.Point(602, 613)
        Me.UnitUpDown.Name = "dudZoom"
        Me.UnitUpDown.ReadOnly = True
        Me.UnitUpDown.Size = New System.Drawing.Size(60, 22)
        Me.UnitUpDown.TabIndex = 82
        '
        'ToolStrip1
        '
        Me.ToolStripMain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ToolStripMain.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMain.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStripMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripMain.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ButtonFirst, Me.ButtonFourth, Me.RefreshButton, Me.ButtonSecond, Me.LabelRight, Me.ButtonThird, Me.SeparatorToolbar, Me.LabelLeft})
        Me.ToolStripMain.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ToolStripMain.Location = New System.Drawing.Point(263, 606)
        Me.ToolStripMain.Name = "ToolStrip1"
        Me.ToolStripMain.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripMain.Size = New System.Drawing.Size(338, 39)
        Me.ToolStripMain.TabIndex = 84
        Me.ToolStripMain.Text = "ToolStrip1"
        '
        'tsbSaveAll
        '
        Me.ButtonFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonFirst.Image = CType(resources.GetObject("tsbSaveAll.Image"), System.Drawing.Image)
        Me.ButtonFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonFirst.Name = "tsbSaveAll"
        Me.ButtonFirst.Size = New System.Drawing.Size(36, 36)
        Me.ButtonFirst.Text = "ToolStripButton1"
        Me.ButtonFirst.Visible = False
        '
        'tsbPrint
        '
        Me.ButtonFourth.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonFourth.Image = CType(resources.GetObject("tsbPrint.Image"), System.Drawing.Image)
        Me.ButtonFourth.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonFourth.Name = "tsbPrint"
        Me.ButtonFourth.Size = New System.Drawing.Size(36, 36)
        Me.ButtonFourth.Text = "ToolStripButton1"
        '
        'tsbRefresh
        '
        Me.RefreshButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RefreshButton.Enabled = False
        Me.RefreshButton.Image = CType(resources.GetObject("tsbRefresh.Image"), System.Drawing.Image)
        Me.RefreshButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RefreshButton.Name = "tsbRefresh"
        Me.RefreshButton.Size = New System.Drawing.Size(36, 36)
        Me.RefreshButton.Text = "ToolStripButton1"
        '
        'tsbNextPage
        '
        Me.ButtonSecond.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonSecond.Image = CType(resources.GetObject("tsbNextPage.Image"), System.Drawing.Image)
        Me.ButtonSecond.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonSecond.Margin = New System.Windows.Forms.Padding(35, 1, 0, 2)
        Me.ButtonSecond.Name = "tsbNextPage"
        Me.ButtonSecond.Size = New System.Drawing.Size(36, 36)
        Me.ButtonSecond.Text = "ToolStripButton1"
        '
        'lblPageOfPages
        '
        Me.LabelRight.AutoSize = False
        Me.LabelRight.Name = "lblPageOfPages"
        Me.LabelRight.Size = New System.Drawing.Size(50, 36)
        Me.LabelRight.Text = "Pg/Pgs"
        '
        'tsbPreviousPage
        '
        Me.ButtonThird.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonThird.Enabled = False
        Me.ButtonThird.Image = CType(resources.GetObject("tsbPreviousPage.Image"), System.Drawing.Image)
        Me.ButtonThird.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonThird.Name = "tsbPreviousPage"
        Me.ButtonThird.Size = New System.Drawing.Size(36, 36)
        Me.ButtonThird.Text = "ToolStripButton2"
        '
        'ToolStripSeparator1
        '
        Me.SeparatorToolbar.Margin = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.SeparatorToolbar.Name = "ToolStripSeparator1"
        Me.SeparatorToolbar.Size = New System.Drawing.Size(6, 39)
        '
        'tslblZoom
        '
        Me.LabelLeft.AutoSize = False
        Me.LabelLeft.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLeft.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.LabelLeft.Name = "tslblZoom"
        Me.LabelLeft.Size = New System.Drawing.Size(80, 36)
        Me.LabelLeft.Text = "Zoom"
        Me.LabelLeft.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picInfo
        '
        Me.PictureLogo.Image = CType(resources.GetObject("picInfo.Image"), System.Drawing.Image)
        Me.PictureLogo.Location = New System.Drawing.Point(829, 610)
        Me.PictureLogo.Name = "picInfo"
        Me.PictureLogo.Size = New System.Drawing.Size(26, 26)
        Me.PictureLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureLogo.TabIndex = 85
        Me.PictureLogo.TabStop = False
        '
        'pnlInfo
        '
        Me.PanelDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelDetail.Controls.Add(Me.LabelCaption)
        Me.PanelDetail.Controls.Add(Me.PictureIcon)
        Me.PanelDetail.Controls.Add(Me.TextBoxValue)
        Me.PanelDetail.Location = New System.Drawing.Point(28, 358)
        Me.PanelDetail.Name = "pnlInfo"
        Me.PanelDetail.Size = New System.Drawing.Size(294, 146)
        Me.PanelDetail.TabIndex = 142
        Me.PanelDetail.Visible = False
        '
        'lblInfo
        '
        Me.LabelCaption.AutoSize = True
        Me.LabelCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCaption.ForeColor = System.Drawing.Color.Navy
        Me.LabelCaption.Location = New System.Drawing.Point(2, 6)
        Me.LabelCaption.Name = "lblInfo"
        Me.LabelCaption.Size = New System.Drawing.Size(55, 16)
        Me.LabelCaption.TabIndex = 1
        Me.LabelCaption.Text = "Label1"
        '
        'picClose
        '
        Me.PictureIcon.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureIcon.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PictureIcon.Image = CType(resources.GetObject("picClose.Image"), System.Drawing.Image)
        Me.PictureIcon.Location = New System.Drawing.Point(242, 6)
        Me.PictureIcon.Name = "picClose"
        Me.PictureIcon.Size = New System.Drawing.Size(16, 16)
        Me.PictureIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureIcon.TabIndex = 76
        Me.PictureIcon.TabStop = False
        '
        'txtInfo
        '
        Me.TextBoxValue.BackColor = System.Drawing.Color.Navy
        Me.TextBoxValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxValue.ForeColor = System.Drawing.Color.White
        Me.TextBoxValue.Location = New System.Drawing.Point(3, 24)
        Me.TextBoxValue.Multiline = True
        Me.TextBoxValue.Name = "txtInfo"
        Me.TextBoxValue.ReadOnly = True
        Me.TextBoxValue.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxValue.Size = New System.Drawing.Size(288, 119)
        Me.TextBoxValue.TabIndex = 0
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 50
        '
        'frmProductDosage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 643)
        Me.Controls.Add(Me.PanelDetail)
        Me.Controls.Add(Me.PictureLogo)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Controls.Add(Me.UnitUpDown)
        Me.Controls.Add(Me.WarningPanel)
        Me.Controls.Add(Me.WaitLabel)
        Me.Controls.Add(Me.BannerPicture)
        Me.Controls.Add(Me.PrintPreview)
        Me.Controls.Add(Me.DoseNewLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProductDosage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmProductDosage"
        CType(Me.BannerPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.WarningPanel.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDetail.ResumeLayout(False)
        Me.PanelDetail.PerformLayout()
        CType(Me.PictureIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Created with the component container, so Dispose releases it together with StatusTimer,
    ''' RefreshTimer and ToolTipHelp.
    ''' </summary>
    Friend WithEvents RefreshTimer2 As System.Windows.Forms.Timer
    Friend WithEvents DoseNewLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' AutoZoom is off, so the page keeps the 0.6 scale when the control is resized. UseWaitCursor
    ''' is True, so the wait cursor shows over the preview until code clears it.
    ''' </summary>
    Friend WithEvents PrintPreview As System.Windows.Forms.PrintPreviewControl
    ''' <summary>
    ''' PrintPreview.Document is not set in InitializeComponent, so the preview shows no page until
    ''' one of the two documents is assigned.
    ''' </summary>
    Friend WithEvents MainPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents BannerPicture As System.Windows.Forms.PictureBox
    Friend WithEvents PrintSetupDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents FontSettingsDialog As System.Windows.Forms.FontDialog
    Friend WithEvents PreviewPrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents StatusTimer As System.Windows.Forms.Timer
    Friend WithEvents WaitLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Hidden at start; WarningLabel and WarningButton carry placeholder texts that need replacing
    ''' before the panel is shown.
    ''' </summary>
    Friend WithEvents WarningPanel As System.Windows.Forms.Panel
    Friend WithEvents PanelMain As System.Windows.Forms.Panel
    Friend WithEvents WarningButton As System.Windows.Forms.Button
    Friend WithEvents WarningLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' ReadOnly limits the value to entries chosen with the arrows from Items, and no items are
    ''' added here.
    ''' </summary>
    Friend WithEvents UnitUpDown As System.Windows.Forms.DomainUpDown
    ''' <summary>
    ''' Dock and Anchor are both None, so the strip stays at its fixed location on the fixed-size
    ''' dialog. The AddRange order sets the left-to-right order of its items.
    ''' </summary>
    Friend WithEvents ToolStripMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ButtonFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonFourth As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Enabled by the print options dialog when its changes are to be seen before printing; a
    ''' click starts StatusTimer, which renders the preview again.
    ''' </summary>
    Friend WithEvents RefreshButton As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' The left margin of 35 leaves a gap between this button and the one before it.
    ''' </summary>
    Friend WithEvents ButtonSecond As System.Windows.Forms.ToolStripButton
    Friend WithEvents LabelRight As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Starts disabled, like RefreshButton.
    ''' </summary>
    Friend WithEvents ButtonThird As System.Windows.Forms.ToolStripButton
    Friend WithEvents SeparatorToolbar As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' AutoSize is off, so the text is right-aligned inside a fixed width of 80.
    ''' </summary>
    Friend WithEvents LabelLeft As System.Windows.Forms.ToolStripLabel
    Friend WithEvents PictureLogo As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Hidden at start; TextBoxValue inside it is read-only and multiline, with a vertical scroll
    ''' bar.
    ''' </summary>
    Friend WithEvents PanelDetail As System.Windows.Forms.Panel
    Friend WithEvents LabelCaption As System.Windows.Forms.Label
    Friend WithEvents PictureIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxValue As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RefreshTimer ticks every 50 ms; the other two timers keep the 100 ms default, and none is
    ''' enabled here.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
End Class
