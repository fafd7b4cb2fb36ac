<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PhotometerForm
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PhotometerForm))
        Me.ConnectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusLabel = New System.Windows.Forms.Label()
        Me.ReceiveProgressTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ReceiveLabel = New System.Windows.Forms.Label()
        Me.ReadTimer = New System.Windows.Forms.Timer(Me.components)
        Me.KeepAliveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ResultsGrid = New System.Windows.Forms.DataGridView()
        Me.ReconnectTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ShowAllTestsButton = New System.Windows.Forms.Button()
        Me.ShowAllSeriesButton = New System.Windows.Forms.Button()
        Me.ActionToolStrip = New System.Windows.Forms.ToolStrip()
        Me.SaveButton = New System.Windows.Forms.ToolStripButton()
        Me.DeleteButton = New System.Windows.Forms.ToolStripButton()
        Me.EditButton = New System.Windows.Forms.ToolStripButton()
        Me.PinkLegend = New System.Windows.Forms.Label()
        Me.LightGreenLegend = New System.Windows.Forms.Label()
        Me.NoCustomerLabel = New System.Windows.Forms.Label()
        Me.NoPoolLabel = New System.Windows.Forms.Label()
        Me.DotsLabel = New System.Windows.Forms.Label()
        Me.DisconnectedPicture = New System.Windows.Forms.PictureBox()
        Me.ConnectedPicture = New System.Windows.Forms.PictureBox()
        Me.ResizeTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ActionToolStrip.SuspendLayout()
        CType(Me.DisconnectedPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConnectedPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ConnectTimer
        '
        Me.ConnectTimer.Interval = 1000
        '
        'StatusLabel
        '
        Me.StatusLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusLabel.Location = New System.Drawing.Point(257, 1)
        Me.StatusLabel.Name = "lblConnectStatus"
        Me.StatusLabel.Size = New System.Drawing.Size(482, 25)
        Me.StatusLabel.TabIndex = 1
        Me.StatusLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReceiveProgressTimer
        '
        Me.ReceiveProgressTimer.Interval = 200
        '
        'ReceiveLabel
        '
        Me.ReceiveLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ReceiveLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReceiveLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ReceiveLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ReceiveLabel.Location = New System.Drawing.Point(299, 65)
        Me.ReceiveLabel.Name = "lblReceiveData"
        Me.ReceiveLabel.Size = New System.Drawing.Size(297, 27)
        Me.ReceiveLabel.TabIndex = 2
        Me.ReceiveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReadTimer
        '
        Me.ReadTimer.Interval = 2000
        '
        'KeepAliveTimer
        '
        Me.KeepAliveTimer.Interval = 5000
        '
        'ResultsGrid
        '
        Me.ResultsGrid.AllowUserToAddRows = False
        Me.ResultsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ResultsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.ResultsGrid.Location = New System.Drawing.Point(-1, 94)
        Me.ResultsGrid.Name = "DGV1"
        Me.ResultsGrid.Size = New System.Drawing.Size(993, 548)
        Me.ResultsGrid.TabIndex = 4
        '
        'ReconnectTimer
        '
        Me.ReconnectTimer.Interval = 5000
        '
        'ShowAllTestsButton
        '
        Me.ShowAllTestsButton.Location = New System.Drawing.Point(0, 42)
        Me.ShowAllTestsButton.Name = "Button1"
        Me.ShowAllTestsButton.Size = New System.Drawing.Size(116, 23)
        Me.ShowAllTestsButton.TabIndex = 7
        Me.ShowAllTestsButton.Text = "Show all tests"
        Me.ShowAllTestsButton.UseVisualStyleBackColor = True
        Me.ShowAllTestsButton.Visible = False
        '
        'ShowAllSeriesButton
        '
        Me.ShowAllSeriesButton.Location = New System.Drawing.Point(-1, 68)
        Me.ShowAllSeriesButton.Name = "Button2"
        Me.ShowAllSeriesButton.Size = New System.Drawing.Size(116, 21)
        Me.ShowAllSeriesButton.TabIndex = 10
        Me.ShowAllSeriesButton.Text = "Show all Series"
        Me.ShowAllSeriesButton.UseVisualStyleBackColor = True
        Me.ShowAllSeriesButton.Visible = False
        '
        'ActionToolStrip
        '
        Me.ActionToolStrip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ActionToolStrip.BackColor = System.Drawing.SystemColors.Control
        Me.ActionToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.ActionToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ActionToolStrip.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ActionToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveButton, Me.DeleteButton, Me.EditButton})
        Me.ActionToolStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.ActionToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.ActionToolStrip.Name = "ToolStrip1"
        Me.ActionToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ActionToolStrip.Size = New System.Drawing.Size(211, 39)
        Me.ActionToolStrip.TabIndex = 12
        Me.ActionToolStrip.Text = "ToolStrip1"
        '
        'SaveButton
        '
        Me.SaveButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveButton.Enabled = False
        Me.SaveButton.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.SaveButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveButton.Name = "ToolStripButton1"
        Me.SaveButton.Size = New System.Drawing.Size(36, 36)
        Me.SaveButton.Text = "ToolStripButton1"
        '
        'DeleteButton
        '
        Me.DeleteButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DeleteButton.Enabled = False
        Me.DeleteButton.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.DeleteButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DeleteButton.Margin = New System.Windows.Forms.Padding(100, 1, 0, 2)
        Me.DeleteButton.Name = "ToolStripButton2"
        Me.DeleteButton.Size = New System.Drawing.Size(36, 36)
        Me.DeleteButton.Text = "ToolStripButton2"
        '
        'EditButton
        '
        Me.EditButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.EditButton.Enabled = False
        Me.EditButton.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.EditButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditButton.Name = "ToolStripButton3"
        Me.EditButton.Size = New System.Drawing.Size(36, 36)
        Me.EditButton.Text = "ToolStripButton3"
        '
        'PinkLegend
        '
        Me.PinkLegend.BackColor = System.Drawing.Color.Pink
        Me.PinkLegend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PinkLegend.Location = New System.Drawing.Point(682, 13)
        Me.PinkLegend.Name = "lblPink"
        Me.PinkLegend.Size = New System.Drawing.Size(30, 29)
        Me.PinkLegend.TabIndex = 13
        Me.PinkLegend.Visible = False
        '
        'LightGreenLegend
        '
        Me.LightGreenLegend.BackColor = System.Drawing.Color.LightGreen
        Me.LightGreenLegend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LightGreenLegend.Location = New System.Drawing.Point(682, 49)
        Me.LightGreenLegend.Name = "lblLightGreen"
        Me.LightGreenLegend.Size = New System.Drawing.Size(30, 29)
        Me.LightGreenLegend.TabIndex = 14
        Me.LightGreenLegend.Visible = False
        '
        'NoCustomerLabel
        '
        Me.NoCustomerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoCustomerLabel.Location = New System.Drawing.Point(721, 17)
        Me.NoCustomerLabel.Name = "lblNoCustomer"
        Me.NoCustomerLabel.Size = New System.Drawing.Size(267, 20)
        Me.NoCustomerLabel.TabIndex = 15
        Me.NoCustomerLabel.Visible = False
        '
        'NoPoolLabel
        '
        Me.NoPoolLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoPoolLabel.Location = New System.Drawing.Point(718, 49)
        Me.NoPoolLabel.Name = "lblNoPool"
        Me.NoPoolLabel.Size = New System.Drawing.Size(267, 35)
        Me.NoPoolLabel.TabIndex = 16
        Me.NoPoolLabel.Visible = False
        '
        'DotsLabel
        '
        Me.DotsLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DotsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DotsLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DotsLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.DotsLabel.Location = New System.Drawing.Point(602, 64)
        Me.DotsLabel.Name = "lblDots"
        Me.DotsLabel.Size = New System.Drawing.Size(73, 27)
        Me.DotsLabel.TabIndex = 17
        Me.DotsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DisconnectedPicture
        '
        Me.DisconnectedPicture.BackColor = System.Drawing.Color.Transparent
        Me.DisconnectedPicture.ErrorImage = CType(resources.GetObject("picDisconnected.ErrorImage"), System.Drawing.Image)
        Me.DisconnectedPicture.Image = CType(resources.GetObject("picDisconnected.Image"), System.Drawing.Image)
        Me.DisconnectedPicture.Location = New System.Drawing.Point(473, 21)
        Me.DisconnectedPicture.Name = "picDisconnected"
        Me.DisconnectedPicture.Size = New System.Drawing.Size(50, 50)
        Me.DisconnectedPicture.TabIndex = 19
        Me.DisconnectedPicture.TabStop = False
        '
        'ConnectedPicture
        '
        Me.ConnectedPicture.BackColor = System.Drawing.Color.Transparent
        Me.ConnectedPicture.Image = CType(resources.GetObject("picConnected.Image"), System.Drawing.Image)
        Me.ConnectedPicture.Location = New System.Drawing.Point(473, 21)
        Me.ConnectedPicture.Name = "picConnected"
        Me.ConnectedPicture.Size = New System.Drawing.Size(50, 50)
        Me.ConnectedPicture.TabIndex = 18
        Me.ConnectedPicture.TabStop = False
        Me.ConnectedPicture.Visible = False
        '
        'ResizeTimer
        '
        Me.ResizeTimer.Interval = 50
        '
        'PhotometerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 645)
        Me.Controls.Add(Me.DisconnectedPicture)
        Me.Controls.Add(Me.ConnectedPicture)
        Me.Controls.Add(Me.DotsLabel)
        Me.Controls.Add(Me.NoPoolLabel)
        Me.Controls.Add(Me.NoCustomerLabel)
        Me.Controls.Add(Me.LightGreenLegend)
        Me.Controls.Add(Me.PinkLegend)
        Me.Controls.Add(Me.ActionToolStrip)
        Me.Controls.Add(Me.ShowAllSeriesButton)
        Me.Controls.Add(Me.ShowAllTestsButton)
        Me.Controls.Add(Me.ResultsGrid)
        Me.Controls.Add(Me.ReceiveLabel)
        Me.Controls.Add(Me.StatusLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmPhotometer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmPhotometer"
        CType(Me.ResultsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ActionToolStrip.ResumeLayout(False)
        Me.ActionToolStrip.PerformLayout()
        CType(Me.DisconnectedPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConnectedPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ConnectTimer As System.Windows.Forms.Timer
    Friend WithEvents StatusLabel As System.Windows.Forms.Label
    Friend WithEvents ReceiveProgressTimer As System.Windows.Forms.Timer
    Friend WithEvents ReceiveLabel As System.Windows.Forms.Label
    Friend WithEvents ReadTimer As System.Windows.Forms.Timer
    Friend WithEvents KeepAliveTimer As System.Windows.Forms.Timer
    Friend WithEvents ResultsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents ReconnectTimer As System.Windows.Forms.Timer
    Friend WithEvents ShowAllTestsButton As System.Windows.Forms.Button
    Friend WithEvents ShowAllSeriesButton As System.Windows.Forms.Button
    Friend WithEvents ActionToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents SaveButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents DeleteButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents EditButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PinkLegend As System.Windows.Forms.Label
    Friend WithEvents LightGreenLegend As System.Windows.Forms.Label
    Friend WithEvents NoCustomerLabel As System.Windows.Forms.Label
    Friend WithEvents NoPoolLabel As System.Windows.Forms.Label
    Friend WithEvents DotsLabel As System.Windows.Forms.Label
    Friend WithEvents ConnectedPicture As System.Windows.Forms.PictureBox
    Friend WithEvents DisconnectedPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ResizeTimer As System.Windows.Forms.Timer
End Class
