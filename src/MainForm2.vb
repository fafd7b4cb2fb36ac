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
    ''' These are public fields with no property around them, so any caller can replace a whole
    ''' collection, not just its items.
    ''' </summary>
    Public ChoiceOne As LabelCollection
    Public ChoiceTwo As LabelCollection
    Public ChoiceThree As LabelCollection
    Public ChoiceFour As LabelCollection
    Public ChoiceFive As LabelCollection
    Public ChoiceSix As LabelCollection
    Public ChoiceSeven As LabelCollection

    Public FirstBoxes As TextBoxCollection
    Public LampTwo As TextBoxCollection
    Public LampThree As TextBoxCollection
    Public FourthBoxes As TextBoxCollection
    Public LampFive As TextBoxCollection
    Public LampSix As TextBoxCollection
    Public LampSeven As TextBoxCollection
    Public LampEight As TextBoxCollection
    Public LampNine As TextBoxCollection
    Public LampTen As TextBoxCollection
    Public LampEleven As TextBoxCollection
    Public LampTwelve As TextBoxCollection

    Public KnobOne As ComboBoxList
    Public KnobTwo As ComboBoxList
    Public KnobThree As ComboBoxList
    Public KnobFour As ComboBoxList
    Public KnobFive As ComboBoxList
    Public KnobSix As ComboBoxList

    Public Row1Buttons As PictureBoxCollection
    Public Row2Buttons As PictureBoxCollection
    Public Row3Buttons As PictureBoxCollection
    Public Row4Buttons As PictureBoxCollection
    Public Row5Buttons As PictureBoxCollection
    Public Section6Flag As PictureBoxCollection

    Public MeterOne As DomainUpDownCollection
    Public MeterTwo As DomainUpDownCollection
    Public MeterThree As DomainUpDownCollection
    Public MeterFour As DomainUpDownCollection
    Public MeterFive As DomainUpDownCollection
    Public MeterSix As DomainUpDownCollection

    Public KnobSeven As ComboBoxList
    Public KnobEight As ComboBoxList
    Public KnobNine As ComboBoxList
    Public KnobTen As ComboBoxList
    Public KnobEleven As ComboBoxList
    Public KnobTwelve As ComboBoxList

    Public PHMinusBoxes As TextBoxCollection
    Public PHPlusBoxes As TextBoxCollection
    Public Row3Values As TextBoxCollection
    Public QuaternaryBoxes As TextBoxCollection
    Public CHPlusBoxes As TextBoxCollection
    Public ICAPlusBoxes As TextBoxCollection

    Public Row1Helps As PictureBoxCollection
    Public Row2Helps As PictureBoxCollection
    Public Row3Helps As PictureBoxCollection
    Public Row4Helps As PictureBoxCollection
    Public Row5Helps As PictureBoxCollection
    Public Section6Marker As PictureBoxCollection

    Public ControlHeight As Integer
    Private columnIndex As Integer
    Private cellPadding As Integer
    Private rowHeight As Integer
    ''' <summary>
    ''' These arrays start as Nothing. They must be sized with ReDim or assigned before any element
    ''' is read, or a NullReferenceException follows.
    ''' </summary>
    Private columnX() As Integer
    Private columnWidths() As Integer

    Private pendingCount As Integer
    Private Mode As Integer
    ''' <summary>
    ''' Like the column arrays, these are Nothing until allocated.
    ''' </summary>
    Private rowLimits() As Integer
    Private currentCounts() As Integer
    Private isRunning As Boolean

    ''' <summary>
    ''' This starts as False until set. Because it is Public, any other code can read or change it.
    ''' </summary>
    Public HasChanges As Boolean

    'Die Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form release its own resources even if disposing the
        ' component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call. When disposing is False,
            ' other managed objects may already be finalized and must not be touched. The Nothing
            ' check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
