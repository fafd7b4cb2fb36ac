' Holds the form's control and component fields and a routine that returns the input controls to a
' starting state. Every field is declared WithEvents, so a method elsewhere in the class can
' attach to its events with a Handles clause. ResetControls blanks five text boxes and then picks
' items in four combo boxes, all from the single setting
' PoolSettings.SecondaryProfile.MainParameters.Volume_Main. The combo boxes must already hold
' their items before ResetControls runs, since it selects them by position.
Partial Public Class MainForm4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach each control directly, and
    ''' WithEvents means that assigning a new object to a field moves its Handles-based event wiring
    ''' to that object.
    ''' </summary>
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents OptionsPanel As System.Windows.Forms.Panel
    Friend WithEvents ModeComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents AuthorLabel As System.Windows.Forms.Label
    Friend WithEvents NotesLabel As System.Windows.Forms.Label
    Friend WithEvents NotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ModeLabel As System.Windows.Forms.Label
    Friend WithEvents AuthorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PathLabel As System.Windows.Forms.Label
    Friend WithEvents PathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TagLabel As System.Windows.Forms.Label
    Friend WithEvents TagPanel As System.Windows.Forms.Panel
    Friend WithEvents FooterPanel As System.Windows.Forms.Panel
    Friend WithEvents SingleRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents DoubleRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RadioPanel As System.Windows.Forms.Panel
    Friend WithEvents RadioLabel As System.Windows.Forms.Label
    Friend WithEvents PrinterComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FormatComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SearchTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HintLabel As System.Windows.Forms.Label
    Friend WithEvents CopiesComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SourceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents HelpToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents CloseToolButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PagesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GridLabel As System.Windows.Forms.Label
    Friend WithEvents IconList As System.Windows.Forms.ImageList
    Friend WithEvents ErrorLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer
    Friend WithEvents ProgressLabel As System.Windows.Forms.Label
    Friend WithEvents ElapsedLabel As System.Windows.Forms.Label
    Friend WithEvents TotalLabel As System.Windows.Forms.Label
    Friend WithEvents CountLabel As System.Windows.Forms.Label
    Friend WithEvents CountTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RangeLabel As System.Windows.Forms.Label
    Friend WithEvents FromLabel As System.Windows.Forms.Label
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents PreviewLabel As System.Windows.Forms.Label
    Friend WithEvents PageRangeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MarginLabel As System.Windows.Forms.Label
    Friend WithEvents HeaderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrientationComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents FontChooser As System.Windows.Forms.FontDialog
    Friend WithEvents PageSetup As System.Windows.Forms.PageSetupDialog
    Friend WithEvents PrintDialogBox As System.Windows.Forms.PrintDialog
    Friend WithEvents PageDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents AutoSaveTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Uses one value, Volume_Main, for every combo box choice. A value of 4 gives Source item 2,
    ''' Copies item 3, Mode item 0 and Format item 0. Any other value gives Source item 0, Mode item
    ''' 1 and Format item 1, with Copies following the value.
    ''' </summary>
    Private Sub ResetControls()
        ' Setting Text raises TextChanged on each box whose text was not already empty, so any
        ' handlers on these boxes run during the reset.
        TitleTextBox.Text = ""
        PathTextBox.Text = ""
        AuthorTextBox.Text = ""
        SearchTextBox.Text = ""
        NotesTextBox.Text = ""
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            ' Assigning a SelectedItem that differs from the current one raises the combo box's
            ' selection-change events, so those handlers also run here.
            SourceComboBox.SelectedItem = SourceComboBox.Items.Item(2)
        Else
            SourceComboBox.SelectedItem = SourceComboBox.Items.Item(0)
        End If
        ' Copies is chosen by position Volume_Main - 1, so a value of 2 selects the second item. A
        ' value below 1 or past the item count makes Items.Item throw ArgumentOutOfRangeException.
        CopiesComboBox.SelectedItem = CopiesComboBox.Items.Item(PoolSettings.SecondaryProfile.MainParameters.Volume_Main - 1)
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            ModeComboBox.SelectedItem = ModeComboBox.Items.Item(0)
        Else
            ' Index 1 requires ModeComboBox to hold at least two items. The same holds for
            ' FormatComboBox below, and SourceComboBox needs three items for index 2.
            ModeComboBox.SelectedItem = ModeComboBox.Items.Item(1)
        End If
        If PoolSettings.SecondaryProfile.MainParameters.Volume_Main = 4 Then
            FormatComboBox.SelectedItem = FormatComboBox.Items.Item(0)
        Else
            FormatComboBox.SelectedItem = FormatComboBox.Items.Item(1)
        End If
    End Sub

End Class
