' Implements a COM-creatable Windows Forms dialog that loads configuration values into controls,
' lets the user edit and validate them, and writes them back. A host sets the write-only mode
' properties and then calls ShowConfig, which runs DisplayConfigurationForm. That method checks
' administrator rights in admin mode, reads the configuration with QueryConfigurationData, fills
' the controls while bFormLoad is True, and shows the form modally. cmdApply_Click reruns the
' validators, copies control values back into the configuration variables, accumulates
' RestartRequired and calls UpdateConfigurationData. The restart flag becomes the integer
' ShowConfig returns, while keypress filters, Validating handlers and the focus-advancing octet
' boxes keep entries numeric and in range.
Imports Zalviren.TalteTro.moduleStarterEditionConfiguration
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Principal
Imports System.Text.RegularExpressions

''' <summary>
''' COM class identity and ProgId under which hosts create this object.
''' </summary>
<ComClass("a41cb4d9-d584-46d2-93b6-28ed5618bf42", InterfaceShadows:=False)> _
<System.Runtime.InteropServices.ProgId("TalteTro.Control")> _
Public Class Control

#Region "Declarations"
    ''' <summary>
    ''' Holds the diagnostic tab page while it is detached from TabControl1, so
    ''' chkAdvanced_CheckChanged can add the same page back; stays Nothing when diagnostic mode is
    ''' off at load.
    ''' </summary>
    Dim DiagnosticTab As TabPage = Nothing
    ''' <summary>
    ''' Set True by Apply after a successful save and by Cancel, so Control_FormClosing skips its
    ''' unsaved-changes prompt.
    ''' </summary>
    Dim OkayToExit As Boolean = False

    ''' <summary>
    ''' HRESULT values returned to the COM self-registration caller; zero means success.
    ''' </summary>
    Public Const S_OK As Integer = &H0
    Public Const SELFREG_E_TYPELIB As Long = &H80040200
    Public Const SELFREG_E_CLASS As Long = &H80040201

#End Region

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' EnableVisualStyles runs before InitializeComponent so the controls are created with themed
    ''' rendering.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        System.Windows.Forms.Application.EnableVisualStyles()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Mono closes a modal form as soon as DialogResult is set, before Click runs; the CancelButton's Click closes it instead.
        cmdCancel.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    ''' <summary>
    ''' Self-registration entry point that registers this assembly's COM types from the executing
    ''' file. SetCodeBase records the file path so COM can locate the assembly outside the global
    ''' assembly cache. Any exception is swallowed and reported as SELFREG_E_TYPELIB instead of
    ''' propagating to the caller.
    ''' </summary>
    Public Shared Function DllRegisterServer() As Integer
        Try

            Dim assembly As System.Reflection.Assembly
            assembly = System.Reflection.Assembly.LoadFile(System.Reflection.Assembly.GetExecutingAssembly.Location)

            Dim RegistrationServices As New System.Runtime.InteropServices.RegistrationServices
            RegistrationServices.RegisterAssembly(assembly, System.Runtime.InteropServices.AssemblyRegistrationFlags.SetCodeBase)

            Return S_OK

        Catch ex As Exception

            Return SELFREG_E_TYPELIB

        End Try
    End Function

    ''' <summary>
    ''' Mirror of DllRegisterServer that removes the registration; any failure likewise returns
    ''' SELFREG_E_TYPELIB.
    ''' </summary>
    Public Shared Function DllUnregisterServer() As Integer
        Try

            Dim assembly As System.Reflection.Assembly
            assembly = System.Reflection.Assembly.LoadFile(System.Reflection.Assembly.GetExecutingAssembly.Location)

            Dim RegistrationServices As New System.Runtime.InteropServices.RegistrationServices
            RegistrationServices.UnregisterAssembly(assembly)

            Return S_OK

        Catch ex As Exception

            Return SELFREG_E_TYPELIB

        End Try
    End Function

    ''' <summary>
    ''' COM-visible entry point. It returns 0 when no restart-relevant setting was saved, -1 (CInt
    ''' of True) when one was, or ERROR_ACCESS_DENIED when the form could not be shown.
    ''' </summary>
    Public Function ShowConfig() As Integer

        Return DisplayConfigurationForm()

    End Function

    Public WriteOnly Property DisableHostName() As Boolean
        Set(ByVal disable As Boolean)

            textBoxHostName.Enabled = disable

        End Set
    End Property

    ''' <summary>
    ''' Must be set before ShowConfig: DisplayConfigurationForm reads it to keep or drop the
    ''' diagnostic tab, and chkAdvanced_CheckChanged reads it on every toggle.
    ''' </summary>
    Public WriteOnly Property DiagnosticMode() As Boolean
        Set(ByVal diagmode As Boolean)

            bDiagnosticMode = diagmode

        End Set
    End Property

    ''' <summary>
    ''' Read by DisplayConfigurationForm before anything is loaded; when True, a user outside the
    ''' Windows Administrators role gets an error and the form is not shown.
    ''' </summary>
    Public WriteOnly Property AdminMode() As Boolean
        Set(ByVal admin As Boolean)

            bAdminMode = admin

        End Set
    End Property

#End Region

#Region "Menu and Control Events"
    Private Sub mnuWorkstation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWorkstation.Click

        Dim WorkstationSettings As New formWorkstationSettings

        ' Or keeps Apply enabled once any settings dialog has returned OK, so cancelling a later
        ' dialog doesn't disable it again. An enabled Apply button is also what makes closing the
        ' form ask about unsaved changes.
        cmdApply.Enabled = cmdApply.Enabled Or (WorkstationSettings.ShowDialog = Windows.Forms.DialogResult.OK)

    End Sub
    Sub mnuEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEmail.Click
        Dim SmtpSettings As New formSmtpSettings

        cmdApply.Enabled = cmdApply.Enabled Or (SmtpSettings.ShowDialog() = Windows.Forms.DialogResult.OK)

    End Sub
    Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click

        Dim About As New AboutBox1

        About.ShowDialog()

    End Sub
    ''' <summary>
    ''' Shows or hides the advanced fields to match the check box. The diagnostic tab is taken to be
    ''' index 1 of TabControl1. In diagnostic mode, checking adds the stored page back and
    ''' unchecking removes index 1, and the Count check makes a repeated uncheck harmless.
    ''' </summary>
    Private Sub chkAdvanced_CheckChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAdvanced.CheckedChanged

        'adapter control
        labAdapter.Visible = chkAdvanced.Checked
        cmbAdapter.Visible = chkAdvanced.Checked

        labInstallFile.Visible = chkAdvanced.Checked
        txtInstallFile.Visible = chkAdvanced.Checked

        labelHostName.Visible = chkAdvanced.Checked
        textBoxHostName.Visible = chkAdvanced.Checked

        GroupBoxOptions.Visible = chkAdvanced.Checked

        If bDiagnosticMode Then
            'diagnostic tab 
            If chkAdvanced.Checked Then
                'enable diagnostic tab
                If DiagnosticTab IsNot Nothing Then
                    TabControl1.TabPages.Add(DiagnosticTab)
                End If
            Else
                'disable diagnostic tab
                If TabControl1.TabPages.Count > 1 Then

                    TabControl1.TabPages.Remove(TabControl1.TabPages.Item(1))

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Runs the validators by hand rather than relying on focus changes, so fields the user never
    ''' visited are checked too. One CancelEventArgs is reused; each validator sets Cancel either
    ''' way, and the first True aborts the save with the form left open.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApply.Click

        Dim cancel As New System.ComponentModel.CancelEventArgs()
        Dim IPString As String

        ' validate all ip addresss data
        For Each ctrl As Object In TabPage1.Controls

            ' Names starting with "_txt" select the octet boxes, such as _txtBroadcastAddress_0,
            ' that IPAddress_Validating works on.
            If TypeOf ctrl Is TextBox Then

                With DirectCast(ctrl, TextBox)

                    If .Name.StartsWith("_txt") Then

                        IPAddress_Validating(ctrl, cancel)

                        If cancel.Cancel Then Return

                    End If

                End With

            End If

        Next

        'validate realm data
        txtRealm_Validating(sender, cancel)

        If cancel.Cancel Then Return

        ' The timeout and size boxes are visible only in advanced mode, so they are checked only
        ' then; their values are still saved below either way.
        If chkAdvanced.Checked Then

            txtDSPLongTimeout_Validating(sender, cancel)

            If cancel.Cancel Then Return

            txtDSPShortTimeout_Validating(sender, cancel)

            If cancel.Cancel Then Return

            txtDSPReadSize_Validating(sender, cancel)

            If cancel.Cancel Then Return

            txtDSPWriteSize_Validating(sender, cancel)

            If cancel.Cancel Then Return

        End If

        ' Save the configuration data
        'Broadcast Address--------------------------
        IPString = _txtBroadcastAddress_0.Text & "." & _txtBroadcastAddress_1.Text & "." & _txtBroadcastAddress_2.Text & "." & _txtBroadcastAddress_3.Text

        ' Four blank boxes join to "...", which is stored as empty. Any filled box keeps the
        ' dotted form, so 10, blank, blank, 5 gives "10...5".
        If IPString = "..." Then IPString = String.Empty

        ' RestartRequired is OR-accumulated. Only changes to the broadcast address, directory,
        ' server drive paths, realm, subnet mask and adapter set it; the other values are saved
        ' without affecting it.
        RestartRequired = RestartRequired Or (sBroadcastAddress <> IPString)

        sBroadcastAddress = IPString

        sLanguage = cmbLanguage.Text

        RestartRequired = RestartRequired Or (sDirectory <> txtDirectory.Text)

        sDirectory = txtDirectory.Text

        RestartRequired = RestartRequired Or (sServerDrivePaths <> txtServerDrivePaths.Text)

        sServerDrivePaths = txtServerDrivePaths.Text

        RestartRequired = RestartRequired Or (sRealm <> txtRealm.Text)

        sRealm = txtRealm.Text

        'Subnet Mask--------------------------------
        IPString = _txtSubnetMask_0.Text & "." & _txtSubnetMask_1.Text & "." & _txtSubnetMask_2.Text & "." & _txtSubnetMask_3.Text

        If IPString = "..." Then IPString = String.Empty

        RestartRequired = RestartRequired Or (sSubnetMask <> IPString)

        sSubnetMask = IPString

        sDspReadSize = txtDSPReadSize.Text
        sDspWriteSize = txtDSPWriteSize.Text
        sDspShortTimeout = txtDSPShortTimeout.Text
        sDspLongTimeout = txtDSPLongTimeout.Text

        ' Stored 1-based. For example, SelectedIndex 0 is saved as "1". With no selection (-1) the
        ' stored adapter is kept.
        If cmbAdapter.SelectedIndex <> -1 Then
            RestartRequired = RestartRequired Or (sAdapter <> (cmbAdapter.SelectedIndex + 1).ToString)

            sAdapter = (cmbAdapter.SelectedIndex + 1).ToString
        End If

        sInstallFile = txtInstallFile.Text

        sCommandLine = txtCommandLine.Text
        sAmMessageLevel = txtAMMessageLevel.Text
        sCaDebugLevel = txtCADebugLevel.Text
        sDbsTraceLevel = txtDBSTraceLevel.Text
        sDxsTraceLevel = txtDXSTraceLevel.Text
        sFtLog = txtFTLog.Text
        sLogLevel = txtLogLevel.Text
        sMmgLog = txtMMGLog.Text

        ' Trace logging and fast startup are stored as "1" or empty, the form
        ' DisplayConfigurationForm converts back with CShort.
        sTraceLogging = IIf(chkTraceLogging.Checked, "1", String.Empty)

        sHostName = textBoxHostName.Text

        bDisableSoftwareUpdates = chkDisableUpdates.Checked

        sFastStartup = IIf(chkFastStartup.Checked, "1", String.Empty)

        bAutoStartServer = CheckBoxAutoRun.Checked


        ' On a failed save RestartRequired is cleared so ShowConfig doesn't report a restart for
        ' settings that were not written; the form stays open for another try.
        If Not UpdateConfigurationData() Then

            RestartRequired = False

        Else

            OkayToExit = True
            Close()

        End If

    End Sub
    Private Sub txtDirectory_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDirectory.DoubleClick

        Dim FolderBrowser As New FolderBrowserDialog

        FolderBrowser.Description = "Please select the Zalviren Starter Edition root directory"
        FolderBrowser.RootFolder = Environment.SpecialFolder.MyComputer
        FolderBrowser.SelectedPath = txtDirectory.Text
        FolderBrowser.ShowNewFolderButton = False

        ' The browser starts at the current directory text, and the box changes only when the user
        ' confirms with OK.
        If FolderBrowser.ShowDialog = Windows.Forms.DialogResult.OK Then

            txtDirectory.Text = FolderBrowser.SelectedPath

        End If
    End Sub
    ''' <summary>
    ''' cmdCancel has CausesValidation False. So it closes the modal dialog without running any
    ''' validator.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        ' OkayToExit lets the Close below pass Control_FormClosing without the unsaved-changes
        ' prompt, discarding any edits.
        OkayToExit = True
        Close()

    End Sub
    Private Sub Control_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Prompts only when the form is closed some other way, such as from the title bar, after a
        ' settings dialog has enabled Apply. Answering No sets e.Cancel and keeps the form open.
        If OkayToExit = False And cmdApply.Enabled = True Then
            e.Cancel = MessageBox.Show("Any changes you have made are not saved.  Are you sure you want to exit?", "Confirm Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No
        End If
    End Sub
    Private Sub txtDSPReadSize_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSPReadSize.Validating
        ' Blank is accepted; otherwise the text must be numeric and between 1024 and 8192
        ' inclusive. For example, 512 or 9000 is rejected: the box is cleared, focus returns to it
        ' and Cancel stops the caller. bFormLoad only suppresses the message box.
        If ((Not IsNumeric(txtDSPReadSize.Text)) Or (Val(txtDSPReadSize.Text) < 1024) Or (Val(txtDSPReadSize.Text) > 8192)) And txtDSPReadSize.Text <> "" Then
            If bFormLoad = False Then
                MsgBox("DSP Read Size value out of range or invalid.  Please enter a number between 1024 and 8192 or leave blank.", MsgBoxStyle.Exclamation, "Invalid Entry")
            End If
            txtDSPReadSize.Text = ""
            txtDSPReadSize.Focus()
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
    Private Sub txtDSPReadSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDSPReadSize.KeyPress
        ' Only digits and backspace pass. Other keys are replaced.
        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub txtDSPWriteSize_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSPWriteSize.Validating
        ' Same rule as the read size: blank, or a number from 1024 to 8192.
        If ((Not IsNumeric(txtDSPWriteSize.Text)) Or (Val(txtDSPWriteSize.Text) < 1024) Or (Val(txtDSPWriteSize.Text) > 8192)) And txtDSPWriteSize.Text <> "" Then
            If bFormLoad = False Then
                MsgBox("DSP Write Size value out of range or invalid.  Please enter a number between 1024 and 8192 or leave blank.", MsgBoxStyle.Exclamation, "Invalid Entry")
            End If
            txtDSPWriteSize.Text = ""
            txtDSPWriteSize.Focus()
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
    Private Sub txtDSPWriteSize_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDSPWriteSize.KeyPress
        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub txtDSPShortTimeout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDSPShortTimeout.KeyPress
        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub txtDSPShortTimeout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSPShortTimeout.Validating
        ' Blank or a number from 2000 to 60000; 1500 is cleared and rejected, while 2000 and 60000
        ' themselves pass.
        If ((Not IsNumeric(txtDSPShortTimeout.Text)) Or (Val(txtDSPShortTimeout.Text) < 2000) Or (Val(txtDSPShortTimeout.Text) > 60000)) And txtDSPShortTimeout.Text <> "" Then
            If bFormLoad = False Then
                MsgBox("DSP Short Timeout value out of range or invalid.  Please enter a number between 2000 and 60000 or leave blank.", MsgBoxStyle.Exclamation, "Invalid Entry")
            End If
            txtDSPShortTimeout.Text = ""
            txtDSPShortTimeout.Focus()
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
    Private Sub txtDSPLongTimeout_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDSPLongTimeout.KeyPress
        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
        End If
    End Sub
    Private Sub txtDSPLongTimeout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDSPLongTimeout.Validating
        ' Same 2000 to 60000 rule as the short timeout.
        If ((Not IsNumeric(txtDSPLongTimeout.Text)) Or (Val(txtDSPLongTimeout.Text) < 2000) Or (Val(txtDSPLongTimeout.Text) > 60000)) And txtDSPLongTimeout.Text <> "" Then
            If bFormLoad = False Then
                MsgBox("DSP Long Timeout value out of range or invalid.  Please enter a number between 2000 and 60000 or leave blank.", MsgBoxStyle.Exclamation, "Invalid Entry")
            End If
            txtDSPLongTimeout.Text = ""
            txtDSPLongTimeout.Focus()
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' Moves the caret across an address as it is typed. A trailing period is stripped and ends the
    ''' octet, and a third digit ends it as well. Once the octet passes IPAddress_Validating, focus
    ''' goes to the box whose name ends in the next digit. Nothing happens while bFormLoad is set,
    ''' so filling the boxes during load doesn't jump focus.
    ''' </summary>
    Private Sub IPAddress_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtBroadcastAddress_0.TextChanged, _txtBroadcastAddress_1.TextChanged, _txtBroadcastAddress_2.TextChanged, _
                                                        _txtBroadcastAddress_3.TextChanged, _txtSubnetMask_0.TextChanged, _txtSubnetMask_1.TextChanged, _txtSubnetMask_2.TextChanged, _txtSubnetMask_3.TextChanged

        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)
        Dim cancel As New System.ComponentModel.CancelEventArgs

        If bFormLoad Then Exit Sub

        ' If the user types a period then we have our data....
        If Strings.Right(txt.Text, 1) = "." Then
            txt.Text = Strings.Left(txt.Text, Len(txt.Text) - 1)

            IPAddress_Validating(sender, cancel)

            If cancel.Cancel = True Then Exit Sub

            ' Shift focus to the next textbox...  
            ' Get the index of the current textbox and add one
            Dim currentIndex As Integer = CInt(txt.Name.Substring(txt.Name.Length - 1))

            ' And find it's sibling and set the focus
            Dim nextControl() As System.Windows.Forms.Control = TabPage1.Controls.Find(txt.Name.Substring(0, txt.Name.Length - 1) & currentIndex + 1, False)

            ' The sibling name is the current name minus its last digit plus index + 1, since +
            ' binds before &. So _txtSubnetMask_1 looks for _txtSubnetMask_2. From box 3 no _4
            ' exists, Find returns an empty array and focus stays put.
            If nextControl.Length > 0 Then
                nextControl(0).Focus()
            End If

        ElseIf Len(txt.Text) = 3 Then

            IPAddress_Validating(sender, cancel)

            If cancel.Cancel = True Then Exit Sub

            ' And find it's sibling and set the focus
            ' Get the index of the current textbox and add one
            Dim currentIndex As Integer = CInt(txt.Name.Substring(txt.Name.Length - 1))

            Dim nextControl() As System.Windows.Forms.Control = TabPage1.Controls.Find(txt.Name.Substring(0, txt.Name.Length - 1) & currentIndex + 1, False)

            If nextControl.Length > 0 Then
                nextControl(0).Focus()
            End If

        End If
    End Sub
    Private Sub IPAddress_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtBroadcastAddress_0.Validated, _txtBroadcastAddress_1.Validated, _txtBroadcastAddress_2.Validated, _
                                                        _txtBroadcastAddress_3.Validated, _txtSubnetMask_0.Validated, _txtSubnetMask_1.Validated, _txtSubnetMask_2.Validated, _txtSubnetMask_3.Validated

    End Sub
    ''' <summary>
    ''' Blank octets pass. Anything non-numeric or outside 0 to 255 is rejected: the box is reset to
    ''' gsDefaultOctet, refocused and Cancel is set. Because Val is used, "-1" counts as numeric but
    ''' fails the lower bound.
    ''' </summary>
    Private Sub IPAddress_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles _txtBroadcastAddress_0.Validating, _txtBroadcastAddress_1.Validating, _txtBroadcastAddress_2.Validating, _
                                                        _txtBroadcastAddress_3.Validating, _txtSubnetMask_0.Validating, _txtSubnetMask_1.Validating, _txtSubnetMask_2.Validating, _txtSubnetMask_3.Validating

        Dim txt As TextBox

        txt = DirectCast(sender, TextBox)

        If txt.Text = "" Then

            e.Cancel = False

        ElseIf (Not IsNumeric(txt.Text)) Or (Val(txt.Text) > 255) Or (Val(txt.Text) < 0) Then

            If bFormLoad = False Then

                MsgBox("IP address value out of range or invalid.  Please enter a number between 0 and 255.", MsgBoxStyle.Exclamation, "Invalid Entry")

            End If

            txt.Text = gsDefaultOctet
            txt.Focus()

            e.Cancel = True

        Else

            e.Cancel = False

        End If
    End Sub
    Private Sub IPAddress_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtBroadcastAddress_0.KeyPress, _txtBroadcastAddress_1.KeyPress, _txtBroadcastAddress_2.KeyPress, _
                                                       _txtBroadcastAddress_3.KeyPress, _txtSubnetMask_0.KeyPress, _txtSubnetMask_1.KeyPress, _txtSubnetMask_2.KeyPress, _txtSubnetMask_3.KeyPress

        ' Digits, backspace and period pass. The period is what triggers the move to the
        ' next box.
        If Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back And Not e.KeyChar = "."c Then

            e.KeyChar = ""

        End If

    End Sub
    ''' <summary>
    ''' Validates on every change rather than only on leaving the box, so an invalid realm is
    ''' replaced with gsRealm as soon as it is typed. This also runs during load, when the message
    ''' box is suppressed but the replacement still happens.
    ''' </summary>
    Private Sub txtRealm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRealm.TextChanged

        Dim cancel As New System.ComponentModel.CancelEventArgs

        txtRealm_Validating(sender, cancel)

    End Sub
    Private Sub txtRealm_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRealm.Validating
        ' Unlike the DSP fields, blank is not allowed here: empty text is not numeric and falls
        ' back to gsRealm. The valid range is 1 to 65535, so 0 and 70000 are both rejected.
        If (Not IsNumeric(txtRealm.Text)) Or (Val(txtRealm.Text) > 65535) Or (Val(txtRealm.Text) < 1) Then
            If bFormLoad = False Then
                MsgBox("Realm value out of range or invalid.  Please enter a number between 1 and 65535.", MsgBoxStyle.Exclamation, "Invalid Entry")
            End If
            txtRealm.Text = gsRealm
            txtRealm.Focus()
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub
    Private Sub txtRealm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRealm.KeyPress
        ' Ctrl+A arrives as character code 1 and selects the whole entry instead of being typed.
        ' Other non-digits except backspace are suppressed and marked handled.
        If e.KeyChar = Convert.ToChar(1) Then
            txtRealm.SelectAll()
            e.Handled = True
        ElseIf Not (IsNumeric(e.KeyChar)) And Not e.KeyChar = ControlChars.Back Then
            e.KeyChar = ""
            e.Handled = True
        End If
    End Sub
    Private Sub txtAdapter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Cancel As New System.ComponentModel.CancelEventArgs
        If Cancel.Cancel = False Then Me.cmdApply.Enabled = True
    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDirectory.KeyPress, txtInstallFile.KeyPress, txtServerDrivePaths.KeyPress, textBoxHostName.KeyPress, _
                                                            txtAMMessageLevel.KeyPress, txtCADebugLevel.KeyPress, txtCommandLine.KeyPress, txtDBSTraceLevel.KeyPress, txtDSPLongTimeout.KeyPress, txtDSPReadSize.KeyPress, txtDSPShortTimeout.KeyPress, txtDSPWriteSize.KeyPress, _
                                                            txtDXSTraceLevel.KeyPress, txtFTLog.KeyPress, txtLogLevel.KeyPress, txtMMGLog.KeyPress

        ' Ctrl+A (character code 1) selects all text in whichever box raised the event, and is
        ' marked handled so no control character is inserted.
        If e.KeyChar = Convert.ToChar(1) Then

            If Not sender Is Nothing Then

                DirectCast(sender, TextBox).SelectAll()
                e.Handled = True

            End If

        End If

    End Sub
#End Region

#Region "Control Methods"
    Sub Control_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' do nothing. 
    End Sub
    ''' <summary>
    ''' Returns ERROR_ACCESS_DENIED without showing the dialog when admin mode lacks administrator
    ''' rights or the configuration cannot be read. Otherwise it shows the form modally and returns
    ''' CInt(RestartRequired), which is 0 or -1.
    ''' </summary>
    Function DisplayConfigurationForm() As Integer

        If bAdminMode And Not (New WindowsPrincipal(WindowsIdentity.GetCurrent())).IsInRole(WindowsBuiltInRole.Administrator) Then

            Hide()

            MsgBox("The " & My.Application.Info.Title & " tool must be run as an Administrator to use Admin Mode.", MsgBoxStyle.Critical, "Administrator Rights Required")

            Return ERROR_ACCESS_DENIED

        End If

        ' bFormLoad stays True while the controls are filled, so the validators and the octet
        ' focus logic stay quiet; it is cleared just before ShowDialog.
        bFormLoad = True
        RestartRequired = False

        'configure form for mode
        Text = "Zalviren Starter Edition Configuration" & IIf(bAdminMode, " (Admin)", String.Empty)

        ' Read the configuration data 
        If Not QueryConfigurationData() Then

            MsgBox("An error occurred while trying to access the Zalviren Starter Edition configuration.", MsgBoxStyle.Critical, "Zalviren Starter Edition Configuration Error")

            Hide()
            Return ERROR_ACCESS_DENIED

        End If

        'Broadcast Address---------------------------
        'break it into sections and insert into correct box
        If Not String.IsNullOrEmpty(sBroadcastAddress) Then

            Dim matches As MatchCollection = Regex.Matches(sBroadcastAddress, "(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)$")

            If matches.Count = 1 Then

                _txtBroadcastAddress_0.Text = matches(0).Groups(1).Value
                _txtBroadcastAddress_1.Text = matches(0).Groups(2).Value
                _txtBroadcastAddress_2.Text = matches(0).Groups(3).Value
                _txtBroadcastAddress_3.Text = matches(0).Groups(4).Value

            End If

        End If

        'bruteforce errors using handler
        On Error Resume Next

        ' From here on, under On Error Resume Next, any statement that raises an error is skipped
        ' and loading continues; the conversions below depend on that.
        cmbLanguage.Text = sLanguage

        ' A language not in the list leaves SelectedIndex at -1. A non-blank unknown value is
        ' shown in red, and ENGLISH is selected instead.
        If cmbLanguage.SelectedIndex = -1 Then

            If sLanguage <> "" Then cmbLanguage.ForeColor = Color.Red

            cmbLanguage.Text = "ENGLISH"

        End If

        txtDirectory.Text = sDirectory

        txtServerDrivePaths.Text = sServerDrivePaths

        ' Setting the text raises txtRealm_TextChanged, which may replace an invalid stored realm
        ' with gsRealm, so sRealm is read back from the box.
        txtRealm.Text = sRealm
        'validate realm
        sRealm = txtRealm.Text

        'Subnet Mask---------------------------------
        'break it into sections and insert into correct box
        If Not String.IsNullOrEmpty(sSubnetMask) Then

            Dim matches As MatchCollection = Regex.Matches(sSubnetMask, "(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)\.(25[0-5]|2[0-4][0-9]|[01]?[0-9][0-9]?)$")

            If matches.Count = 1 Then

                _txtSubnetMask_0.Text = matches(0).Groups(1).Value
                _txtSubnetMask_1.Text = matches(0).Groups(2).Value
                _txtSubnetMask_2.Text = matches(0).Groups(3).Value
                _txtSubnetMask_3.Text = matches(0).Groups(4).Value

            End If

        End If


        ' Lists only the local host's IPv4 addresses, numbered from 1 to match the 1-based stored
        ' adapter.
        Dim addressList() As IPAddress = Array.FindAll(Dns.GetHostEntry(String.Empty).AddressList, Function(a) a.AddressFamily = AddressFamily.InterNetwork)

        Dim addressIndex As Integer = 0
        For addressIndex = 0 To addressList.Length - 1

            cmbAdapter.Items.Add(String.Format("{0} - {1}", addressIndex + 1, addressList(addressIndex).ToString))

        Next

        'display installed adapter
        Dim adapterNumber As Integer = Convert.ToInt32(sAdapter)
        ' The selector is enabled when there is a choice or the stored adapter number exceeds the
        ' addresses found. sAdapter "2" selects index 1. A number beyond the list makes
        ' SelectedIndex raise an error that is skipped, which leaves nothing selected, so Apply
        ' keeps the stored value.
        cmbAdapter.Enabled = (addressList.Length > 1) Or (adapterNumber > addressList.Length)
        cmbAdapter.SelectedIndex = adapterNumber - 1

        txtInstallFile.Text = sInstallFile

        txtDSPReadSize.Text = sDspReadSize
        txtDSPWriteSize.Text = sDspWriteSize
        txtDSPShortTimeout.Text = sDspShortTimeout
        txtDSPLongTimeout.Text = sDspLongTimeout

        'command lines for diagnostics
        txtCommandLine.Text = sCommandLine
        txtAMMessageLevel.Text = sAmMessageLevel
        txtCADebugLevel.Text = sCaDebugLevel
        txtDBSTraceLevel.Text = sDbsTraceLevel
        txtDXSTraceLevel.Text = sDxsTraceLevel
        txtFTLog.Text = sFtLog
        txtLogLevel.Text = sLogLevel
        txtMMGLog.Text = sMmgLog

        textBoxHostName.Text = sHostName

        chkDisableUpdates.Checked = bDisableSoftwareUpdates

        ' A stored "1" converts to True. An empty string makes CShort raise an error, so the
        ' assignment is skipped and the box keeps its designer state.
        chkTraceLogging.Checked = CBool(CShort(sTraceLogging))
        chkFastStartup.Checked = CBool(CShort(sFastStartup))
        CheckBoxAutoRun.Checked = bAutoStartServer

        ' Tab index 1 is the diagnostic page. Without diagnostic mode it is removed for good;
        ' otherwise its reference is kept in DiagnosticTab for chkAdvanced_CheckChanged.
        If Not bDiagnosticMode Then

            TabControl1.TabPages.Remove(TabControl1.TabPages.Item(1))

        Else

            DiagnosticTab = TabControl1.TabPages.Item(1)

        End If

        ' The handler is also called directly because setting Checked to the value it already has
        ' raises no CheckedChanged. This makes sure the advanced fields start hidden and the
        ' diagnostic tab starts detached.
        chkAdvanced.Checked = False

        chkAdvanced_CheckChanged(chkAdvanced, New System.EventArgs())

        'configure form for mode
        ' Note : if changes to this form in admin mode can slightly alter 
        ' the behavior of user mode, make wiser for user mode code to recognise 
        ' this an alter behavior accordingly.

        bFormLoad = False

        ' The language and host name boxes are disabled after loading and before the dialog
        ' appears, which overrides any earlier DisableHostName setting.
        cmbLanguage.Enabled = False
        textBoxHostName.Enabled = False

        ShowDialog()

        ' Assigning to the function name sets the return value; CInt(True) is -1 in Visual Basic.
        DisplayConfigurationForm = CInt(RestartRequired)

    End Function
#End Region

End Class
