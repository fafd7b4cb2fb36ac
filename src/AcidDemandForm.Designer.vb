<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AcidDemandForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AcidDemandForm))
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblPoolVolume = New System.Windows.Forms.Label()
        Me.txtPoolVolume = New System.Windows.Forms.TextBox()
        Me.lblVolumeUnit = New System.Windows.Forms.Label()
        Me.lblDropCount = New System.Windows.Forms.Label()
        Me.txtDropCount = New System.Windows.Forms.TextBox()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lblChoiceOfAcid = New System.Windows.Forms.Label()
        Me.cboAcids = New System.Windows.Forms.ComboBox()
        Me.lblChemicalName = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.lblPool = New System.Windows.Forms.Label()
        Me.lblDGV = New System.Windows.Forms.Label()
        Me.lblEnter = New System.Windows.Forms.Label()
        Me.lblOr = New System.Windows.Forms.Label()
        Me.lblSelectFrom = New System.Windows.Forms.Label()
        Me.pnlUS_Units = New System.Windows.Forms.Panel()
        Me.lblShowUSunits = New System.Windows.Forms.Label()
        Me.radConvAndOz = New System.Windows.Forms.RadioButton()
        Me.radOnlyOz = New System.Windows.Forms.RadioButton()
        Me.radConvToUS = New System.Windows.Forms.RadioButton()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.txtDosageResult = New System.Windows.Forms.TextBox()
        Me.TimResize = New System.Windows.Forms.Timer(Me.components)
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlUS_Units.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblCustomer
        '
        Me.lblCustomer.Location = New System.Drawing.Point(12, 4)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(276, 39)
        Me.lblCustomer.TabIndex = 0
        Me.lblCustomer.Text = "Label1"
        '
        'lblPoolVolume
        '
        Me.lblPoolVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoolVolume.Location = New System.Drawing.Point(2, 52)
        Me.lblPoolVolume.Name = "lblPoolVolume"
        Me.lblPoolVolume.Size = New System.Drawing.Size(233, 26)
        Me.lblPoolVolume.TabIndex = 1
        Me.lblPoolVolume.Text = "Label1"
        Me.lblPoolVolume.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPoolVolume
        '
        Me.txtPoolVolume.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPoolVolume.Location = New System.Drawing.Point(237, 49)
        Me.txtPoolVolume.Name = "txtPoolVolume"
        Me.txtPoolVolume.Size = New System.Drawing.Size(94, 26)
        Me.txtPoolVolume.TabIndex = 1
        Me.txtPoolVolume.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblVolumeUnit
        '
        Me.lblVolumeUnit.AutoSize = True
        Me.lblVolumeUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVolumeUnit.Location = New System.Drawing.Point(332, 52)
        Me.lblVolumeUnit.Name = "lblVolumeUnit"
        Me.lblVolumeUnit.Size = New System.Drawing.Size(57, 20)
        Me.lblVolumeUnit.TabIndex = 3
        Me.lblVolumeUnit.Text = "Label1"
        '
        'lblDropCount
        '
        Me.lblDropCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDropCount.Location = New System.Drawing.Point(1, 117)
        Me.lblDropCount.Name = "lblDropCount"
        Me.lblDropCount.Size = New System.Drawing.Size(234, 29)
        Me.lblDropCount.TabIndex = 4
        Me.lblDropCount.Text = "Label1"
        Me.lblDropCount.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtDropCount
        '
        Me.txtDropCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDropCount.Location = New System.Drawing.Point(237, 114)
        Me.txtDropCount.Name = "txtDropCount"
        Me.txtDropCount.Size = New System.Drawing.Size(40, 26)
        Me.txtDropCount.TabIndex = 2
        Me.txtDropCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCalculate
        '
        Me.btnCalculate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCalculate.Location = New System.Drawing.Point(194, 284)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(194, 29)
        Me.btnCalculate.TabIndex = 8
        Me.btnCalculate.Text = "Button1"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lblChoiceOfAcid
        '
        Me.lblChoiceOfAcid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChoiceOfAcid.Location = New System.Drawing.Point(3, 205)
        Me.lblChoiceOfAcid.Name = "lblChoiceOfAcid"
        Me.lblChoiceOfAcid.Size = New System.Drawing.Size(232, 29)
        Me.lblChoiceOfAcid.TabIndex = 7
        Me.lblChoiceOfAcid.Text = "Label1"
        Me.lblChoiceOfAcid.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cboAcids
        '
        Me.cboAcids.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboAcids.FormattingEnabled = True
        Me.cboAcids.Location = New System.Drawing.Point(237, 202)
        Me.cboAcids.Name = "cboAcids"
        Me.cboAcids.Size = New System.Drawing.Size(347, 28)
        Me.cboAcids.TabIndex = 4
        '
        'lblChemicalName
        '
        Me.lblChemicalName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChemicalName.Location = New System.Drawing.Point(234, 232)
        Me.lblChemicalName.Name = "lblChemicalName"
        Me.lblChemicalName.Size = New System.Drawing.Size(350, 19)
        Me.lblChemicalName.TabIndex = 9
        Me.lblChemicalName.Text = "Label1"
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeColumns = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Location = New System.Drawing.Point(344, 114)
        Me.DGV1.Name = "DGV1"
        Me.DGV1.ReadOnly = True
        Me.DGV1.RowHeadersVisible = False
        Me.DGV1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV1.Size = New System.Drawing.Size(239, 75)
        Me.DGV1.TabIndex = 3
        Me.DGV1.TabStop = False
        '
        'lblPool
        '
        Me.lblPool.Location = New System.Drawing.Point(312, 4)
        Me.lblPool.Name = "lblPool"
        Me.lblPool.Size = New System.Drawing.Size(268, 39)
        Me.lblPool.TabIndex = 12
        Me.lblPool.Text = "Label1"
        '
        'lblDGV
        '
        Me.lblDGV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDGV.ForeColor = System.Drawing.Color.Navy
        Me.lblDGV.Location = New System.Drawing.Point(341, 99)
        Me.lblDGV.Name = "lblDGV"
        Me.lblDGV.Size = New System.Drawing.Size(240, 13)
        Me.lblDGV.TabIndex = 13
        Me.lblDGV.Text = "Label1"
        '
        'lblEnter
        '
        Me.lblEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEnter.ForeColor = System.Drawing.Color.Red
        Me.lblEnter.Location = New System.Drawing.Point(211, 84)
        Me.lblEnter.Name = "lblEnter"
        Me.lblEnter.Size = New System.Drawing.Size(97, 16)
        Me.lblEnter.TabIndex = 14
        Me.lblEnter.Text = "Label1"
        Me.lblEnter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblOr
        '
        Me.lblOr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOr.ForeColor = System.Drawing.Color.Red
        Me.lblOr.Location = New System.Drawing.Point(311, 84)
        Me.lblOr.Name = "lblOr"
        Me.lblOr.Size = New System.Drawing.Size(67, 16)
        Me.lblOr.TabIndex = 15
        Me.lblOr.Text = "Label1"
        Me.lblOr.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSelectFrom
        '
        Me.lblSelectFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectFrom.ForeColor = System.Drawing.Color.Red
        Me.lblSelectFrom.Location = New System.Drawing.Point(373, 84)
        Me.lblSelectFrom.Name = "lblSelectFrom"
        Me.lblSelectFrom.Size = New System.Drawing.Size(179, 16)
        Me.lblSelectFrom.TabIndex = 16
        Me.lblSelectFrom.Text = "Label1"
        Me.lblSelectFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlUS_Units
        '
        Me.pnlUS_Units.Controls.Add(Me.lblShowUSunits)
        Me.pnlUS_Units.Controls.Add(Me.radConvAndOz)
        Me.pnlUS_Units.Controls.Add(Me.radOnlyOz)
        Me.pnlUS_Units.Controls.Add(Me.radConvToUS)
        Me.pnlUS_Units.Location = New System.Drawing.Point(391, 247)
        Me.pnlUS_Units.Name = "pnlUS_Units"
        Me.pnlUS_Units.Size = New System.Drawing.Size(203, 81)
        Me.pnlUS_Units.TabIndex = 17
        Me.pnlUS_Units.Visible = False
        '
        'lblShowUSunits
        '
        Me.lblShowUSunits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShowUSunits.ForeColor = System.Drawing.Color.Navy
        Me.lblShowUSunits.Location = New System.Drawing.Point(2, 1)
        Me.lblShowUSunits.Name = "lblShowUSunits"
        Me.lblShowUSunits.Size = New System.Drawing.Size(199, 26)
        Me.lblShowUSunits.TabIndex = 3
        Me.lblShowUSunits.Text = "Label1"
        '
        'radConvAndOz
        '
        Me.radConvAndOz.AutoSize = True
        Me.radConvAndOz.Location = New System.Drawing.Point(11, 60)
        Me.radConvAndOz.Name = "radConvAndOz"
        Me.radConvAndOz.Size = New System.Drawing.Size(90, 17)
        Me.radConvAndOz.TabIndex = 7
        Me.radConvAndOz.TabStop = True
        Me.radConvAndOz.Text = "RadioButton1"
        Me.radConvAndOz.UseVisualStyleBackColor = True
        '
        'radOnlyOz
        '
        Me.radOnlyOz.AutoSize = True
        Me.radOnlyOz.Location = New System.Drawing.Point(11, 43)
        Me.radOnlyOz.Name = "radOnlyOz"
        Me.radOnlyOz.Size = New System.Drawing.Size(90, 17)
        Me.radOnlyOz.TabIndex = 6
        Me.radOnlyOz.TabStop = True
        Me.radOnlyOz.Text = "RadioButton2"
        Me.radOnlyOz.UseVisualStyleBackColor = True
        '
        'radConvToUS
        '
        Me.radConvToUS.AutoSize = True
        Me.radConvToUS.Location = New System.Drawing.Point(11, 26)
        Me.radConvToUS.Name = "radConvToUS"
        Me.radConvToUS.Size = New System.Drawing.Size(90, 17)
        Me.radConvToUS.TabIndex = 5
        Me.radConvToUS.TabStop = True
        Me.radConvToUS.Text = "RadioButton1"
        Me.radConvToUS.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'txtDosageResult
        '
        Me.txtDosageResult.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtDosageResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDosageResult.Location = New System.Drawing.Point(38, 338)
        Me.txtDosageResult.Multiline = True
        Me.txtDosageResult.Name = "txtDosageResult"
        Me.txtDosageResult.ReadOnly = True
        Me.txtDosageResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDosageResult.Size = New System.Drawing.Size(519, 93)
        Me.txtDosageResult.TabIndex = 144
        Me.txtDosageResult.TabStop = False
        '
        'TimResize
        '
        Me.TimResize.Interval = 50
        '
        'frmAcidDemand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 443)
        Me.Controls.Add(Me.txtDosageResult)
        Me.Controls.Add(Me.pnlUS_Units)
        Me.Controls.Add(Me.lblSelectFrom)
        Me.Controls.Add(Me.lblOr)
        Me.Controls.Add(Me.lblEnter)
        Me.Controls.Add(Me.lblDGV)
        Me.Controls.Add(Me.lblPool)
        Me.Controls.Add(Me.DGV1)
        Me.Controls.Add(Me.lblChemicalName)
        Me.Controls.Add(Me.cboAcids)
        Me.Controls.Add(Me.lblChoiceOfAcid)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.txtDropCount)
        Me.Controls.Add(Me.lblDropCount)
        Me.Controls.Add(Me.lblVolumeUnit)
        Me.Controls.Add(Me.txtPoolVolume)
        Me.Controls.Add(Me.lblPoolVolume)
        Me.Controls.Add(Me.lblCustomer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAcidDemand"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmAcidDemand"
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlUS_Units.ResumeLayout(False)
        Me.pnlUS_Units.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCustomer As Label
    Friend WithEvents lblPoolVolume As Label
    Friend WithEvents txtPoolVolume As TextBox
    Friend WithEvents lblVolumeUnit As Label
    Friend WithEvents lblDropCount As Label
    Friend WithEvents txtDropCount As TextBox
    Friend WithEvents btnCalculate As Button
    Friend WithEvents lblChoiceOfAcid As Label
    Friend WithEvents cboAcids As System.Windows.Forms.ComboBox
    Friend WithEvents lblChemicalName As Label
    Friend WithEvents DGV1 As DataGridView
    Friend WithEvents lblPool As Label
    Friend WithEvents lblDGV As Label
    Friend WithEvents lblEnter As System.Windows.Forms.Label
    Friend WithEvents lblOr As System.Windows.Forms.Label
    Friend WithEvents lblSelectFrom As System.Windows.Forms.Label
    Friend WithEvents pnlUS_Units As System.Windows.Forms.Panel
    Friend WithEvents radConvAndOz As System.Windows.Forms.RadioButton
    Friend WithEvents radOnlyOz As System.Windows.Forms.RadioButton
    Friend WithEvents radConvToUS As System.Windows.Forms.RadioButton
    Friend WithEvents lblShowUSunits As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents txtDosageResult As System.Windows.Forms.TextBox
    Friend WithEvents TimResize As Timer
End Class
