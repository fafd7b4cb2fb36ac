' Holds the controls of a multi-step form and the code that lays them out on a grid. ScaleLayout
' works out row height, column widths and column left edges from the factors in PoolSettings. It
' stores them in fields shared with the rest of the class, then resizes the given control by the
' same factors: ZoomFactor horizontally and ScaleFactor vertically.
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents Step1Panel As Panel
    Friend WithEvents Step2Panel As Panel
    Friend WithEvents Step3Panel As Panel
    Friend WithEvents Step4Panel As Panel
    Friend WithEvents Step5Panel As Panel
    Friend WithEvents Step6Panel As Panel
    Friend WithEvents TitleTextBox As TextBox
    Friend WithEvents Toolbar1 As ToolStrip
    Friend WithEvents ToolButton1 As ToolStripButton
    Friend WithEvents Toolbar2 As ToolStrip
    Friend WithEvents ToolButton2 As ToolStripButton
    Friend WithEvents ToolButton3 As ToolStripButton
    Friend WithEvents Toolbar3 As ToolStrip
    Friend WithEvents ToolButton4 As ToolStripButton
    Friend WithEvents ToolButton5 As ToolStripButton
    Friend WithEvents Toolbar4 As ToolStrip
    Friend WithEvents ToolButton6 As ToolStripButton
    Friend WithEvents ToolButton7 As ToolStripButton
    Friend WithEvents Toolbar5 As ToolStrip
    Friend WithEvents ToolButton8 As ToolStripButton
    Friend WithEvents ToolButton9 As ToolStripButton
    Friend WithEvents Toolbar6 As ToolStrip
    Friend WithEvents ToolButton10 As ToolStripButton
    Friend WithEvents ToolButton11 As ToolStripButton
    Friend WithEvents Toolbar7 As ToolStrip
    Friend WithEvents ToolButton12 As ToolStripButton
    Friend WithEvents ToolButton13 As ToolStripButton
    Friend WithEvents RowPanel1 As Panel
    Friend WithEvents RowPanel2 As Panel
    Friend WithEvents RowPanel3 As Panel
    Friend WithEvents RowPanel4 As Panel
    Friend WithEvents RowPanel5 As Panel
    Friend WithEvents RowPanel6 As Panel
    Friend WithEvents FirstOption As RadioButton
    Friend WithEvents SecondOption As RadioButton
    Friend WithEvents CaptionLabel As Label
    Friend WithEvents DetailLabel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents RowPanel7 As Panel
    Friend WithEvents InputTextBox As TextBox
    Friend WithEvents ImageBox As PictureBox
    Friend WithEvents Label5 As Label
    Friend WithEvents OutputTextBox As TextBox

    ''' <summary>
    ''' The page index starts at 0.
    ''' </summary>
    Private currentPage As Integer = 0
    ''' <summary>
    ''' Both panels are created with the form, so they are never Nothing when first read.
    ''' </summary>
    Public ActivePanel As New Panel
    Public PreviewPanel As New Panel

    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents HintToolTip As ToolTip
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer

    Private Sub ScaleLayout(ByVal ctrl As Control, ByVal baseFont As Font)

        ' Row height is the title box's current height times ScaleFactor, so TitleTextBox must be
        ' assigned before this runs; e.g. height 20 at ScaleFactor 1.5 gives 30, plus 7.5 padding
        ' for rowHeight.
        ControlHeight = TitleTextBox.Size.Height * PoolSettings.ScaleFactor
        ' columnIndex is the horizontal gap added after each column, not an index.
        columnIndex = 10 * PoolSettings.ZoomFactor
        cellPadding = 5 * PoolSettings.ScaleFactor
        rowHeight = ControlHeight + cellPadding

        Const Col1 As Integer = 1
        Const Col2 As Integer = 2
        Const Col3 As Integer = 3
        Const Col4 As Integer = 4
        Const Col5 As Integer = 5
        Const Col6 As Integer = 6
        Const Col7 As Integer = 7
        Const Col8 As Integer = 8
        Const Col9 As Integer = 9

        ' Ten slots, 0 to 9: slot 0 is unused and column 1 starts at x = 1.
        columnX = New Integer(9) {}
        columnWidths = New Integer(9) {}

        columnX(1) = 1

        columnWidths(Col1) = 25 * PoolSettings.ZoomFactor
        columnWidths(Col2) = 155 * PoolSettings.ZoomFactor
        columnWidths(Col3) = (80 * 2 + 25) * PoolSettings.ZoomFactor
        columnWidths(Col4) = (80 * 2 + 25) * PoolSettings.ZoomFactor
        columnWidths(Col5) = 55 * PoolSettings.ZoomFactor
        columnWidths(Col6) = 53 * PoolSettings.ZoomFactor
        columnWidths(Col7) = 90 * PoolSettings.ZoomFactor
        columnWidths(Col8) = 55 * PoolSettings.ZoomFactor

        ' The last column is as wide as a row is tall, so its cell is square.
        columnWidths(Col9) = ControlHeight

        ' PoolSettings.SelectedRowIndex is the loop counter, running 1 to 8 and left at 9, so its
        ' earlier value is lost. At ZoomFactor 1, columnX(2) = 1 + 25 + 10 = 36 and columnX(3) =
        ' 36 + 155 + 10 = 201.
        PoolSettings.SelectedRowIndex = 1
        Do Until PoolSettings.SelectedRowIndex > (UBound(columnWidths) - 1)
            columnX(PoolSettings.SelectedRowIndex + 1) = columnX(PoolSettings.SelectedRowIndex) + columnWidths(PoolSettings.SelectedRowIndex) + columnIndex
            PoolSettings.SelectedRowIndex += 1
        Loop

        ' With automatic scaling off, a form adds no scaling of its own on top of the explicit
        ' factors below.
        If TypeOf ctrl Is Form Then
            DirectCast(ctrl, Form).AutoScaleMode = AutoScaleMode.None
        End If
        ctrl.Scale(New SizeF(PoolSettings.ZoomFactor, PoolSettings.ScaleFactor))

    End Sub

End Class
