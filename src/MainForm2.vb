' Declares the fields of a Windows Forms form whose class is split across partial files. These are
' a command text box, toolbar strips with buttons, a radio button and a panel, followed by six
' numbered copies of each per-row control collection type. Integer and array fields hold layout
' measures and counters, and Boolean flags hold run and change state. The Dispose override
' releases the designer component container before the base form is disposed.
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Private commandBox As System.Windows.Forms.TextBox
    Private toolStrip1 As System.Windows.Forms.ToolStrip
    Private button1 As System.Windows.Forms.ToolStripButton
    Private toolStrip2 As System.Windows.Forms.ToolStrip
    Private button2 As System.Windows.Forms.ToolStripButton
    Private button3 As System.Windows.Forms.ToolStripButton
    Private toolStrip3 As System.Windows.Forms.ToolStrip
    Private button4 As System.Windows.Forms.ToolStripButton
    Private button5 As System.Windows.Forms.ToolStripButton
    Private toolStrip4 As System.Windows.Forms.ToolStrip
    Private button6 As System.Windows.Forms.ToolStripButton
    Private button7 As System.Windows.Forms.ToolStripButton
    Private toolStrip5 As System.Windows.Forms.ToolStrip
    Private button8 As System.Windows.Forms.ToolStripButton
    Private button9 As System.Windows.Forms.ToolStripButton
    Private toolStrip6 As System.Windows.Forms.ToolStrip
    Private button10 As System.Windows.Forms.ToolStripButton
    Private button11 As System.Windows.Forms.ToolStripButton
    Private toolStrip7 As System.Windows.Forms.ToolStrip
    Private button12 As System.Windows.Forms.ToolStripButton
    Private button13 As System.Windows.Forms.ToolStripButton
    Private _radioTwo As System.Windows.Forms.RadioButton
    Private detailPanel As System.Windows.Forms.Panel

    ''' <summary>
    ''' Each collection kind comes in six numbered copies, 1 to 6, while HeaderLabels has one; no
    ''' array groups the copies, so selecting a set by number means naming the matching field
    ''' directly.
    ''' </summary>
    Public RowNumberLabels1 As LabelCollection
    Public RowNumberLabels2 As LabelCollection
    Public RowNumberLabels3 As LabelCollection
    Public RowNumberLabels4 As LabelCollection
    Public RowNumberLabels5 As LabelCollection
    Public RowNumberLabels6 As LabelCollection
    Public HeaderLabels As LabelCollection

    Public BrandBoxes1 As TextBoxCollection
    Public BrandBoxes2 As TextBoxCollection
    Public BrandBoxes3 As TextBoxCollection
    Public BrandBoxes4 As TextBoxCollection
    Public BrandBoxes5 As TextBoxCollection
    Public BrandBoxes6 As TextBoxCollection
    Public DescriptionBoxes1 As TextBoxCollection
    Public DescriptionBoxes2 As TextBoxCollection
    Public DescriptionBoxes3 As TextBoxCollection
    Public DescriptionBoxes4 As TextBoxCollection
    Public DescriptionBoxes5 As TextBoxCollection
    Public DescriptionBoxes6 As TextBoxCollection

    Public ProductBoxes1 As ComboBoxList
    Public ProductBoxes2 As ComboBoxList
    Public ProductBoxes3 As ComboBoxList
    Public ProductBoxes4 As ComboBoxList
    Public ProductBoxes5 As ComboBoxList
    Public ProductBoxes6 As ComboBoxList

    Public ProductPictures1 As PictureBoxCollection
    Public ProductPictures2 As PictureBoxCollection
    Public ProductPictures3 As PictureBoxCollection
    Public ProductPictures4 As PictureBoxCollection
    Public ProductPictures5 As PictureBoxCollection
    Public ProductPictures6 As PictureBoxCollection

    Public ConcentrationBoxes1 As DomainUpDownCollection
    Public ConcentrationBoxes2 As DomainUpDownCollection
    Public ConcentrationBoxes3 As DomainUpDownCollection
    Public ConcentrationBoxes4 As DomainUpDownCollection
    Public ConcentrationBoxes5 As DomainUpDownCollection
    Public ConcentrationBoxes6 As DomainUpDownCollection

    Public ReadingBoxes1 As ComboBoxList
    Public ReadingBoxes2 As ComboBoxList
    Public ReadingBoxes3 As ComboBoxList
    Public ReadingBoxes4 As ComboBoxList
    Public ReadingBoxes5 As ComboBoxList
    Public ReadingBoxes6 As ComboBoxList

    Public WeightBoxes1 As TextBoxCollection
    Public WeightBoxes2 As TextBoxCollection
    Public WeightBoxes3 As TextBoxCollection
    Public WeightBoxes4 As TextBoxCollection
    Public WeightBoxes5 As TextBoxCollection
    Public WeightBoxes6 As TextBoxCollection

    Public HelpPictures1 As PictureBoxCollection
    Public HelpPictures2 As PictureBoxCollection
    Public HelpPictures3 As PictureBoxCollection
    Public HelpPictures4 As PictureBoxCollection
    Public HelpPictures5 As PictureBoxCollection
    Public HelpPictures6 As PictureBoxCollection

    ''' <summary>
    ''' ControlHeight is Public, unlike the private layout measures below, so it can be read or set
    ''' from outside the form.
    ''' </summary>
    Public ControlHeight As Integer
    Private columnIndex As Integer
    Private cellPadding As Integer
    Private rowHeight As Integer
    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until assigned or ReDim'd, so reading an
    ''' element before that throws a NullReferenceException.
    ''' </summary>
    Private columnX() As Integer
    Private columnWidths() As Integer

    ''' <summary>
    ''' Integer fields here start at 0 and isRunning starts False until something assigns them.
    ''' </summary>
    Private pendingCount As Integer
    Private Mode As Integer
    ''' <summary>
    ''' Like columnX and columnWidths, these arrays start as Nothing and must be sized before any
    ''' element is used.
    ''' </summary>
    Private rowLimits() As Integer
    Private currentCounts() As Integer
    Private isRunning As Boolean

    ''' <summary>
    ''' Public and initially False, so other classes can both set and read it.
    ''' </summary>
    Public HasChanges As Boolean

    'Die Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even when disposing the container throws,
        ' so the form's own resources are still released.
        Try
            ' A False disposing value means the call comes from finalization, where other managed
            ' objects must not be touched; components is also checked because it stays Nothing if
            ' no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
