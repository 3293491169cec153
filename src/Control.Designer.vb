<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Control
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuWorkstation As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuEmail As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents txtInstallFile As System.Windows.Forms.TextBox
    Public WithEvents chkAdvanced As System.Windows.Forms.CheckBox
    Public WithEvents txtRealm As System.Windows.Forms.TextBox
    Public WithEvents txtServerDrivePaths As System.Windows.Forms.TextBox
    Public WithEvents txtDirectory As System.Windows.Forms.TextBox
    Public WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Public WithEvents _txtBroadcastAddress_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtBroadcastAddress_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtBroadcastAddress_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtBroadcastAddress_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtSubnetMask_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtSubnetMask_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtSubnetMask_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtSubnetMask_3 As System.Windows.Forms.TextBox
    Public WithEvents labInstallFile As System.Windows.Forms.Label
    Public WithEvents labAdapter As System.Windows.Forms.Label
    Public WithEvents labBroadcastAddress As System.Windows.Forms.Label
    Public WithEvents labDefaultLanguage As System.Windows.Forms.Label
    Public WithEvents labDirectory As System.Windows.Forms.Label
    Public WithEvents labServerDrivePaths As System.Windows.Forms.Label
    Public WithEvents labRealm As System.Windows.Forms.Label
    Public WithEvents labSubnetMask As System.Windows.Forms.Label
    Public WithEvents _labDot_0 As System.Windows.Forms.Label
    Public WithEvents _labDot_1 As System.Windows.Forms.Label
    Public WithEvents _labDot_2 As System.Windows.Forms.Label
    Public WithEvents _labDot_3 As System.Windows.Forms.Label
    Public WithEvents _labDot_4 As System.Windows.Forms.Label
    Public WithEvents _labDot_5 As System.Windows.Forms.Label
    Public WithEvents chkTraceLogging As System.Windows.Forms.CheckBox
    Public WithEvents txtDSPWriteSize As System.Windows.Forms.TextBox
    Public WithEvents txtDSPReadSize As System.Windows.Forms.TextBox
    Public WithEvents txtDSPShortTimeout As System.Windows.Forms.TextBox
    Public WithEvents txtDSPLongTimeout As System.Windows.Forms.TextBox
    Public WithEvents txtLogLevel As System.Windows.Forms.TextBox
    Public WithEvents txtDXSTraceLevel As System.Windows.Forms.TextBox
    Public WithEvents txtDBSTraceLevel As System.Windows.Forms.TextBox
    Public WithEvents txtCADebugLevel As System.Windows.Forms.TextBox
    Public WithEvents txtAMMessageLevel As System.Windows.Forms.TextBox
    Public WithEvents txtCommandLine As System.Windows.Forms.TextBox
    Public WithEvents txtMMGLog As System.Windows.Forms.TextBox
    Public WithEvents txtFTLog As System.Windows.Forms.TextBox
    Public WithEvents labDSPReadSize As System.Windows.Forms.Label
    Public WithEvents labDSPWriteSize As System.Windows.Forms.Label
    Public WithEvents labDSPShortTimeout As System.Windows.Forms.Label
    Public WithEvents labDSPLongTimeout As System.Windows.Forms.Label
    Public WithEvents labMMGLog As System.Windows.Forms.Label
    Public WithEvents labFTLog As System.Windows.Forms.Label
    Public WithEvents labDXSTraceLevel As System.Windows.Forms.Label
    Public WithEvents labDBSTraceLevel As System.Windows.Forms.Label
    Public WithEvents labLogLevel As System.Windows.Forms.Label
    Public WithEvents labCADebugLevel As System.Windows.Forms.Label
    Public WithEvents labAMMessageLevel As System.Windows.Forms.Label
    Public WithEvents labCommandLine As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Control))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxAutoRun = New System.Windows.Forms.CheckBox()
        Me.chkFastStartup = New System.Windows.Forms.CheckBox()
        Me.chkDisableUpdates = New System.Windows.Forms.CheckBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mnuWorkstation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdApply = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox()
        Me.cmbAdapter = New System.Windows.Forms.ComboBox()
        Me.textBoxHostName = New System.Windows.Forms.TextBox()
        Me.labelHostName = New System.Windows.Forms.Label()
        Me.txtInstallFile = New System.Windows.Forms.TextBox()
        Me.chkAdvanced = New System.Windows.Forms.CheckBox()
        Me.txtRealm = New System.Windows.Forms.TextBox()
        Me.txtServerDrivePaths = New System.Windows.Forms.TextBox()
        Me.txtDirectory = New System.Windows.Forms.TextBox()
        Me.cmbLanguage = New System.Windows.Forms.ComboBox()
        Me._txtBroadcastAddress_0 = New System.Windows.Forms.TextBox()
        Me._txtBroadcastAddress_1 = New System.Windows.Forms.TextBox()
        Me._txtBroadcastAddress_2 = New System.Windows.Forms.TextBox()
        Me._txtBroadcastAddress_3 = New System.Windows.Forms.TextBox()
        Me._txtSubnetMask_0 = New System.Windows.Forms.TextBox()
        Me._txtSubnetMask_1 = New System.Windows.Forms.TextBox()
        Me._txtSubnetMask_2 = New System.Windows.Forms.TextBox()
        Me._txtSubnetMask_3 = New System.Windows.Forms.TextBox()
        Me.labInstallFile = New System.Windows.Forms.Label()
        Me.labAdapter = New System.Windows.Forms.Label()
        Me.labBroadcastAddress = New System.Windows.Forms.Label()
        Me.labDefaultLanguage = New System.Windows.Forms.Label()
        Me.labDirectory = New System.Windows.Forms.Label()
        Me.labServerDrivePaths = New System.Windows.Forms.Label()
        Me.labRealm = New System.Windows.Forms.Label()
        Me.labSubnetMask = New System.Windows.Forms.Label()
        Me._labDot_0 = New System.Windows.Forms.Label()
        Me._labDot_1 = New System.Windows.Forms.Label()
        Me._labDot_2 = New System.Windows.Forms.Label()
        Me._labDot_3 = New System.Windows.Forms.Label()
        Me._labDot_4 = New System.Windows.Forms.Label()
        Me._labDot_5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTraceLogging = New System.Windows.Forms.CheckBox()
        Me.txtDSPWriteSize = New System.Windows.Forms.TextBox()
        Me.txtDSPReadSize = New System.Windows.Forms.TextBox()
        Me.txtDSPShortTimeout = New System.Windows.Forms.TextBox()
        Me.txtDSPLongTimeout = New System.Windows.Forms.TextBox()
        Me.txtLogLevel = New System.Windows.Forms.TextBox()
        Me.txtDXSTraceLevel = New System.Windows.Forms.TextBox()
        Me.txtDBSTraceLevel = New System.Windows.Forms.TextBox()
        Me.txtCADebugLevel = New System.Windows.Forms.TextBox()
        Me.txtAMMessageLevel = New System.Windows.Forms.TextBox()
        Me.txtCommandLine = New System.Windows.Forms.TextBox()
        Me.txtMMGLog = New System.Windows.Forms.TextBox()
        Me.txtFTLog = New System.Windows.Forms.TextBox()
        Me.labDSPReadSize = New System.Windows.Forms.Label()
        Me.labDSPWriteSize = New System.Windows.Forms.Label()
        Me.labDSPShortTimeout = New System.Windows.Forms.Label()
        Me.labDSPLongTimeout = New System.Windows.Forms.Label()
        Me.labMMGLog = New System.Windows.Forms.Label()
        Me.labFTLog = New System.Windows.Forms.Label()
        Me.labDXSTraceLevel = New System.Windows.Forms.Label()
        Me.labDBSTraceLevel = New System.Windows.Forms.Label()
        Me.labLogLevel = New System.Windows.Forms.Label()
        Me.labCADebugLevel = New System.Windows.Forms.Label()
        Me.labAMMessageLevel = New System.Windows.Forms.Label()
        Me.labCommandLine = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxOptions.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBoxAutoRun
        '
        Me.CheckBoxAutoRun.AutoSize = True
        Me.CheckBoxAutoRun.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxAutoRun.Location = New System.Drawing.Point(6, 80)
        Me.CheckBoxAutoRun.Name = "CheckBoxAutoRun"
        Me.CheckBoxAutoRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckBoxAutoRun.Size = New System.Drawing.Size(154, 18)
        Me.CheckBoxAutoRun.TabIndex = 2
        Me.CheckBoxAutoRun.Text = "&Run Starter Edtion at Login"
        Me.ToolTip1.SetToolTip(Me.CheckBoxAutoRun, "Check to have Starter Edition start when logging in")
        '
        'chkFastStartup
        '
        Me.chkFastStartup.AutoSize = True
        Me.chkFastStartup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFastStartup.Location = New System.Drawing.Point(6, 52)
        Me.chkFastStartup.Name = "chkFastStartup"
        Me.chkFastStartup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkFastStartup.Size = New System.Drawing.Size(85, 18)
        Me.chkFastStartup.TabIndex = 1
        Me.chkFastStartup.Text = "&Fast Startup"
        Me.ToolTip1.SetToolTip(Me.chkFastStartup, "Check to speed software startup")
        '
        'chkDisableUpdates
        '
        Me.chkDisableUpdates.AutoSize = True
        Me.chkDisableUpdates.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisableUpdates.Location = New System.Drawing.Point(6, 24)
        Me.chkDisableUpdates.Name = "chkDisableUpdates"
        Me.chkDisableUpdates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDisableUpdates.Size = New System.Drawing.Size(153, 18)
        Me.chkDisableUpdates.TabIndex = 0
        Me.chkDisableUpdates.Text = "Di&sable Software Updates"
        Me.ToolTip1.SetToolTip(Me.chkDisableUpdates, "Check to prevent software from self updating")
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWorkstation, Me.mnuEmail, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(280, 24)
        Me.MainMenu1.TabIndex = 2
        '
        'mnuWorkstation
        '
        Me.mnuWorkstation.Name = "mnuWorkstation"
        Me.mnuWorkstation.Size = New System.Drawing.Size(83, 20)
        Me.mnuWorkstation.Text = "&Workstation"
        '
        'mnuEmail
        '
        Me.mnuEmail.Name = "mnuEmail"
        Me.mnuEmail.Size = New System.Drawing.Size(48, 20)
        Me.mnuEmail.Text = "&Email"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        'cmdCancel
        '
        Me.cmdCancel.CausesValidation = False
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(200, 573)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(73, 25)
        Me.cmdCancel.TabIndex = 1
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdApply
        '
        Me.cmdApply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApply.Location = New System.Drawing.Point(120, 573)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdApply.Size = New System.Drawing.Size(73, 25)
        Me.cmdApply.TabIndex = 0
        Me.cmdApply.Text = "&Apply"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(8, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(265, 539)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBoxOptions)
        Me.TabPage1.Controls.Add(Me.cmbAdapter)
        Me.TabPage1.Controls.Add(Me.textBoxHostName)
        Me.TabPage1.Controls.Add(Me.labelHostName)
        Me.TabPage1.Controls.Add(Me.txtInstallFile)
        Me.TabPage1.Controls.Add(Me.chkAdvanced)
        Me.TabPage1.Controls.Add(Me.txtRealm)
        Me.TabPage1.Controls.Add(Me.txtServerDrivePaths)
        Me.TabPage1.Controls.Add(Me.txtDirectory)
        Me.TabPage1.Controls.Add(Me.cmbLanguage)
        Me.TabPage1.Controls.Add(Me._txtBroadcastAddress_0)
        Me.TabPage1.Controls.Add(Me._txtBroadcastAddress_1)
        Me.TabPage1.Controls.Add(Me._txtBroadcastAddress_2)
        Me.TabPage1.Controls.Add(Me._txtBroadcastAddress_3)
        Me.TabPage1.Controls.Add(Me._txtSubnetMask_0)
        Me.TabPage1.Controls.Add(Me._txtSubnetMask_1)
        Me.TabPage1.Controls.Add(Me._txtSubnetMask_2)
        Me.TabPage1.Controls.Add(Me._txtSubnetMask_3)
        Me.TabPage1.Controls.Add(Me.labInstallFile)
        Me.TabPage1.Controls.Add(Me.labAdapter)
        Me.TabPage1.Controls.Add(Me.labBroadcastAddress)
        Me.TabPage1.Controls.Add(Me.labDefaultLanguage)
        Me.TabPage1.Controls.Add(Me.labDirectory)
        Me.TabPage1.Controls.Add(Me.labServerDrivePaths)
        Me.TabPage1.Controls.Add(Me.labRealm)
        Me.TabPage1.Controls.Add(Me.labSubnetMask)
        Me.TabPage1.Controls.Add(Me._labDot_0)
        Me.TabPage1.Controls.Add(Me._labDot_1)
        Me.TabPage1.Controls.Add(Me._labDot_2)
        Me.TabPage1.Controls.Add(Me._labDot_3)
        Me.TabPage1.Controls.Add(Me._labDot_4)
        Me.TabPage1.Controls.Add(Me._labDot_5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(257, 512)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Server Settings"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBoxOptions
        '
        Me.GroupBoxOptions.Controls.Add(Me.CheckBoxAutoRun)
        Me.GroupBoxOptions.Controls.Add(Me.chkFastStartup)
        Me.GroupBoxOptions.Controls.Add(Me.chkDisableUpdates)
        Me.GroupBoxOptions.Location = New System.Drawing.Point(12, 255)
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.Size = New System.Drawing.Size(231, 111)
        Me.GroupBoxOptions.TabIndex = 140
        Me.GroupBoxOptions.TabStop = False
        Me.GroupBoxOptions.Text = "Options"
        '
        'cmbAdapter
        '
        Me.cmbAdapter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAdapter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAdapter.Location = New System.Drawing.Point(122, 170)
        Me.cmbAdapter.Name = "cmbAdapter"
        Me.cmbAdapter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbAdapter.Size = New System.Drawing.Size(121, 22)
        Me.cmbAdapter.TabIndex = 12
        '
        'textBoxHostName
        '
        Me.textBoxHostName.AcceptsReturn = True
        Me.textBoxHostName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.textBoxHostName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxHostName.Location = New System.Drawing.Point(122, 218)
        Me.textBoxHostName.MaxLength = 0
        Me.textBoxHostName.Name = "textBoxHostName"
        Me.textBoxHostName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.textBoxHostName.Size = New System.Drawing.Size(121, 20)
        Me.textBoxHostName.TabIndex = 14
        '
        'labelHostName
        '
        Me.labelHostName.AutoSize = True
        Me.labelHostName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelHostName.Location = New System.Drawing.Point(9, 221)
        Me.labelHostName.Name = "labelHostName"
        Me.labelHostName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labelHostName.Size = New System.Drawing.Size(62, 14)
        Me.labelHostName.TabIndex = 22
        Me.labelHostName.Text = "Host Name:"
        '
        'txtInstallFile
        '
        Me.txtInstallFile.AcceptsReturn = True
        Me.txtInstallFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInstallFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstallFile.Location = New System.Drawing.Point(122, 194)
        Me.txtInstallFile.MaxLength = 0
        Me.txtInstallFile.Name = "txtInstallFile"
        Me.txtInstallFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInstallFile.Size = New System.Drawing.Size(121, 20)
        Me.txtInstallFile.TabIndex = 13
        '
        'chkAdvanced
        '
        Me.chkAdvanced.AutoSize = True
        Me.chkAdvanced.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdvanced.Location = New System.Drawing.Point(13, 467)
        Me.chkAdvanced.Name = "chkAdvanced"
        Me.chkAdvanced.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAdvanced.Size = New System.Drawing.Size(76, 18)
        Me.chkAdvanced.TabIndex = 15
        Me.chkAdvanced.Text = "A&dvanced"
        '
        'txtRealm
        '
        Me.txtRealm.AcceptsReturn = True
        Me.txtRealm.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRealm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRealm.Location = New System.Drawing.Point(122, 122)
        Me.txtRealm.MaxLength = 5
        Me.txtRealm.Name = "txtRealm"
        Me.txtRealm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRealm.Size = New System.Drawing.Size(37, 20)
        Me.txtRealm.TabIndex = 7
        '
        'txtServerDrivePaths
        '
        Me.txtServerDrivePaths.AcceptsReturn = True
        Me.txtServerDrivePaths.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtServerDrivePaths.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServerDrivePaths.Location = New System.Drawing.Point(122, 98)
        Me.txtServerDrivePaths.MaxLength = 255
        Me.txtServerDrivePaths.Name = "txtServerDrivePaths"
        Me.txtServerDrivePaths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtServerDrivePaths.Size = New System.Drawing.Size(121, 20)
        Me.txtServerDrivePaths.TabIndex = 6
        '
        'txtDirectory
        '
        Me.txtDirectory.AcceptsReturn = True
        Me.txtDirectory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDirectory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDirectory.Location = New System.Drawing.Point(122, 74)
        Me.txtDirectory.MaxLength = 0
        Me.txtDirectory.Name = "txtDirectory"
        Me.txtDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDirectory.Size = New System.Drawing.Size(121, 20)
        Me.txtDirectory.TabIndex = 5
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLanguage.Items.AddRange(New Object() {"ENGLISH", "SPANISH", "FRENCH", "GERMAN", "KOREAN", "JAPANESE"})
        Me.cmbLanguage.Location = New System.Drawing.Point(122, 50)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbLanguage.Size = New System.Drawing.Size(121, 22)
        Me.cmbLanguage.TabIndex = 4
        '
        '_txtBroadcastAddress_0
        '
        Me._txtBroadcastAddress_0.AcceptsReturn = True
        Me._txtBroadcastAddress_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBroadcastAddress_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBroadcastAddress_0.Location = New System.Drawing.Point(122, 26)
        Me._txtBroadcastAddress_0.MaxLength = 3
        Me._txtBroadcastAddress_0.Name = "_txtBroadcastAddress_0"
        Me._txtBroadcastAddress_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBroadcastAddress_0.Size = New System.Drawing.Size(25, 20)
        Me._txtBroadcastAddress_0.TabIndex = 0
        '
        '_txtBroadcastAddress_1
        '
        Me._txtBroadcastAddress_1.AcceptsReturn = True
        Me._txtBroadcastAddress_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBroadcastAddress_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBroadcastAddress_1.Location = New System.Drawing.Point(154, 26)
        Me._txtBroadcastAddress_1.MaxLength = 3
        Me._txtBroadcastAddress_1.Name = "_txtBroadcastAddress_1"
        Me._txtBroadcastAddress_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBroadcastAddress_1.Size = New System.Drawing.Size(25, 20)
        Me._txtBroadcastAddress_1.TabIndex = 1
        '
        '_txtBroadcastAddress_2
        '
        Me._txtBroadcastAddress_2.AcceptsReturn = True
        Me._txtBroadcastAddress_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBroadcastAddress_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBroadcastAddress_2.Location = New System.Drawing.Point(186, 26)
        Me._txtBroadcastAddress_2.MaxLength = 3
        Me._txtBroadcastAddress_2.Name = "_txtBroadcastAddress_2"
        Me._txtBroadcastAddress_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBroadcastAddress_2.Size = New System.Drawing.Size(25, 20)
        Me._txtBroadcastAddress_2.TabIndex = 2
        '
        '_txtBroadcastAddress_3
        '
        Me._txtBroadcastAddress_3.AcceptsReturn = True
        Me._txtBroadcastAddress_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtBroadcastAddress_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtBroadcastAddress_3.Location = New System.Drawing.Point(218, 26)
        Me._txtBroadcastAddress_3.MaxLength = 3
        Me._txtBroadcastAddress_3.Name = "_txtBroadcastAddress_3"
        Me._txtBroadcastAddress_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtBroadcastAddress_3.Size = New System.Drawing.Size(25, 20)
        Me._txtBroadcastAddress_3.TabIndex = 3
        '
        '_txtSubnetMask_0
        '
        Me._txtSubnetMask_0.AcceptsReturn = True
        Me._txtSubnetMask_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSubnetMask_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSubnetMask_0.Location = New System.Drawing.Point(122, 146)
        Me._txtSubnetMask_0.MaxLength = 3
        Me._txtSubnetMask_0.Name = "_txtSubnetMask_0"
        Me._txtSubnetMask_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSubnetMask_0.Size = New System.Drawing.Size(25, 20)
        Me._txtSubnetMask_0.TabIndex = 8
        '
        '_txtSubnetMask_1
        '
        Me._txtSubnetMask_1.AcceptsReturn = True
        Me._txtSubnetMask_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSubnetMask_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSubnetMask_1.Location = New System.Drawing.Point(154, 146)
        Me._txtSubnetMask_1.MaxLength = 3
        Me._txtSubnetMask_1.Name = "_txtSubnetMask_1"
        Me._txtSubnetMask_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSubnetMask_1.Size = New System.Drawing.Size(25, 20)
        Me._txtSubnetMask_1.TabIndex = 9
        '
        '_txtSubnetMask_2
        '
        Me._txtSubnetMask_2.AcceptsReturn = True
        Me._txtSubnetMask_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSubnetMask_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSubnetMask_2.Location = New System.Drawing.Point(186, 146)
        Me._txtSubnetMask_2.MaxLength = 3
        Me._txtSubnetMask_2.Name = "_txtSubnetMask_2"
        Me._txtSubnetMask_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSubnetMask_2.Size = New System.Drawing.Size(25, 20)
        Me._txtSubnetMask_2.TabIndex = 10
        '
        '_txtSubnetMask_3
        '
        Me._txtSubnetMask_3.AcceptsReturn = True
        Me._txtSubnetMask_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtSubnetMask_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtSubnetMask_3.Location = New System.Drawing.Point(218, 146)
        Me._txtSubnetMask_3.MaxLength = 3
        Me._txtSubnetMask_3.Name = "_txtSubnetMask_3"
        Me._txtSubnetMask_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtSubnetMask_3.Size = New System.Drawing.Size(25, 20)
        Me._txtSubnetMask_3.TabIndex = 11
        '
        'labInstallFile
        '
        Me.labInstallFile.AutoSize = True
        Me.labInstallFile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstallFile.Location = New System.Drawing.Point(10, 197)
        Me.labInstallFile.Name = "labInstallFile"
        Me.labInstallFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labInstallFile.Size = New System.Drawing.Size(56, 14)
        Me.labInstallFile.TabIndex = 20
        Me.labInstallFile.Text = "Install File:"
        '
        'labAdapter
        '
        Me.labAdapter.AutoSize = True
        Me.labAdapter.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAdapter.Location = New System.Drawing.Point(10, 173)
        Me.labAdapter.Name = "labAdapter"
        Me.labAdapter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labAdapter.Size = New System.Drawing.Size(49, 14)
        Me.labAdapter.TabIndex = 18
        Me.labAdapter.Text = "Adapter:"
        '
        'labBroadcastAddress
        '
        Me.labBroadcastAddress.AutoSize = True
        Me.labBroadcastAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBroadcastAddress.Location = New System.Drawing.Point(9, 30)
        Me.labBroadcastAddress.Name = "labBroadcastAddress"
        Me.labBroadcastAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labBroadcastAddress.Size = New System.Drawing.Size(104, 14)
        Me.labBroadcastAddress.TabIndex = 0
        Me.labBroadcastAddress.Text = "Broadcast Address:"
        '
        'labDefaultLanguage
        '
        Me.labDefaultLanguage.AutoSize = True
        Me.labDefaultLanguage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDefaultLanguage.Location = New System.Drawing.Point(9, 53)
        Me.labDefaultLanguage.Name = "labDefaultLanguage"
        Me.labDefaultLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDefaultLanguage.Size = New System.Drawing.Size(95, 14)
        Me.labDefaultLanguage.TabIndex = 5
        Me.labDefaultLanguage.Text = "Default Language:"
        '
        'labDirectory
        '
        Me.labDirectory.AutoSize = True
        Me.labDirectory.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDirectory.Location = New System.Drawing.Point(10, 77)
        Me.labDirectory.Name = "labDirectory"
        Me.labDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDirectory.Size = New System.Drawing.Size(54, 14)
        Me.labDirectory.TabIndex = 7
        Me.labDirectory.Text = "Directory:"
        '
        'labServerDrivePaths
        '
        Me.labServerDrivePaths.AutoSize = True
        Me.labServerDrivePaths.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labServerDrivePaths.Location = New System.Drawing.Point(9, 101)
        Me.labServerDrivePaths.Name = "labServerDrivePaths"
        Me.labServerDrivePaths.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labServerDrivePaths.Size = New System.Drawing.Size(101, 14)
        Me.labServerDrivePaths.TabIndex = 9
        Me.labServerDrivePaths.Text = "Server Drive Paths:"
        '
        'labRealm
        '
        Me.labRealm.AutoSize = True
        Me.labRealm.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRealm.Location = New System.Drawing.Point(9, 125)
        Me.labRealm.Name = "labRealm"
        Me.labRealm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labRealm.Size = New System.Drawing.Size(39, 14)
        Me.labRealm.TabIndex = 11
        Me.labRealm.Text = "Realm:"
        '
        'labSubnetMask
        '
        Me.labSubnetMask.AutoSize = True
        Me.labSubnetMask.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSubnetMask.Location = New System.Drawing.Point(9, 149)
        Me.labSubnetMask.Name = "labSubnetMask"
        Me.labSubnetMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labSubnetMask.Size = New System.Drawing.Size(72, 14)
        Me.labSubnetMask.TabIndex = 13
        Me.labSubnetMask.Text = "Subnet Mask:"
        '
        '_labDot_0
        '
        Me._labDot_0.AutoSize = True
        Me._labDot_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_0.Location = New System.Drawing.Point(146, 30)
        Me._labDot_0.Name = "_labDot_0"
        Me._labDot_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_0.Size = New System.Drawing.Size(10, 14)
        Me._labDot_0.TabIndex = 139
        Me._labDot_0.Text = "."
        '
        '_labDot_1
        '
        Me._labDot_1.AutoSize = True
        Me._labDot_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_1.Location = New System.Drawing.Point(178, 30)
        Me._labDot_1.Name = "_labDot_1"
        Me._labDot_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_1.Size = New System.Drawing.Size(10, 14)
        Me._labDot_1.TabIndex = 138
        Me._labDot_1.Text = "."
        '
        '_labDot_2
        '
        Me._labDot_2.AutoSize = True
        Me._labDot_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_2.Location = New System.Drawing.Point(210, 30)
        Me._labDot_2.Name = "_labDot_2"
        Me._labDot_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_2.Size = New System.Drawing.Size(10, 14)
        Me._labDot_2.TabIndex = 137
        Me._labDot_2.Text = "."
        '
        '_labDot_3
        '
        Me._labDot_3.AutoSize = True
        Me._labDot_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_3.Location = New System.Drawing.Point(146, 150)
        Me._labDot_3.Name = "_labDot_3"
        Me._labDot_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_3.Size = New System.Drawing.Size(10, 14)
        Me._labDot_3.TabIndex = 136
        Me._labDot_3.Text = "."
        '
        '_labDot_4
        '
        Me._labDot_4.AutoSize = True
        Me._labDot_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_4.Location = New System.Drawing.Point(178, 150)
        Me._labDot_4.Name = "_labDot_4"
        Me._labDot_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_4.Size = New System.Drawing.Size(10, 14)
        Me._labDot_4.TabIndex = 135
        Me._labDot_4.Text = "."
        '
        '_labDot_5
        '
        Me._labDot_5.AutoSize = True
        Me._labDot_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._labDot_5.Location = New System.Drawing.Point(210, 150)
        Me._labDot_5.Name = "_labDot_5"
        Me._labDot_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._labDot_5.Size = New System.Drawing.Size(10, 14)
        Me._labDot_5.TabIndex = 134
        Me._labDot_5.Text = "."
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.chkTraceLogging)
        Me.TabPage2.Controls.Add(Me.txtDSPWriteSize)
        Me.TabPage2.Controls.Add(Me.txtDSPReadSize)
        Me.TabPage2.Controls.Add(Me.txtDSPShortTimeout)
        Me.TabPage2.Controls.Add(Me.txtDSPLongTimeout)
        Me.TabPage2.Controls.Add(Me.txtLogLevel)
        Me.TabPage2.Controls.Add(Me.txtDXSTraceLevel)
        Me.TabPage2.Controls.Add(Me.txtDBSTraceLevel)
        Me.TabPage2.Controls.Add(Me.txtCADebugLevel)
        Me.TabPage2.Controls.Add(Me.txtAMMessageLevel)
        Me.TabPage2.Controls.Add(Me.txtCommandLine)
        Me.TabPage2.Controls.Add(Me.txtMMGLog)
        Me.TabPage2.Controls.Add(Me.txtFTLog)
        Me.TabPage2.Controls.Add(Me.labDSPReadSize)
        Me.TabPage2.Controls.Add(Me.labDSPWriteSize)
        Me.TabPage2.Controls.Add(Me.labDSPShortTimeout)
        Me.TabPage2.Controls.Add(Me.labDSPLongTimeout)
        Me.TabPage2.Controls.Add(Me.labMMGLog)
        Me.TabPage2.Controls.Add(Me.labFTLog)
        Me.TabPage2.Controls.Add(Me.labDXSTraceLevel)
        Me.TabPage2.Controls.Add(Me.labDBSTraceLevel)
        Me.TabPage2.Controls.Add(Me.labLogLevel)
        Me.TabPage2.Controls.Add(Me.labCADebugLevel)
        Me.TabPage2.Controls.Add(Me.labAMMessageLevel)
        Me.TabPage2.Controls.Add(Me.labCommandLine)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(257, 512)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tuning and Diagnostic Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(9, 402)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(255, 32)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "WARNING: Changing these settings may adversely affect the operation of Zalviren Star" & _
    "ter Edition."
        '
        'chkTraceLogging
        '
        Me.chkTraceLogging.AutoSize = True
        Me.chkTraceLogging.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTraceLogging.Location = New System.Drawing.Point(12, 360)
        Me.chkTraceLogging.Name = "chkTraceLogging"
        Me.chkTraceLogging.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTraceLogging.Size = New System.Drawing.Size(130, 18)
        Me.chkTraceLogging.TabIndex = 26
        Me.chkTraceLogging.Text = "Enable Trace &Logging"
        '
        'txtDSPWriteSize
        '
        Me.txtDSPWriteSize.AcceptsReturn = True
        Me.txtDSPWriteSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDSPWriteSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDSPWriteSize.Location = New System.Drawing.Point(122, 50)
        Me.txtDSPWriteSize.MaxLength = 0
        Me.txtDSPWriteSize.Name = "txtDSPWriteSize"
        Me.txtDSPWriteSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDSPWriteSize.Size = New System.Drawing.Size(121, 20)
        Me.txtDSPWriteSize.TabIndex = 3
        '
        'txtDSPReadSize
        '
        Me.txtDSPReadSize.AcceptsReturn = True
        Me.txtDSPReadSize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDSPReadSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDSPReadSize.Location = New System.Drawing.Point(122, 26)
        Me.txtDSPReadSize.MaxLength = 0
        Me.txtDSPReadSize.Name = "txtDSPReadSize"
        Me.txtDSPReadSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDSPReadSize.Size = New System.Drawing.Size(121, 20)
        Me.txtDSPReadSize.TabIndex = 1
        '
        'txtDSPShortTimeout
        '
        Me.txtDSPShortTimeout.AcceptsReturn = True
        Me.txtDSPShortTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDSPShortTimeout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDSPShortTimeout.Location = New System.Drawing.Point(122, 74)
        Me.txtDSPShortTimeout.MaxLength = 0
        Me.txtDSPShortTimeout.Name = "txtDSPShortTimeout"
        Me.txtDSPShortTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDSPShortTimeout.Size = New System.Drawing.Size(121, 20)
        Me.txtDSPShortTimeout.TabIndex = 5
        '
        'txtDSPLongTimeout
        '
        Me.txtDSPLongTimeout.AcceptsReturn = True
        Me.txtDSPLongTimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDSPLongTimeout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDSPLongTimeout.Location = New System.Drawing.Point(122, 98)
        Me.txtDSPLongTimeout.MaxLength = 0
        Me.txtDSPLongTimeout.Name = "txtDSPLongTimeout"
        Me.txtDSPLongTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDSPLongTimeout.Size = New System.Drawing.Size(121, 20)
        Me.txtDSPLongTimeout.TabIndex = 7
        '
        'txtLogLevel
        '
        Me.txtLogLevel.AcceptsReturn = True
        Me.txtLogLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLogLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLogLevel.Location = New System.Drawing.Point(122, 266)
        Me.txtLogLevel.MaxLength = 0
        Me.txtLogLevel.Name = "txtLogLevel"
        Me.txtLogLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLogLevel.Size = New System.Drawing.Size(121, 20)
        Me.txtLogLevel.TabIndex = 21
        '
        'txtDXSTraceLevel
        '
        Me.txtDXSTraceLevel.AcceptsReturn = True
        Me.txtDXSTraceLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDXSTraceLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDXSTraceLevel.Location = New System.Drawing.Point(122, 218)
        Me.txtDXSTraceLevel.MaxLength = 0
        Me.txtDXSTraceLevel.Name = "txtDXSTraceLevel"
        Me.txtDXSTraceLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDXSTraceLevel.Size = New System.Drawing.Size(121, 20)
        Me.txtDXSTraceLevel.TabIndex = 17
        '
        'txtDBSTraceLevel
        '
        Me.txtDBSTraceLevel.AcceptsReturn = True
        Me.txtDBSTraceLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDBSTraceLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDBSTraceLevel.Location = New System.Drawing.Point(122, 194)
        Me.txtDBSTraceLevel.MaxLength = 0
        Me.txtDBSTraceLevel.Name = "txtDBSTraceLevel"
        Me.txtDBSTraceLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDBSTraceLevel.Size = New System.Drawing.Size(121, 20)
        Me.txtDBSTraceLevel.TabIndex = 15
        '
        'txtCADebugLevel
        '
        Me.txtCADebugLevel.AcceptsReturn = True
        Me.txtCADebugLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCADebugLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCADebugLevel.Location = New System.Drawing.Point(122, 170)
        Me.txtCADebugLevel.MaxLength = 0
        Me.txtCADebugLevel.Name = "txtCADebugLevel"
        Me.txtCADebugLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCADebugLevel.Size = New System.Drawing.Size(121, 20)
        Me.txtCADebugLevel.TabIndex = 13
        '
        'txtAMMessageLevel
        '
        Me.txtAMMessageLevel.AcceptsReturn = True
        Me.txtAMMessageLevel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAMMessageLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAMMessageLevel.Location = New System.Drawing.Point(122, 146)
        Me.txtAMMessageLevel.MaxLength = 0
        Me.txtAMMessageLevel.Name = "txtAMMessageLevel"
        Me.txtAMMessageLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAMMessageLevel.Size = New System.Drawing.Size(121, 20)
        Me.txtAMMessageLevel.TabIndex = 11
        '
        'txtCommandLine
        '
        Me.txtCommandLine.AcceptsReturn = True
        Me.txtCommandLine.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCommandLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCommandLine.Location = New System.Drawing.Point(122, 122)
        Me.txtCommandLine.MaxLength = 0
        Me.txtCommandLine.Name = "txtCommandLine"
        Me.txtCommandLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCommandLine.Size = New System.Drawing.Size(121, 20)
        Me.txtCommandLine.TabIndex = 9
        '
        'txtMMGLog
        '
        Me.txtMMGLog.AcceptsReturn = True
        Me.txtMMGLog.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMMGLog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMMGLog.Location = New System.Drawing.Point(122, 290)
        Me.txtMMGLog.MaxLength = 0
        Me.txtMMGLog.Name = "txtMMGLog"
        Me.txtMMGLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMMGLog.Size = New System.Drawing.Size(121, 20)
        Me.txtMMGLog.TabIndex = 23
        '
        'txtFTLog
        '
        Me.txtFTLog.AcceptsReturn = True
        Me.txtFTLog.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFTLog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFTLog.Location = New System.Drawing.Point(122, 242)
        Me.txtFTLog.MaxLength = 0
        Me.txtFTLog.Name = "txtFTLog"
        Me.txtFTLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFTLog.Size = New System.Drawing.Size(121, 20)
        Me.txtFTLog.TabIndex = 19
        '
        'labDSPReadSize
        '
        Me.labDSPReadSize.AutoSize = True
        Me.labDSPReadSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDSPReadSize.Location = New System.Drawing.Point(9, 29)
        Me.labDSPReadSize.Name = "labDSPReadSize"
        Me.labDSPReadSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDSPReadSize.Size = New System.Drawing.Size(82, 14)
        Me.labDSPReadSize.TabIndex = 0
        Me.labDSPReadSize.Text = "DSP Read Size:"
        '
        'labDSPWriteSize
        '
        Me.labDSPWriteSize.AutoSize = True
        Me.labDSPWriteSize.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDSPWriteSize.Location = New System.Drawing.Point(9, 53)
        Me.labDSPWriteSize.Name = "labDSPWriteSize"
        Me.labDSPWriteSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDSPWriteSize.Size = New System.Drawing.Size(82, 14)
        Me.labDSPWriteSize.TabIndex = 2
        Me.labDSPWriteSize.Text = "DSP Write Size:"
        '
        'labDSPShortTimeout
        '
        Me.labDSPShortTimeout.AutoSize = True
        Me.labDSPShortTimeout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDSPShortTimeout.Location = New System.Drawing.Point(9, 77)
        Me.labDSPShortTimeout.Name = "labDSPShortTimeout"
        Me.labDSPShortTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDSPShortTimeout.Size = New System.Drawing.Size(99, 14)
        Me.labDSPShortTimeout.TabIndex = 4
        Me.labDSPShortTimeout.Text = "DSP Short Timeout:"
        '
        'labDSPLongTimeout
        '
        Me.labDSPLongTimeout.AutoSize = True
        Me.labDSPLongTimeout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDSPLongTimeout.Location = New System.Drawing.Point(9, 101)
        Me.labDSPLongTimeout.Name = "labDSPLongTimeout"
        Me.labDSPLongTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDSPLongTimeout.Size = New System.Drawing.Size(97, 14)
        Me.labDSPLongTimeout.TabIndex = 6
        Me.labDSPLongTimeout.Text = "DSP Long Timeout:"
        '
        'labMMGLog
        '
        Me.labMMGLog.AutoSize = True
        Me.labMMGLog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labMMGLog.Location = New System.Drawing.Point(9, 293)
        Me.labMMGLog.Name = "labMMGLog"
        Me.labMMGLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labMMGLog.Size = New System.Drawing.Size(55, 14)
        Me.labMMGLog.TabIndex = 22
        Me.labMMGLog.Text = "MMG Log:"
        '
        'labFTLog
        '
        Me.labFTLog.AutoSize = True
        Me.labFTLog.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labFTLog.Location = New System.Drawing.Point(9, 245)
        Me.labFTLog.Name = "labFTLog"
        Me.labFTLog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labFTLog.Size = New System.Drawing.Size(43, 14)
        Me.labFTLog.TabIndex = 18
        Me.labFTLog.Text = "FT Log:"
        '
        'labDXSTraceLevel
        '
        Me.labDXSTraceLevel.AutoSize = True
        Me.labDXSTraceLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDXSTraceLevel.Location = New System.Drawing.Point(9, 221)
        Me.labDXSTraceLevel.Name = "labDXSTraceLevel"
        Me.labDXSTraceLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDXSTraceLevel.Size = New System.Drawing.Size(91, 14)
        Me.labDXSTraceLevel.TabIndex = 16
        Me.labDXSTraceLevel.Text = "DXS Trace Level:"
        '
        'labDBSTraceLevel
        '
        Me.labDBSTraceLevel.AutoSize = True
        Me.labDBSTraceLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDBSTraceLevel.Location = New System.Drawing.Point(9, 197)
        Me.labDBSTraceLevel.Name = "labDBSTraceLevel"
        Me.labDBSTraceLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labDBSTraceLevel.Size = New System.Drawing.Size(91, 14)
        Me.labDBSTraceLevel.TabIndex = 14
        Me.labDBSTraceLevel.Text = "DBS Trace Level:"
        '
        'labLogLevel
        '
        Me.labLogLevel.AutoSize = True
        Me.labLogLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLogLevel.Location = New System.Drawing.Point(9, 269)
        Me.labLogLevel.Name = "labLogLevel"
        Me.labLogLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labLogLevel.Size = New System.Drawing.Size(57, 14)
        Me.labLogLevel.TabIndex = 20
        Me.labLogLevel.Text = "Log Level:"
        '
        'labCADebugLevel
        '
        Me.labCADebugLevel.AutoSize = True
        Me.labCADebugLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCADebugLevel.Location = New System.Drawing.Point(9, 173)
        Me.labCADebugLevel.Name = "labCADebugLevel"
        Me.labCADebugLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCADebugLevel.Size = New System.Drawing.Size(87, 14)
        Me.labCADebugLevel.TabIndex = 12
        Me.labCADebugLevel.Text = "CA Debug Level:"
        '
        'labAMMessageLevel
        '
        Me.labAMMessageLevel.AutoSize = True
        Me.labAMMessageLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAMMessageLevel.Location = New System.Drawing.Point(9, 149)
        Me.labAMMessageLevel.Name = "labAMMessageLevel"
        Me.labAMMessageLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labAMMessageLevel.Size = New System.Drawing.Size(102, 14)
        Me.labAMMessageLevel.TabIndex = 10
        Me.labAMMessageLevel.Text = "AM Message Level:"
        '
        'labCommandLine
        '
        Me.labCommandLine.AutoSize = True
        Me.labCommandLine.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labCommandLine.Location = New System.Drawing.Point(9, 125)
        Me.labCommandLine.Name = "labCommandLine"
        Me.labCommandLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.labCommandLine.Size = New System.Drawing.Size(73, 14)
        Me.labCommandLine.TabIndex = 8
        Me.labCommandLine.Text = "Core Options:"
        '
        'Control
        '
        Me.AcceptButton = Me.cmdApply
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(280, 607)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdApply)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 48)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Control"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents textBoxHostName As System.Windows.Forms.TextBox
    Public WithEvents labelHostName As System.Windows.Forms.Label
    Public WithEvents cmbAdapter As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBoxOptions As System.Windows.Forms.GroupBox
    Public WithEvents CheckBoxAutoRun As System.Windows.Forms.CheckBox
    Public WithEvents chkFastStartup As System.Windows.Forms.CheckBox
    Public WithEvents chkDisableUpdates As System.Windows.Forms.CheckBox
End Class
