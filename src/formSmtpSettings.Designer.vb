<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSmtpSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formSmtpSettings))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtSmtpServer = New System.Windows.Forms.TextBox()
        Me.txtFromAddress = New System.Windows.Forms.TextBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxHtmlFormat = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSsl = New System.Windows.Forms.CheckBox()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.TextBoxToAddress = New System.Windows.Forms.TextBox()
        Me.LabelTo = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.lblSMTPServer = New System.Windows.Forms.Label()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'txtPassword
        '
        Me.txtPassword.AcceptsReturn = true
        Me.txtPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPassword.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2,Byte))
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(87, 128)
        Me.txtPassword.MaxLength = 0
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(108)
        Me.txtPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPassword.Size = New System.Drawing.Size(153, 20)
        Me.txtPassword.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtPassword, "Enter the SMTP server password")
        '
        'txtUsername
        '
        Me.txtUsername.AcceptsReturn = true
        Me.txtUsername.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtUsername.Location = New System.Drawing.Point(87, 102)
        Me.txtUsername.MaxLength = 0
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtUsername.Size = New System.Drawing.Size(153, 20)
        Me.txtUsername.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtUsername, "Enter the SMTP server logon id")
        '
        'txtSmtpServer
        '
        Me.txtSmtpServer.AcceptsReturn = true
        Me.txtSmtpServer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSmtpServer.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtSmtpServer.Location = New System.Drawing.Point(87, 50)
        Me.txtSmtpServer.MaxLength = 128
        Me.txtSmtpServer.Name = "txtSmtpServer"
        Me.txtSmtpServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSmtpServer.Size = New System.Drawing.Size(153, 20)
        Me.txtSmtpServer.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtSmtpServer, "Enter server address and optionally port number as ""server:port""")
        '
        'txtFromAddress
        '
        Me.txtFromAddress.AcceptsReturn = true
        Me.txtFromAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFromAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtFromAddress.Location = New System.Drawing.Point(87, 76)
        Me.txtFromAddress.MaxLength = 128
        Me.txtFromAddress.Name = "txtFromAddress"
        Me.txtFromAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFromAddress.Size = New System.Drawing.Size(153, 20)
        Me.txtFromAddress.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtFromAddress, "Enter the address to be used as the ""From"" address")
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(190, 364)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdApply.Location = New System.Drawing.Point(110, 364)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(73, 25)
        Me.cmdApply.TabIndex = 0
        Me.cmdApply.Text = "&Apply"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TabControl1.Location = New System.Drawing.Point(4, 4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(259, 352)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.ButtonTest)
        Me.TabPage1.Controls.Add(Me.TextBoxToAddress)
        Me.TabPage1.Controls.Add(Me.LabelTo)
        Me.TabPage1.Controls.Add(Me.txtPassword)
        Me.TabPage1.Controls.Add(Me.txtUsername)
        Me.TabPage1.Controls.Add(Me.txtSmtpServer)
        Me.TabPage1.Controls.Add(Me.txtFromAddress)
        Me.TabPage1.Controls.Add(Me.lblPassword)
        Me.TabPage1.Controls.Add(Me.lblUsername)
        Me.TabPage1.Controls.Add(Me.lblInstructions)
        Me.TabPage1.Controls.Add(Me.lblSMTPServer)
        Me.TabPage1.Controls.Add(Me.lblEmailAddress)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(251, 325)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Settings"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBoxHtmlFormat)
        Me.GroupBox1.Controls.Add(Me.CheckBoxSsl)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 226)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(231, 85)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Options"
        '
        'CheckBoxHtmlFormat
        '
        Me.CheckBoxHtmlFormat.AutoSize = true
        Me.CheckBoxHtmlFormat.Location = New System.Drawing.Point(6, 52)
        Me.CheckBoxHtmlFormat.Name = "CheckBoxHtmlFormat"
        Me.CheckBoxHtmlFormat.Size = New System.Drawing.Size(157, 18)
        Me.CheckBoxHtmlFormat.TabIndex = 1
        Me.CheckBoxHtmlFormat.Text = "&HTML Formatted Messages"
        Me.CheckBoxHtmlFormat.UseVisualStyleBackColor = true
        '
        'CheckBoxSsl
        '
        Me.CheckBoxSsl.AutoSize = true
        Me.CheckBoxSsl.Location = New System.Drawing.Point(6, 24)
        Me.CheckBoxSsl.Name = "CheckBoxSsl"
        Me.CheckBoxSsl.Size = New System.Drawing.Size(81, 18)
        Me.CheckBoxSsl.TabIndex = 0
        Me.CheckBoxSsl.Text = "&Enable SSL"
        Me.CheckBoxSsl.UseVisualStyleBackColor = true
        '
        'ButtonTest
        '
        Me.ButtonTest.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ButtonTest.Location = New System.Drawing.Point(94, 189)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ButtonTest.Size = New System.Drawing.Size(73, 25)
        Me.ButtonTest.TabIndex = 6
        Me.ButtonTest.Text = "&Test"
        '
        'TextBoxToAddress
        '
        Me.TextBoxToAddress.AcceptsReturn = true
        Me.TextBoxToAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBoxToAddress.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TextBoxToAddress.Location = New System.Drawing.Point(87, 154)
        Me.TextBoxToAddress.MaxLength = 128
        Me.TextBoxToAddress.Name = "TextBoxToAddress"
        Me.TextBoxToAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBoxToAddress.Size = New System.Drawing.Size(153, 20)
        Me.TextBoxToAddress.TabIndex = 5
        '
        'LabelTo
        '
        Me.LabelTo.AutoSize = true
        Me.LabelTo.Location = New System.Drawing.Point(6, 157)
        Me.LabelTo.Name = "LabelTo"
        Me.LabelTo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelTo.Size = New System.Drawing.Size(65, 14)
        Me.LabelTo.TabIndex = 23
        Me.LabelTo.Text = "T&o Address:"
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = true
        Me.lblPassword.Location = New System.Drawing.Point(6, 130)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPassword.Size = New System.Drawing.Size(60, 14)
        Me.lblPassword.TabIndex = 19
        Me.lblPassword.Text = "&Password:"
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = true
        Me.lblUsername.Location = New System.Drawing.Point(6, 105)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUsername.Size = New System.Drawing.Size(59, 14)
        Me.lblUsername.TabIndex = 17
        Me.lblUsername.Text = "&Username:"
        '
        'lblInstructions
        '
        Me.lblInstructions.Location = New System.Drawing.Point(3, 9)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(247, 31)
        Me.lblInstructions.TabIndex = 0
        Me.lblInstructions.Text = "Type in the DNS name or IP address of your SMTP server and the sending email addr"& _ 
    "ess."
        '
        'lblSMTPServer
        '
        Me.lblSMTPServer.AutoSize = true
        Me.lblSMTPServer.Location = New System.Drawing.Point(6, 53)
        Me.lblSMTPServer.Name = "lblSMTPServer"
        Me.lblSMTPServer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSMTPServer.Size = New System.Drawing.Size(73, 14)
        Me.lblSMTPServer.TabIndex = 13
        Me.lblSMTPServer.Text = "&SMTP Server:"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.AutoSize = true
        Me.lblEmailAddress.Location = New System.Drawing.Point(6, 79)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmailAddress.Size = New System.Drawing.Size(77, 14)
        Me.lblEmailAddress.TabIndex = 15
        Me.lblEmailAddress.Text = "E&mail address:"
        '
        'formSmtpSettings
        '
        Me.AcceptButton = Me.cmdApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(269, 394)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "formSmtpSettings"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Zalviren Mail Setup"
        Me.TopMost = true
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtPassword As System.Windows.Forms.TextBox
    Public WithEvents txtUsername As System.Windows.Forms.TextBox
    Public WithEvents txtSmtpServer As System.Windows.Forms.TextBox
    Public WithEvents txtFromAddress As System.Windows.Forms.TextBox
    Public WithEvents lblPassword As System.Windows.Forms.Label
    Public WithEvents lblUsername As System.Windows.Forms.Label
    Public WithEvents lblInstructions As System.Windows.Forms.Label
    Public WithEvents lblSMTPServer As System.Windows.Forms.Label
    Public WithEvents lblEmailAddress As System.Windows.Forms.Label
    Public WithEvents ButtonTest As System.Windows.Forms.Button
    Public WithEvents TextBoxToAddress As System.Windows.Forms.TextBox
    Public WithEvents LabelTo As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBoxHtmlFormat As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSsl As System.Windows.Forms.CheckBox

End Class
