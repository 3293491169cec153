' Edits the program's shared SMTP settings (server with optional ":port", sender, credentials, SSL
' and HTML flags) in a dialog that loads them on Load, writes them back on Apply and can send a
' test message first. Every edit handler recomputes whether Test and Apply are enabled, and
' FieldsHaveChanged compares the parsed form values with the stored ones. OkayToExit lets
' FormClosing skip the unsaved-changes prompt after Apply or Cancel. GetSmtpPortFromAddress is the
' one parser for the "server:port" text, used on apply, on each change check and in the test send.
Imports System.Net
Imports System.Net.Mail
Imports System.Text.RegularExpressions

Partial Friend Class formSmtpSettings


    ''' <summary>
    ''' Scratch port shared by Load, Apply and FieldsHaveChanged; each resets or overwrites it
    ''' before reading, so it holds no lasting state.
    ''' </summary>
    Dim SmtpPort As UInt16
    ''' <summary>
    ''' Set by Apply and Cancel so that the close they trigger does not ask about unsaved changes.
    ''' </summary>
    Dim OkayToExit As Boolean = False

    Public Sub New()
        MyBase.New
        Application.EnableVisualStyles

        'This call is required by the designer.
        InitializeComponent

        'Add any initialization after the InitializeComponent() call.
        ' Mono closes a modal form as soon as DialogResult is set, before Click runs; the CancelButton's Click closes it instead.
        cmdCancel.DialogResult = Windows.Forms.DialogResult.None

    End Sub


    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCancel.Click
        OkayToExit = True
        Me.Close
    End Sub

    ''' <summary>
    ''' Rejects a blank or malformed sender before anything is stored, so the shared settings never
    ''' receive an invalid sender from here.
    ''' </summary>
    Private Sub cmdApply_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdApply.Click

        If String.IsNullOrEmpty(txtFromAddress.Text) Then
            MessageBox.Show("The email address is blank.  A valid address must be specified to use email services.", _
                                 "Blank Email Address", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        ElseIf Not IsValidEmail(txtFromAddress.Text) Then
            MessageBox.Show("The email address " & txtFromAddress.Text & " is not a valid email address.", _
                                 "Invalid Email Address", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        sSmtpServer = txtSmtpServer.Text
        ' The call is ByRef, so a "host:587" entry leaves sSmtpServer as "host" and stores 587;
        ' with no port suffix the stored port becomes 0.
        uwSmtpPort = IIf(GetSmtpPortFromAddress(sSmtpServer, SmtpPort), SmtpPort, 0)
        sFromAddress = txtFromAddress.Text
        sEmailUsername = txtUsername.Text
        sEmailPassword = txtPassword.Text
        bEnableSsl = CheckBoxSsl.Checked
        bHtmlMailFormat = CheckBoxHtmlFormat.Checked

        OkayToExit = True
        ' Setting DialogResult closes the modal form; OkayToExit is set first so FormClosing does
        ' not prompt.
        DialogResult = Windows.Forms.DialogResult.OK
        
    End Sub


    Private Sub formSmtpSettings_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        
        txtSmtpServer.Text = sSmtpServer
        SmtpPort = uwSmtpPort
        ' A port of 0 or the default port is not shown, so a stored server with the default port
        ' appears as the bare host name.
        If (SmtpPort <> 0) And (SmtpPort <> DEFAULT_SMTP_PORT) Then
            txtSmtpServer.Text &= ":" & SmtpPort.ToString
        End If
        txtFromAddress.Text = sFromAddress
        txtUsername.Text = sEmailUsername
        txtPassword.Text = sEmailPassword
        CheckBoxSsl.Checked = bEnableSsl
        CheckBoxHtmlFormat.Checked = bHtmlMailFormat

        ' Filling the controls above fires their change handlers, which may enable these buttons;
        ' they are reset last so the form opens with nothing to apply.
        ButtonTest.Enabled = False
        cmdApply.Enabled = False

        'Set cue text in text boxes where default values are stored
        SetCueText(txtSmtpServer, "server:port")
        SetCueText(TextBoxToAddress, "Enter test email address")
        
    End Sub

    ''' <summary>
    ''' Prompts only when Apply is enabled, meaning there are unsaved differences; answering No
    ''' cancels the close.
    ''' </summary>
    Private Sub formSmtpSettings_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not OkayToExit And cmdApply.Enabled Then
            e.Cancel = MessageBox.Show("Your changes have not been saved.  Are you sure you want to exit?", "Confirm Exit", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No
        End If
        
    End Sub

    Private Sub ButtonTest_Click(sender As Object, e As System.EventArgs) Handles ButtonTest.Click

        ' Both checks are evaluated because And does not short-circuit, which is harmless here
        ' since each is a plain string test.
        If Not String.IsNullOrEmpty(txtSmtpServer.Text) And Not String.IsNullOrEmpty(txtFromAddress.Text) Then

            Dim sButtonText As String
            Dim sFailureReason As String = String.Empty
            Dim btnTest As Button = CType(sender, Button)
            sButtonText = btnTest.Text
            ' The send below blocks the UI thread, so the button shows "Wait..." and is disabled
            ' to prevent a second test until it returns.
            btnTest.Text = "Wait..."
            btnTest.Enabled = False

            If CheckSmtpSettings(txtSmtpServer.Text, txtFromAddress.Text, txtUsername.Text, txtPassword.Text, CheckBoxSsl.Checked, sFailureReason) Then
                MessageBox.Show("A connection to the mail server was successful.", "Test Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(String.Format("The test connection to the mail server failed. {0}", sFailureReason), "Test Result", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            btnTest.Text = sButtonText
            btnTest.Enabled = True

        Else

            MessageBox.Show("Please fill in the SMTP Server and Email Address fields before initiating a test.", "Test Result", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub
    
    Private Sub txtSmtpServer_TextChanged(sender As Object, e As System.EventArgs) Handles txtSmtpServer.TextChanged
        ' Test needs a server and valid sender and recipient addresses; the same three-part check
        ' is repeated in the sender and recipient handlers.
        ButtonTest.Enabled = (Not String.IsNullOrEmpty(txtSmtpServer.Text) And IsValidEmail(txtFromAddress.Text) And IsValidEmail(TextBoxToAddress.Text))
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    Private Sub txtFromAddress_TextChanged(sender As Object, e As System.EventArgs) Handles txtFromAddress.TextChanged
        ButtonTest.Enabled = (Not String.IsNullOrEmpty(txtSmtpServer.Text) And IsValidEmail(txtFromAddress.Text) And IsValidEmail(TextBoxToAddress.Text))
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    ''' <summary>
    ''' The test recipient is not a stored setting, so changing it only affects the Test button and
    ''' never the Apply state.
    ''' </summary>
    Private Sub TextBoxToAddress_TextChanged(sender As Object, e As System.EventArgs) Handles TextBoxToAddress.TextChanged
        ButtonTest.Enabled = (Not String.IsNullOrEmpty(txtSmtpServer.Text) And IsValidEmail(txtFromAddress.Text) And IsValidEmail(TextBoxToAddress.Text))
    End Sub

    Private Sub txtUsername_TextChanged(sender As Object, e As System.EventArgs) Handles txtUsername.TextChanged
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    Private Sub txtPassword_TextChanged(sender As Object, e As System.EventArgs) Handles txtPassword.TextChanged
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    Private Sub CheckBoxSsl_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBoxSsl.CheckedChanged
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    Private Sub CheckBoxHtmlFormat_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBoxHtmlFormat.CheckedChanged
        cmdApply.Enabled = FieldsHaveChanged()
    End Sub

    Private Sub TextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtSmtpServer.KeyPress, txtPassword.KeyPress, txtUsername.KeyPress, txtFromAddress.KeyPress, TextBoxToAddress.KeyPress
        ' Character 1 is what Ctrl+A produces in a text box; handling it selects all text and
        ' stops the key from being processed further.
        If e.KeyChar = Convert.ToChar(1) AndAlso sender IsNot Nothing Then
            CType(sender, TextBox).SelectAll()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds and sends one test message with the on-screen settings, returning True on success or
    ''' False with the exception message in failureReason.
    ''' </summary>
    Private Function CheckSmtpSettings(smtpServer As String, fromAddress As String, smtpUsername As String, smtpPassword As String, enableSsl As Boolean, ByRef failureReason As String) As Boolean

        Dim uwSmtpPort As UInt16 = 0

        ' Strips any ":port" from the local smtpServer copy and captures the port; the return
        ' value is not needed because the port stays 0 when absent.
        GetSmtpPortFromAddress(smtpServer, uwSmtpPort)

        Dim MailServerSearch As String = DnsUtils.DnsMx.GetSingleMXRecord(smtpServer)
        ' If the MX lookup returns Nothing, the host typed by the user is used unchanged.
        smtpServer = If(Not MailServerSearch Is Nothing, MailServerSearch, smtpServer)

        Using mailClient As New SmtpClient(smtpServer)

            ' Adds TLS 1.0 to 1.3 to the process-wide protocol set with Or, keeping whatever was
            ' already enabled.
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls Or SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
            mailClient.EnableSsl = enableSsl

            ' Port 0 or the default port leaves SmtpClient on its own port setting.
            If (uwSmtpPort <> 0) And (uwSmtpPort <> DEFAULT_SMTP_PORT) Then

                mailClient.Port = uwSmtpPort

            End If

            ' Credentials are set only when both username and password are present; otherwise the
            ' client keeps its default credential behaviour.
            If Len(smtpUsername) > 0 AndAlso Len(smtpPassword) > 0 Then
                
                mailClient.UseDefaultCredentials = False
                mailClient.Credentials = New NetworkCredential(smtpUsername, smtpPassword)

            End If

            Try
                Dim msg As New System.Net.Mail.MailMessage

                With msg

                    .From = New System.Net.Mail.MailAddress(fromAddress)
                    .Subject = "Zalviren Starter Edition Mail Setup Test"
                    .IsBodyHtml = CheckBoxHtmlFormat.Checked
                    If (CheckBoxHtmlFormat.Checked) Then
                        .Body = "<html><body><p style=""font-family: calibri,arial"">This is a test HTML formatted email message from the Zalviren Starter Edition Mail Setup application.</p>" & _
                                "<p></p>" & _
                                "<p></p>" & _
                                "<p style=""font-family: calibri,arial; color:red"">Your mail settings are working correctly!</p>" & _
                                "</body></html>"
                    Else
                        .Body = "This is a test plain text formatted email message from the Zalviren Starter Edition Mail Setup application." & Environment.NewLine & Environment.NewLine & _
                            "Your mail settings are working correctly!"
                    End If
                    ' The recipient is the test address box, which the Test button's enabling rule
                    ' has already required to be valid.
                    .To.Add(TextBoxToAddress.Text)
                    'put other recipients here if required, for tests not so much.

                End With
                'Be sure to wrap this is some error checking to make sure your username and password are ok and your servers
                'address/port are ok.  OR you will be unhappy.

                mailClient.Send(msg)
                Return True

            Catch ex As SmtpException
                failureReason = ex.Message
                Return False

            Catch ex As Exception
                failureReason = ex.Message
                Return False
            End Try

        End Using

    End Function


    Private Function GetSmtpPortFromAddress(ByRef smtpServerAddress As String, ByRef uwSmtpPort As UInt16) As Boolean

        '=========================================================================================
        '~ Search address string for port number, convert to int if found and return
        '=========================================================================================

        Dim portMatches As MatchCollection = Regex.Matches(smtpServerAddress, "(.*)\:(6553[0-5]|655[0-2]\d|65[0-4]\d\d|6[0-4]\d{3}|[1-5]\d{4}|[1-9]\d{0,3}|0)$")
        If portMatches.Count = 1 Then

            smtpServerAddress = portMatches(0).Groups(1).Value
            uwSmtpPort = Convert.ToUInt16(portMatches(0).Groups(2).Value)
            Return True

        End If

        Return False

    End Function

    ''' <summary>
    ''' Sends EM_SETCUEBANNER to the text box's window handle to show grey hint text while it is
    ''' empty; the returned result is not used by callers.
    ''' </summary>
    Private Function SetCueText(objTextBox As TextBox, cueText As String) As IntPtr

        Return NativeMethods.SendMessage(objTextBox.Handle, NativeMethods.EditMessages.EM_SETCUEBANNER, IntPtr.Zero, cueText)

    End Function

    ''' <summary>
    ''' The pattern is anchored only at the start, so it needs a local part, "@" and at least one
    ''' domain label at the beginning. "a@b" passes, while an empty string fails because the local
    ''' part needs one or more characters.
    ''' </summary>
    Private Function IsValidEmail(emailAddress As String) As Boolean

        'Returns True if a valid email format has been entered, returns False if empty or invalid
        Return Regex.IsMatch(emailAddress, "^[a-zA-Z0-9.!#$%&'*+/=?^_`{|}~-]+@[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?(?:\.[a-zA-Z0-9](?:[a-zA-Z0-9-]{0,61}[a-zA-Z0-9])?)")

    End Function

    ''' <summary>
    ''' The local sSmtpServer shadows the shared setting of the same name, so the parse strips the
    ''' port only from this copy.
    ''' </summary>
    Private Function FieldsHaveChanged() As Boolean

        Dim sSmtpServer As String = txtSmtpServer.Text
        ' Reset to 0 so that text without a port compares as port 0, matching what Apply would
        ' store for it.
        SmtpPort = 0
        GetSmtpPortFromAddress(sSmtpServer, SmtpPort)

        ' Or evaluates every comparison. Any single difference makes this True.
        Return (sSmtpServer <> Zalviren.TalteTro.sSmtpServer) Or _
               (SmtpPort <> Zalviren.TalteTro.uwSmtpPort) Or _
               (txtFromAddress.Text <> Zalviren.TalteTro.sFromAddress) Or _
               (txtUsername.Text <> Zalviren.TalteTro.sEmailUsername) Or _
               (txtPassword.Text <> Zalviren.TalteTro.sEmailPassword) Or _
               (CheckBoxSsl.Checked <> Zalviren.TalteTro.bEnableSsl) Or _
               (CheckBoxHtmlFormat.Checked <> Zalviren.TalteTro.bHtmlMailFormat)

    End Function

End Class
