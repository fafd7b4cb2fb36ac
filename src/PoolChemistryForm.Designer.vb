<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PoolChemistryForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Private scrollOffsetX As System.Windows.Forms.HScrollBar
    Private scrollWidthX As System.Windows.Forms.HScrollBar
    Private scrollColumnLeft As System.Windows.Forms.HScrollBar
    Private scrollColumnWidth As System.Windows.Forms.HScrollBar
    Private scrollPageLeft As System.Windows.Forms.HScrollBar
    Private scrollPageWidth As System.Windows.Forms.HScrollBar
    Private titleTextBox As System.Windows.Forms.TextBox
    Private marginGroupBox As System.Windows.Forms.GroupBox
    Private panelHeader As System.Windows.Forms.Panel
    Private panelFooter As System.Windows.Forms.Panel
    Private panelLeftRuler As System.Windows.Forms.Panel
    Private panelTopRuler As System.Windows.Forms.Panel
    Private panelRightRuler As System.Windows.Forms.Panel
    Private panelBottomRuler As System.Windows.Forms.Panel
    Private leftMarginTextBox As System.Windows.Forms.TextBox
    Private rightMarginTextBox As System.Windows.Forms.TextBox
    Private topMarginTextBox As System.Windows.Forms.TextBox
    Private bottomMarginTextBox As System.Windows.Forms.TextBox
    Private columnWidthTextBox As System.Windows.Forms.TextBox
    Private columnWidthLabel As System.Windows.Forms.Label
    Private columnNameTextBox As System.Windows.Forms.TextBox
    Private columnNameLabel As System.Windows.Forms.Label
    Private fontSizeLabel As System.Windows.Forms.Label
    Private fontNameLabel As System.Windows.Forms.Label
    Private alignLabel As System.Windows.Forms.Label
    Private wrapLabel As System.Windows.Forms.Label
    Private _zoomLabel As System.Windows.Forms.Label
    Private pageLabel As System.Windows.Forms.Label
    Private orientationLabel As System.Windows.Forms.Label
    Private pageNumberTextBox As System.Windows.Forms.TextBox
    Private paperLabel As System.Windows.Forms.Label
    Private copiesLabel As System.Windows.Forms.Label
    Private marginsLabel As System.Windows.Forms.Label
    Private copiesTextBox As System.Windows.Forms.TextBox
    Private unitsLabel As System.Windows.Forms.Label
    Private sizeLabel As System.Windows.Forms.Label
    Private orientationGroupBox As System.Windows.Forms.GroupBox
    Private landscapeRadio As System.Windows.Forms.RadioButton
    Private portraitRadio As System.Windows.Forms.RadioButton
    Private previewPictureBox As System.Windows.Forms.PictureBox
    Private mainToolStrip As System.Windows.Forms.ToolStrip
    Private _printToolStripButton As System.Windows.Forms.ToolStripButton
    Private previewGroupBox As System.Windows.Forms.GroupBox
    Private pictureBoxTwo As System.Windows.Forms.PictureBox
    Private sampleGroupBox As System.Windows.Forms.GroupBox
    Private samplePictureBox As System.Windows.Forms.PictureBox
    Private showGridCheckBox As System.Windows.Forms.CheckBox
    Private showRulersCheckBox As System.Windows.Forms.CheckBox
    Private rulerPictureBox As System.Windows.Forms.PictureBox
    Private optionsGroupBox As System.Windows.Forms.GroupBox
    Private _secondToolStrip As System.Windows.Forms.ToolStrip
    Private secondToolStripButton As System.Windows.Forms.ToolStripButton
    Private toolPictureBox As System.Windows.Forms.PictureBox
    Private toolLabel As System.Windows.Forms.Label
    Private toolGroupBox As System.Windows.Forms.GroupBox
    Private toolPictureBoxTwo As System.Windows.Forms.PictureBox
    Private _headerLabel As System.Windows.Forms.Label
    Private _footerLabel As System.Windows.Forms.Label
    Private _imagePictureBoxOne As System.Windows.Forms.PictureBox
    Private _imagePictureBoxTwo As System.Windows.Forms.PictureBox
    Private _imagePictureBoxThree As System.Windows.Forms.PictureBox
    Private _imagePictureBoxFour As System.Windows.Forms.PictureBox
    Private _refreshTimer As System.Windows.Forms.Timer
    Private _statusLabel As System.Windows.Forms.Label
    Private _mainTabControl As System.Windows.Forms.TabControl
    Private _firstTabPage As System.Windows.Forms.TabPage
    Private _secondTabPage As System.Windows.Forms.TabPage
    Private _thirdTabPage As System.Windows.Forms.TabPage
    Private _dataGrid As System.Windows.Forms.DataGridView
    Private _imageList As System.Windows.Forms.ImageList
    Private _closeButton As System.Windows.Forms.Button
    Private _checkedListOne As System.Windows.Forms.CheckedListBox
    Private _checkedListTwo As System.Windows.Forms.CheckedListBox
    Private _checkedListThree As System.Windows.Forms.CheckedListBox
    Private _checkedListFour As System.Windows.Forms.CheckedListBox
    Private _checkedListFive As System.Windows.Forms.CheckedListBox
    Private _checkedListSix As System.Windows.Forms.CheckedListBox
    Private _messageLabel As System.Windows.Forms.Label
    Private _autoTimer As System.Windows.Forms.Timer
    Private _printButton As System.Windows.Forms.Button
    Private _dateLabel As System.Windows.Forms.Label
    Private _radioOne As System.Windows.Forms.RadioButton
    Private _radioTwo As System.Windows.Forms.RadioButton
    Private _thirdToolStrip As System.Windows.Forms.ToolStrip
    Private _thirdToolStripButton As System.Windows.Forms.ToolStripButton
    Private _dataGroupBox As System.Windows.Forms.GroupBox
    Private _dataLabel As System.Windows.Forms.Label
    Private dataTextBox As System.Windows.Forms.TextBox
    Private _numericUpDown As System.Windows.Forms.NumericUpDown
    Private _numberLabel As System.Windows.Forms.Label
    Private _totalLabel As System.Windows.Forms.Label
    Private _subtotalLabel As System.Windows.Forms.Label
    Private discountLabel As System.Windows.Forms.Label
    Private taxLabel As System.Windows.Forms.Label
    Private shippingLabel As System.Windows.Forms.Label
    Private grandTotalLabel As System.Windows.Forms.Label
    Private noteLabel As System.Windows.Forms.Label
    Private dueLabel As System.Windows.Forms.Label
    Private paidLabel As System.Windows.Forms.Label
    Private _balanceLabel As System.Windows.Forms.Label
    Private lineOneLabel As System.Windows.Forms.Label
    Private lineTwoLabel As System.Windows.Forms.Label
    Private lineThreeLabel As System.Windows.Forms.Label
    Private lineFourLabel As System.Windows.Forms.Label
    Private lineFiveLabel As System.Windows.Forms.Label
    Private lineSixLabel As System.Windows.Forms.Label
    Private lineSevenLabel As System.Windows.Forms.Label
    Private lineEightLabel As System.Windows.Forms.Label
    Private lineNineLabel As System.Windows.Forms.Label
    Private lineTenLabel As System.Windows.Forms.Label
    Private lineElevenLabel As System.Windows.Forms.Label
    Private lineTwelveLabel As System.Windows.Forms.Label
    Private lineThirteenLabel As System.Windows.Forms.Label
    Private lineFourteenLabel As System.Windows.Forms.Label
    Private lineFifteenLabel As System.Windows.Forms.Label
    Private lineSixteenLabel As System.Windows.Forms.Label
    Private lblPoolIDValueField As System.Windows.Forms.Label
    Private lineEighteenLabel As System.Windows.Forms.Label
    Private lineNineteenLabel As System.Windows.Forms.Label
    Private capacityUnitSecondLabel As System.Windows.Forms.Label
    Private capacityUnitMainLabel As System.Windows.Forms.Label
    Private _lineTwentyTwoLabel As System.Windows.Forms.Label
    Private _icaIncreaserLabel As System.Windows.Forms.Label
    Private chIncreaserLabel As System.Windows.Forms.Label
    Private serialLabel As System.Windows.Forms.Label
    Private codeLabel As System.Windows.Forms.Label
    Private hintLabel As System.Windows.Forms.Label
    Private hintPictureBox As System.Windows.Forms.PictureBox
    Private startParamAcceptedLabel As System.Windows.Forms.Label
    Private delayTimer As System.Windows.Forms.Timer
    Private startParamsGroup As System.Windows.Forms.GroupBox
    Private pHStartLabel As System.Windows.Forms.Label
    Private summaryLabelTwo As System.Windows.Forms.Label
    Private summaryLabelThree As System.Windows.Forms.Label
    Private icaStartLabel As System.Windows.Forms.Label
    Private summaryLabelFive As System.Windows.Forms.Label
    Private chStartLabelField As System.Windows.Forms.Label
    Private pHStartValueLabel As System.Windows.Forms.Label
    Private chStartValueLabel As System.Windows.Forms.Label
    Private summaryLabelNine As System.Windows.Forms.Label
    Private icaStartValueLabel As System.Windows.Forms.Label
    Private summaryLabelEleven As System.Windows.Forms.Label
    Private summaryLabelTwelve As System.Windows.Forms.Label
    Private summaryLabelThirteen As System.Windows.Forms.Label
    Private ppm4Label As System.Windows.Forms.Label
    Private ppm3Label As System.Windows.Forms.Label
    Private ppm2Label As System.Windows.Forms.Label
    Private ppm1Label As System.Windows.Forms.Label
    Private endParamsGroup As System.Windows.Forms.GroupBox
    Private footerLabelOne As System.Windows.Forms.Label
    Private footerLabelTwo As System.Windows.Forms.Label
    Private footerLabelThree As System.Windows.Forms.Label
    Private footerLabelFour As System.Windows.Forms.Label
    Private footerLabelFive As System.Windows.Forms.Label
    Private footerLabelSix As System.Windows.Forms.Label
    Private footerLabelSeven As System.Windows.Forms.Label
    Private footerLabelEight As System.Windows.Forms.Label
    Private chEndValueLabel As System.Windows.Forms.Label
    Private footerLabelTen As System.Windows.Forms.Label
    Private footerLabelEleven As System.Windows.Forms.Label
    Private footerLabelTwelve As System.Windows.Forms.Label
    Private footerLabelThirteen As System.Windows.Forms.Label
    Private chEndLabelField As System.Windows.Forms.Label
    Private footerLabelFifteen As System.Windows.Forms.Label
    Private footerLabelSixteen As System.Windows.Forms.Label
    Private footerLabelSeventeen As System.Windows.Forms.Label
    Private footerLabelEighteen As System.Windows.Forms.Label
    Private ch3Label As System.Windows.Forms.Label
    Private chCloseBracketLabel As System.Windows.Forms.Label
    Private footerLabelTwentyOne As System.Windows.Forms.Label
    Private _taCloseBracketLabel As System.Windows.Forms.Label
    Private _flagWarningPictureBox As System.Windows.Forms.PictureBox
    Private exportToolStripButton As System.Windows.Forms.ToolStripButton
    Private printDialog As System.Windows.Forms.PrintDialog
    Private printDocument As System.Drawing.Printing.PrintDocument
    Private headerPanel As System.Windows.Forms.Panel
    Private _headerTextBox As System.Windows.Forms.TextBox
    Private infoLabel As System.Windows.Forms.Label
    Private closePictureBox As System.Windows.Forms.PictureBox
    Private icaStabilizationCheckBox As System.Windows.Forms.CheckBox
    Private toolTip As System.Windows.Forms.ToolTip
    Private resizeTimer As System.Windows.Forms.Timer
    Private leftStringFormat As System.Drawing.StringFormat
    Private centerStringFormat As System.Drawing.StringFormat
    Private cancelButton As System.Windows.Forms.Button
    Private wrapCheckBox As System.Windows.Forms.CheckBox
    Private fontComboBox As System.Windows.Forms.ComboBox
#Region " list printing "
    Private _centerFormat As System.Drawing.StringFormat
    Private pageWidth As Int16

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    Private pageHeight As Int16
    Private drawHeader As Boolean
    Private _lineHeight As Int16
    Private currentText As String

    Public oColumnLefts As New ArrayList
    Public oColumnWidths As New ArrayList
    Public oColumnTypes As New ArrayList
    Public nHeight As Int16
#End Region
    Private _columnHeaders() As String
    Private _columnCaptions() As String
    Private _savedTdsValue As Integer
    Private _availableFlags() As Boolean
    Private _brandCount As Integer
    Private _isLoaded As Boolean
    Private isPrinting As Boolean
    Private _isSorted As Boolean
    Private _isModified As Boolean
    Private _icaStabilizationFlag As Boolean
End Class
