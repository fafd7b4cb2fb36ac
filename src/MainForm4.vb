' Declares the window of a Windows Forms program: its controls, two toolbars, print and font
' dialogs, and four plain state fields, plus a constructor and a dispose override. The constructor
' does nothing but call InitializeComponent, so the control fields are expected to be assigned
' there before any other code uses them. Dispose releases the shared components container first
' and then the base form.
Imports System
Imports System.Math
Imports System.Convert
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm4
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field is Private, so only code inside this partial class can reach these
    ''' controls.
    ''' </summary>
    Private actionButton As System.Windows.Forms.Button
    Private panelMain As System.Windows.Forms.Panel
    Private comboSource As System.Windows.Forms.ComboBox
    Private textBoxSource As System.Windows.Forms.TextBox
    Private labelSource As System.Windows.Forms.Label
    Private labelTarget As System.Windows.Forms.Label
    Private labelStatus As System.Windows.Forms.Label
    Private textBoxPath As System.Windows.Forms.TextBox
    Private labelPath As System.Windows.Forms.Label
    Private textBoxName As System.Windows.Forms.TextBox
    Private labelName As System.Windows.Forms.Label
    Private textBoxSize As System.Windows.Forms.TextBox
    Private labelSize As System.Windows.Forms.Label
    Private panelOptions As System.Windows.Forms.Panel
    Private panelLayout As System.Windows.Forms.Panel
    Private radioFirst As System.Windows.Forms.RadioButton
    Private radioSecond As System.Windows.Forms.RadioButton
    Private panelFooter As System.Windows.Forms.Panel
    Private labelFormat As System.Windows.Forms.Label
    Private comboFormat As System.Windows.Forms.ComboBox
    Private comboEncoding As System.Windows.Forms.ComboBox
    Private textBoxDetail As System.Windows.Forms.TextBox
    Private _labelDetail As System.Windows.Forms.Label
    Private comboDetail As System.Windows.Forms.ComboBox
    Private _comboMode As System.Windows.Forms.ComboBox
    Private _labelMode As System.Windows.Forms.Label
    Private _toolStripMain As System.Windows.Forms.ToolStrip
    Private _toolButtonSave As System.Windows.Forms.ToolStripButton
    Private _toolButtonOpen As System.Windows.Forms.ToolStripButton
    Private toolStripSecondary As System.Windows.Forms.ToolStrip
    Private toolButtonPrint As System.Windows.Forms.ToolStripButton
    Private toolButtonExport As System.Windows.Forms.ToolStripButton
    Private gridResults As System.Windows.Forms.DataGridView
    Private labelResults As System.Windows.Forms.Label
    Private imageIcons As System.Windows.Forms.ImageList
    Private labelCount As System.Windows.Forms.Label
    Private labelTotal As System.Windows.Forms.Label
    Private labelAverage As System.Windows.Forms.Label
    Private labelMinimum As System.Windows.Forms.Label
    Private labelMaximum As System.Windows.Forms.Label
    Private textBoxFilter As System.Windows.Forms.TextBox
    Private labelFilter As System.Windows.Forms.Label
    Private labelRange As System.Windows.Forms.Label
    Private labelNote As System.Windows.Forms.Label
    Private labelHint As System.Windows.Forms.Label
    Private textBoxSearch As System.Windows.Forms.TextBox
    Private _textBoxNotes As System.Windows.Forms.TextBox
    Private labelNotes As System.Windows.Forms.Label
    Private textBoxLimit As System.Windows.Forms.TextBox
    Private comboLimit As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The standard dialogs and the PrintDocument are kept as fields, so one instance of each lives
    ''' as long as the form.
    ''' </summary>
    Private fontDialog As System.Windows.Forms.FontDialog
    Private pageSetupDialog As System.Windows.Forms.PageSetupDialog
    Private printDialog As System.Windows.Forms.PrintDialog
    Private printDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' None of these four fields is set in the constructor, so they start at Visual Basic defaults:
    ''' False for isDirty and 0 for the three integers.
    ''' </summary>
    Private isDirty As Boolean
    Private pageIndex As Integer
    Private maxTicks As Integer
    Private printOffset As Integer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor when Just My Code is
    ''' enabled.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if releasing the container
        ' throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then the managed
            ' container is left alone; the Nothing check covers a form whose container was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal runs last, so the form itself is released only after the components in
            ' its container.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
