<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formWorkstationSettings
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Mono closes a modal form as soon as DialogResult is set, before Click runs; the CancelButton's Click closes it instead.
		cmdCancel.DialogResult = System.Windows.Forms.DialogResult.None
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formWorkstationSettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtColumns = New System.Windows.Forms.TextBox()
        Me.txtRows = New System.Windows.Forms.TextBox()
        Me.CheckBoxNoRelocate = New System.Windows.Forms.CheckBox()
        Me.CheckBoxAutoStartWorkstation = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.labColumns = New System.Windows.Forms.Label()
        Me.labRows = New System.Windows.Forms.Label()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtColumns
        '
        Me.txtColumns.AcceptsReturn = True
        Me.txtColumns.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtColumns.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtColumns.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtColumns.Location = New System.Drawing.Point(129, 88)
        Me.txtColumns.MaxLength = 2
        Me.txtColumns.Name = "txtColumns"
        Me.txtColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtColumns.Size = New System.Drawing.Size(21, 20)
        Me.txtColumns.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtColumns, "Enter the number of icon columns to display")
        '
        'txtRows
        '
        Me.txtRows.AcceptsReturn = True
        Me.txtRows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRows.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRows.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtRows.Location = New System.Drawing.Point(129, 60)
        Me.txtRows.MaxLength = 2
        Me.txtRows.Name = "txtRows"
        Me.txtRows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRows.Size = New System.Drawing.Size(21, 20)
        Me.txtRows.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtRows, "Enter the number of icon rows to display")
        '
        'CheckBoxNoRelocate
        '
        Me.CheckBoxNoRelocate.AutoSize = True
        Me.CheckBoxNoRelocate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxNoRelocate.Location = New System.Drawing.Point(9, 52)
        Me.CheckBoxNoRelocate.Name = "CheckBoxNoRelocate"
        Me.CheckBoxNoRelocate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxNoRelocate.Size = New System.Drawing.Size(137, 18)
        Me.CheckBoxNoRelocate.TabIndex = 6
        Me.CheckBoxNoRelocate.Text = "Disable &Icon Relocation"
        Me.ToolTip1.SetToolTip(Me.CheckBoxNoRelocate, "Check to prevent workstation from rearranging icons")
        '
        'CheckBoxAutoStartWorkstation
        '
        Me.CheckBoxAutoStartWorkstation.AutoSize = True
        Me.CheckBoxAutoStartWorkstation.Location = New System.Drawing.Point(9, 24)
        Me.CheckBoxAutoStartWorkstation.Name = "CheckBoxAutoStartWorkstation"
        Me.CheckBoxAutoStartWorkstation.Size = New System.Drawing.Size(175, 18)
        Me.CheckBoxAutoStartWorkstation.TabIndex = 5
        Me.CheckBoxAutoStartWorkstation.Text = "&Start Workstation Automatically"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAutoStartWorkstation, "Check to start workstation when Zalviren starts")
        Me.CheckBoxAutoStartWorkstation.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtColumns)
        Me.GroupBox1.Controls.Add(Me.txtRows)
        Me.GroupBox1.Controls.Add(Me.labColumns)
        Me.GroupBox1.Controls.Add(Me.labRows)
        Me.GroupBox1.Controls.Add(Me.lblInstructions)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(225, 125)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Screen Settings"
        '
        'labColumns
        '
        Me.labColumns.AutoSize = True
        Me.labColumns.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labColumns.Location = New System.Drawing.Point(26, 91)
        Me.labColumns.Name = "labColumns"
        Me.labColumns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labColumns.Size = New System.Drawing.Size(89, 14)
        Me.labColumns.TabIndex = 9
        Me.labColumns.Text = "Screen Co&lumns:"
        '
        'labRows
        '
        Me.labRows.AutoSize = True
        Me.labRows.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRows.Location = New System.Drawing.Point(26, 63)
        Me.labRows.Name = "labRows"
        Me.labRows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labRows.Size = New System.Drawing.Size(77, 14)
        Me.labRows.TabIndex = 7
        Me.labRows.Text = "Screen &Rows:"
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.Location = New System.Drawing.Point(6, 19)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(213, 37)
        Me.lblInstructions.TabIndex = 13
        Me.lblInstructions.Text = "Please enter the custom screen size settings for your workstation."
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(164, 239)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(69, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.Location = New System.Drawing.Point(84, 239)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(73, 25)
        Me.cmdApply.TabIndex = 0
        Me.cmdApply.Text = "&Apply"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxNoRelocate)
        Me.GroupBox2.Controls.Add(Me.CheckBoxAutoStartWorkstation)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 142)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(225, 85)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'formWorkstationSettings
        '
        Me.AcceptButton = Me.cmdApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(242, 272)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formWorkstationSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Workstation Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents txtColumns As System.Windows.Forms.TextBox
    Public WithEvents txtRows As System.Windows.Forms.TextBox
    Public WithEvents labColumns As System.Windows.Forms.Label
    Public WithEvents labRows As System.Windows.Forms.Label
    Public WithEvents lblInstructions As System.Windows.Forms.Label
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
	Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents CheckBoxNoRelocate As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAutoStartWorkstation As System.Windows.Forms.CheckBox
#End Region 
End Class
