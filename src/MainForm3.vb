Option Explicit On
Option Strict On
Imports System.Windows.Forms.Form
Imports System.Management
Imports Microsoft.Win32
Imports System.Net.Dns
Imports System.Threading
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm3
    Inherits System.Windows.Forms.Form

    Private _infoCaption As String
    Private isBusy As Boolean = False
    Private _isClosing As Boolean = False
    Private _lastCode As String
    ''' <summary>
    ''' Set once by MDI_FormClosed before it restarts the application; nothing in this class resets
    ''' it, so a restart is requested at most once per instance.
    ''' </summary>
    Private _restartIssued As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field below is Nothing
    ''' until it does, and MDI_KeyDown would then find CodeTextBox unset.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose itself even if disposing the component
        ' container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                ' The container owns the image list and the three timers, since each was
                ' constructed with Me.components, so they are disposed here too.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm3))
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip
        Me.FirstButton = New System.Windows.Forms.ToolStripButton
        Me.Separator = New System.Windows.Forms.ToolStripSeparator
        Me.DropDownThree = New System.Windows.Forms.ToolStripDropDownButton
        Me.FourthButton = New System.Windows.Forms.ToolStripButton
        Me.SixthButton = New System.Windows.Forms.ToolStripButton
        Me.SecondButton = New System.Windows.Forms.ToolStripButton
        Me.FifthButton = New System.Windows.Forms.ToolStripButton
        Me.ThirdButton = New System.Windows.Forms.ToolStripButton
        Me.SeventhButton = New System.Windows.Forms.ToolStripButton
        Me.DropDownTwo = New System.Windows.Forms.ToolStripDropDownButton
        Me.DropDownOne = New System.Windows.Forms.ToolStripDropDownButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.CodeTextBox = New System.Windows.Forms.TextBox
        Me.UpdateCheckTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PollTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SoftwareUpdateLabel = New System.Windows.Forms.Label
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.MainToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.MainToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.MainToolStrip.ImageScalingSize = New System.Drawing.Size(55, 55)
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstButton, Me.Separator, Me.DropDownThree, Me.FourthButton, Me.SixthButton, Me.SecondButton, Me.FifthButton, Me.ThirdButton, Me.SeventhButton, Me.DropDownTwo, Me.DropDownOne})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainToolStrip.Name = "ToolStrip1"
        Me.MainToolStrip.Size = New System.Drawing.Size(1022, 62)
        Me.MainToolStrip.TabIndex = 1
        Me.MainToolStrip.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.FirstButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FirstButton.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.FirstButton.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FirstButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FirstButton.Name = "ToolStripButton1"
        Me.FirstButton.Size = New System.Drawing.Size(59, 59)
        Me.FirstButton.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.Separator.Name = "ToolStripSeparator1"
        Me.Separator.Size = New System.Drawing.Size(6, 62)
        '
        'ToolStripDropDownButton3
        '
        Me.DropDownThree.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DropDownThree.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.DropDownThree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DropDownThree.Name = "ToolStripDropDownButton3"
        Me.DropDownThree.ShowDropDownArrow = False
        Me.DropDownThree.Size = New System.Drawing.Size(59, 59)
        Me.DropDownThree.Text = "ToolStripDropDownButton3"
        '
        'ToolStripButton4
        '
        Me.FourthButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FourthButton.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.FourthButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FourthButton.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.FourthButton.Name = "ToolStripButton4"
        Me.FourthButton.Size = New System.Drawing.Size(59, 59)
        Me.FourthButton.Text = "ToolStripButton4"
        '
        'ToolStripButton6
        '
        Me.SixthButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SixthButton.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.SixthButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SixthButton.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.SixthButton.Name = "ToolStripButton6"
        Me.SixthButton.Size = New System.Drawing.Size(59, 59)
        Me.SixthButton.Text = "ToolStripButton6"
        '
        'ToolStripButton2
        '
        Me.SecondButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SecondButton.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.SecondButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SecondButton.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.SecondButton.Name = "ToolStripButton2"
        Me.SecondButton.Size = New System.Drawing.Size(59, 59)
        Me.SecondButton.Text = "Text"
        Me.SecondButton.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.SecondButton.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton5
        '
        Me.FifthButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FifthButton.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.FifthButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FifthButton.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.FifthButton.Name = "ToolStripButton5"
        Me.FifthButton.Size = New System.Drawing.Size(59, 59)
        Me.FifthButton.Text = "ToolStripButton5"
        '
        'ToolStripButton3
        '
        Me.ThirdButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ThirdButton.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ThirdButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ThirdButton.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.ThirdButton.Name = "ToolStripButton3"
        Me.ThirdButton.Size = New System.Drawing.Size(59, 59)
        Me.ThirdButton.Text = "ToolStripButton3"
        '
        'ToolStripButton7
        '
        Me.SeventhButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SeventhButton.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.SeventhButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SeventhButton.ImageTransparentColor = System.Drawing.Color.White
        Me.SeventhButton.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.SeventhButton.Name = "ToolStripButton7"
        Me.SeventhButton.Size = New System.Drawing.Size(33, 59)
        Me.SeventhButton.Text = "ToolStripButton7"
        Me.SeventhButton.Visible = False
        '
        'ToolStripDropDownButton2
        '
        Me.DropDownTwo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DropDownTwo.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.DropDownTwo.ImageTransparentColor = System.Drawing.Color.White
        Me.DropDownTwo.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.DropDownTwo.Name = "ToolStripDropDownButton2"
        Me.DropDownTwo.ShowDropDownArrow = False
        Me.DropDownTwo.Size = New System.Drawing.Size(59, 59)
        Me.DropDownTwo.Text = "ToolStripDropDownButton2"
        '
        'ToolStripDropDownButton1
        '
        Me.DropDownOne.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DropDownOne.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.DropDownOne.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DropDownOne.Margin = New System.Windows.Forms.Padding(50, 1, 0, 2)
        Me.DropDownOne.Name = "ToolStripDropDownButton1"
        Me.DropDownOne.ShowDropDownArrow = False
        Me.DropDownOne.Size = New System.Drawing.Size(59, 59)
        Me.DropDownOne.Text = "ToolStripDropDownButton1"
        '
        'ImageList1
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "help-icon[16].png")
        Me.ImageList.Images.SetKeyName(1, "water-droplet F.PNG")
        Me.ImageList.Images.SetKeyName(2, "Chemical bucket4.PNG")
        Me.ImageList.Images.SetKeyName(3, "intellichlor-salt clorinator.jpg")
        Me.ImageList.Images.SetKeyName(4, "SaltShake.jpg")
        Me.ImageList.Images.SetKeyName(5, "PhosphateRemoval-16bis.png")
        '
        'txtcode
        '
        Me.CodeTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CodeTextBox.Location = New System.Drawing.Point(343, 87)
        Me.CodeTextBox.Name = "txtcode"
        Me.CodeTextBox.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CodeTextBox.Size = New System.Drawing.Size(167, 26)
        Me.CodeTextBox.TabIndex = 3
        Me.CodeTextBox.Visible = False
        '
        'tmrTimeout
        '
        Me.UpdateCheckTimer.Interval = 10000
        '
        'tmrPassword
        '
        Me.PollTimer.Interval = 500
        '
        'lblSoftwareUpdate
        '
        Me.SoftwareUpdateLabel.BackColor = System.Drawing.Color.MidnightBlue
        Me.SoftwareUpdateLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoftwareUpdateLabel.ForeColor = System.Drawing.Color.White
        Me.SoftwareUpdateLabel.Location = New System.Drawing.Point(339, 307)
        Me.SoftwareUpdateLabel.Name = "lblSoftwareUpdate"
        Me.SoftwareUpdateLabel.Size = New System.Drawing.Size(371, 90)
        Me.SoftwareUpdateLabel.TabIndex = 5
        Me.SoftwareUpdateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.SoftwareUpdateLabel.Visible = False
        '
        'tmrSofwareUpdate
        '
        Me.RefreshTimer.Interval = 500
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1022, 743)
        Me.Controls.Add(Me.SoftwareUpdateLabel)
        Me.Controls.Add(Me.CodeTextBox)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "MDI"
        Me.Text = "AquaMATE"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' Each field is assigned in InitializeComponent, and WithEvents lets Handles clauses bind to
    ''' their events. The buttons are 59 by 59 on a strip that scales images to 55 by 55.
    ''' </summary>
    Friend WithEvents MainToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents FirstButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Separator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SecondButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ThirdButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FourthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FifthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SixthButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DropDownOne As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' Starts hidden, and ImageScaling None draws its image at its own size rather than the strip's
    ''' 55 by 55.
    ''' </summary>
    Friend WithEvents SeventhButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents DropDownTwo As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents DropDownThree As System.Windows.Forms.ToolStripDropDownButton
    ''' <summary>
    ''' PasswordChar ChrW(42) shows each typed character as an asterisk, and the box stays hidden
    ''' until MDI_KeyDown reveals it.
    ''' </summary>
    Friend WithEvents CodeTextBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The designer leaves all three timers stopped, since Enabled defaults to False. This one
    ''' ticks every 10000 ms, or 10 seconds, and the other two every 500 ms once started.
    ''' </summary>
    Friend WithEvents UpdateCheckTimer As System.Windows.Forms.Timer
    Friend WithEvents PollTimer As System.Windows.Forms.Timer
    Friend WithEvents SoftwareUpdateLabel As System.Windows.Forms.Label
    Friend WithEvents RefreshTimer As System.Windows.Forms.Timer

    Private Sub MdiParentLayout()
    End Sub

    Public Sub closeforms()

        ' Every MDI child is closed except one whose Name is exactly "frmConfiguration". The
        ' comparison is case-sensitive.
        For Each childForm As Form In Me.MdiChildren
            If childForm.Name.ToString = "frmConfiguration" Then
            Else
                ' MdiChildren returns a new array, so closing children inside the loop does not
                ' disturb the iteration.
                childForm.Close()
            End If

        Next
    End Sub

    Private Sub MDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' _restartIssued stops a second Restart if this handler runs again while the pool is still
        ' busy. Both conditions are always evaluated, because And does not short-circuit.
        If PoolSettings.IsBusy = True And _restartIssued = False Then
            _restartIssued = True
            ' Pending window messages are processed before the process restarts.
            Application.DoEvents()
            ' Restart closes the forms and launches a new instance of the application with the
            ' same command line.
            Application.Restart()
        End If
    End Sub


    Private Sub MDI_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' If the pool is not connected, this ends the whole application instead of closing just
        ' this form. The flag is set first, as the exit button does, so that the closing events
        ' that Application.Exit raises on this form don't call it again (Mono has no guard).
        If PoolSettings.IsConnected = False Then
            PoolSettings.IsConnected = True
            Application.Exit()
        End If
    End Sub

    Private Sub MDI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' KeyPreview is set in InitializeComponent, so this fires even when a child control has
        ' focus. Ctrl+Shift+Alt+Space shows the masked code box and moves the caret into it.
        If e.KeyCode = Keys.Space And e.Shift = True And e.Control = True And e.Alt = True Then
            ' Visible is set first because a hidden control cannot take focus.
            CodeTextBox.Visible = True
            CodeTextBox.Focus()
        End If

    End Sub

End Class
