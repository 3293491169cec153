Imports System.Reflection

''' <summary>One test a job of shared/JOBS.md, through CreateObject and ShowConfig.</summary>
Public Class JobTests

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts with no settings in
        ' either hive, a fresh HKCU Run key and the settings module's static fields reset, and
        ' then seeds only what it needs with Store.
        CleanRegistry()
    End Sub

    <Fact>
    Public Sub Job1OpensFilledFromTheRegistryAndReturnsZeroWhenNothingChanged()
        ' These values go into HKCU before ShowConfig, so the first step sees the form already
        ' loaded from them.
        Store("Directory", "/opt/zalviren")
        Store("Broadcast Address", "10.1.2.255")
        Store("Server Drive Paths", "S:\data")

        Dim result As Integer = ShowConfig(False, False,
            Sub(form)
                Assert.Equal("Zalviren Starter Edition Configuration", form.Text)
                Assert.Equal("/opt/zalviren", Find(form, "txtDirectory").Text)
                Assert.Equal("S:\data", Find(form, "txtServerDrivePaths").Text)
                Assert.Equal("10", Find(form, "_txtBroadcastAddress_0").Text)
                Assert.Equal("255", Find(form, "_txtBroadcastAddress_3").Text)
                ' No Realm was stored, yet the box shows 1; RuleTests shows that a stored 0 also
                ' comes back as 1.
                Assert.Equal("1", Find(form, "txtRealm").Text)
            End Sub,
            Click("cmdCancel"))

        ' Cancel with nothing changed makes ShowConfig return 0.
        Assert.Equal(0, result)
    End Sub

    <Fact>
    Public Sub Job2ApplySavesTheServerSettingsAndAsksForARestart()
        ' DoubleClick has no public trigger, so the protected OnDoubleClick is invoked by
        ' reflection. The harness posts each step, so the folder picker it opens does not block
        ' the timer, and the next step runs on the picker as the top form.
        Dim result As Integer = ShowConfig(False, False,
            Sub(form) GetType(TextBox).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Find(form, "txtDirectory"), {EventArgs.Empty}),
            Sub(form)
                ' The picker's controls are matched by their text rather than by name.
                Dim controls As List(Of System.Windows.Forms.Control) = form.Controls.Cast(Of System.Windows.Forms.Control)().ToList()
                Assert.Contains(controls, Function(c) c.Text = "Please select the Zalviren Starter Edition root directory")
                DirectCast(controls.First(Function(c) c.Text = "Cancel"), Button).PerformClick()
            End Sub,
            Fill("txtDirectory", "/srv/zalviren", "txtServerDrivePaths", "S:\data", "txtRealm", "42",
                 "_txtBroadcastAddress_0", "10", "_txtBroadcastAddress_1", "1", "_txtBroadcastAddress_2", "2", "_txtBroadcastAddress_3", "255",
                 "_txtSubnetMask_0", "255", "_txtSubnetMask_1", "255", "_txtSubnetMask_2", "0", "_txtSubnetMask_3", "0"),
            Click("cmdApply"))

        ' Changing server fields makes ShowConfig return -1, the restart request. The octet boxes
        ' are joined with dots when stored.
        Assert.Equal(-1, result)
        Assert.Equal("/srv/zalviren", Stored("Directory"))
        Assert.Equal("S:\data", Stored("Server Drive Paths"))
        Assert.Equal("42", Stored("Realm"))
        Assert.Equal("10.1.2.255", Stored("Broadcast Address"))
        Assert.Equal("255.255.0.0", Stored("Subnet Mask"))
    End Sub

    <Fact>
    Public Sub Job3InputChecksOnTheMainTab()
        Dim result As Integer = ShowConfig(False, False,
            Sub(form)
                ' KeyPress calls the box's handlers directly, so the returned arguments show what
                ' they did to the key.
                Dim octet As TextBox = Find(form, "_txtBroadcastAddress_0")
                ' A letter is swallowed by turning KeyChar into the null character, while a digit
                ' passes through unchanged.
                Assert.Equal(vbNullChar, KeyPress(octet, "x"c).KeyChar)
                Assert.Equal("7"c, KeyPress(octet, "7"c).KeyChar)
                octet.Focus()
                ' Typing a dot strips it and moves focus to the next octet. Focus comes first so
                ' that there is a focus to move.
                octet.Text = "10."
                Assert.Equal("10", octet.Text)
                Assert.True(Find(form, "_txtBroadcastAddress_1").Focused)
                Dim directory As TextBox = Find(form, "txtDirectory")
                directory.Text = "/srv"
                ' Ctrl+A arrives as character 1. The handler marks it handled and selects the
                ' whole text, which is four characters of /srv.
                Assert.True(KeyPress(directory, ChrW(1)).Handled)
                Assert.Equal(4, directory.SelectionLength)
                ' An out-of-range realm raises a message box, which becomes the top form for the
                ' next step. After it is answered, the box is back at 1.
                Find(form, "txtRealm").Text = "70000"
            End Sub,
            Answer("Realm value out of range"),
            Sub(form)
                Assert.Equal("1", Find(form, "txtRealm").Text)
                ' 300 is beyond an octet's range. After the message, the next step expects 255 in
                ' this box.
                Find(form, "_txtSubnetMask_2").Text = "300"
            End Sub,
            Answer("IP address value out of range"),
            Sub(form)
                Assert.Equal("255", Find(form, "_txtSubnetMask_2").Text)
                Find(form, "_txtSubnetMask_3").Text = "x"
                ' A non-numeric octet followed by Apply gives the same message. Afterwards the box
                ' also holds 255.
                Find(form, "cmdApply").PerformClick()
            End Sub,
            Answer("IP address value out of range"),
            Sub(form) Assert.Equal("255", Find(form, "_txtSubnetMask_3").Text),
            Click("cmdCancel"))

        ' Cancel returns 0, and the rejected mask was never stored.
        Assert.Equal(0, result)
        Assert.Null(Stored("Subnet Mask"))
    End Sub

    <Fact>
    Public Sub Job4AdvancedOptionsAreSaved()
        Store("Directory", "/srv/zalviren")
        Store("Adapter", "0")
        Dim result As Integer = ShowConfig(False, False,
            Sub(form)
                ' The adapter list only becomes visible once Advanced is checked.
                Assert.False(Find(form, "cmbAdapter").Visible)
                Find(form, "chkAdvanced").Checked = True
                Assert.True(Find(form, "cmbAdapter").Visible)
                Dim adapters As ComboBox = Find(form, "cmbAdapter")
                ' The expected first entry is built the same way as the list: a 1-based number, a
                ' dash, and the local host's first IPv4 address. The empty host name resolves to
                ' the local machine.
                Dim first As String = Net.Dns.GetHostEntry(String.Empty).AddressList.First(Function(a) a.AddressFamily = Net.Sockets.AddressFamily.InterNetwork).ToString()
                Assert.Equal("1 - " & first, adapters.Items(0))
                adapters.SelectedIndex = 0
            End Sub,
            Fill("txtInstallFile", "setup.cfg", "textBoxHostName", "host1",
                 "CheckBoxAutoRun", True, "chkFastStartup", True, "chkDisableUpdates", True),
            Click("cmdApply"))

        Assert.Equal(-1, result)
        ' Selecting index 0 stores 1, the number shown in the entry.
        Assert.Equal("1", Stored("Adapter"))
        Assert.Equal("setup.cfg", Stored("Install File"))
        Assert.Equal("host1", Stored("Host Name"))
        ' Fast Startup is stored as the string "1", but Disable Software Updates as the integer 1.
        ' Assert.Equal compares types, so these must match exactly.
        Assert.Equal("1", Stored("Fast Startup"))
        Assert.Equal(1, Stored("Disable Software Updates"))
        ' Checking AutoRun writes the HKCU Run value as the stored directory followed by \Exe\ and
        ' the executable name.
        Assert.Equal("/srv/zalviren\Exe\Zalviren.exe", RunValue())
    End Sub

    <Fact>
    Public Sub Job5DiagnosticModeShowsItsTabAndChecksAndSavesItsValues()
        Store("Command Line", "-v")
        Dim result As Integer = ShowConfig(False, True,
            Sub(form)
                Dim tabs As TabControl = Find(form, "TabControl1")
                ' Diagnostic mode adds its tab only when Advanced is checked, taking the count
                ' from 1 to 2.
                Assert.Equal(1, tabs.TabPages.Count)
                Find(form, "chkAdvanced").Checked = True
                Assert.Equal(2, tabs.TabPages.Count)
                Assert.Equal("-v", Find(form, "txtCommandLine").Text)
                ' Nothing was stored for these DSP boxes, so the values shown are defaults.
                Assert.Equal("1024", Find(form, "txtDSPReadSize").Text)
                Assert.Equal("20000", Find(form, "txtDSPLongTimeout").Text)
            End Sub,
            Fill("txtDSPWriteSize", "9000", "txtLogLevel", "3", "chkTraceLogging", True),
            Click("cmdApply"),
            Answer("DSP Write Size value out of range"),
            Sub(form) Assert.Equal("", Find(form, "txtDSPWriteSize").Text),
            Fill("txtDSPShortTimeout", ""),
            Click("cmdApply"))

        ' 9000 is refused and its box is cleared. The second Apply then returns 0, because only
        ' diagnostic fields changed.
        Assert.Equal(0, result)
        ' A rejected or blank DSP value leaves its name absent, while an untouched default such as
        ' the read size is written out.
        Assert.Null(Stored("DSP Write Size"))
        Assert.Null(Stored("DSP Short Timeout"))
        Assert.Equal("1024", Stored("DSP Read Size"))
        Assert.Equal("-v", Stored("Command Line"))
        Assert.Equal("3", Stored("Log Level"))
        Assert.Equal("1", Stored("TraceLogging"))
    End Sub

    <Fact>
    Public Sub Job6AdminModeUsesHklm()
        Store("Realm", "9", admin:=True)
        Dim result As Integer = ShowConfig(True, False,
            Sub(form)
                ' Admin mode marks the title and reads the HKLM key seeded just above.
                Assert.EndsWith("(Admin)", form.Text)
                Assert.Equal("9", Find(form, "txtRealm").Text)
            End Sub,
            Fill("txtDirectory", "/opt/admin"),
            Click("cmdApply"))

        Assert.Equal(-1, result)
        Assert.Equal("/opt/admin", Stored("Directory", admin:=True))
        ' The HKCU key must not exist afterwards, so admin mode neither reads nor creates the
        ' user's key.
        Assert.Null(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Zalviren\Starter Edition"))
    End Sub

    <Fact>
    Public Sub Job7FirstUserRunCopiesTheAdminDefaults()
        Store("Directory", "/opt/default", admin:=True)
        ' With no HKCU settings key, the run counts as the user's first and the HKLM values act as
        ' defaults.
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Zalviren", False)

        ' The message about defaults is on top before the main dialog gets any step.
        Dim result As Integer = ShowConfig(False, False,
            Answer("Default configuration settings have been used"),
            Sub(form) Assert.Equal("/opt/default", Find(form, "txtDirectory").Text),
            Click("cmdCancel"))

        Assert.Equal(0, result)
        ' The defaults are copied into HKCU even though the dialog was cancelled.
        Assert.Equal("/opt/default", Stored("Directory"))
    End Sub

    <Fact>
    Public Sub Job8WorkstationSettingsAreSavedByTheMainApply()
        Store("Rows", "24")
        Store("Adapter", "0")
        Dim result As Integer = ShowConfig(False, False,
            Menu("mnuWorkstation"),
            Sub(form)
                Assert.Equal("Workstation Settings", form.Text)
                Assert.Equal("24", Find(form, "txtRows").Text)
                ' Apply on the sub-dialog stays disabled until a field changes.
                Assert.False(Find(form, "cmdApply").Enabled)
            End Sub,
            Fill("txtRows", "30", "txtColumns", "40", "CheckBoxAutoStartWorkstation", True, "CheckBoxNoRelocate", True),
            Click("cmdApply"),
            Click("cmdApply"))

        Assert.Equal(0, result)
        Assert.Equal("30", Stored("Rows"))
        Assert.Equal("40", Stored("Columns"))
        ' Auto Start Workstation is stored as an integer, while No Relocate is stored as the word
        ' Yes.
        Assert.Equal(1, Stored("Auto Start Workstation"))
        Assert.Equal("Yes", Stored("No Relocate"))
    End Sub

    <Fact>
    Public Sub Job9EmailSettingsAreSavedByTheMainApply()
        Store("Smtp Server", "old.example.com")
        Store("Adapter", "0")
        Dim result As Integer = ShowConfig(False, False,
            Menu("mnuEmail"),
            Sub(form)
                Assert.Equal("old.example.com", Find(form, "txtSmtpServer").Text)
                Assert.False(Find(form, "cmdApply").Enabled)
            End Sub,
            Fill("txtSmtpServer", "mail.example.com:587", "txtFromAddress", "config@example.com", "txtUsername", "user",
                 "txtPassword", "secret", "CheckBoxSsl", True, "CheckBoxHtmlFormat", True),
            Click("cmdApply"),
            Click("cmdApply"))

        Assert.Equal(0, result)
        ' The host:port text is split into the host, kept as a string, and the port, stored as an
        ' integer.
        Assert.Equal("mail.example.com", Stored("Smtp Server"))
        Assert.Equal(587, Stored("Smtp Port"))
        Assert.Equal("config@example.com", Stored("Smtp Address"))
        Assert.Equal("user", Stored("Smtp Username"))
        ' The password is stored as the Base64 of its ASCII bytes.
        Assert.Equal(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("secret")), Stored("Smtp Password"))
        Assert.Equal(1, Stored("Smtp SSL"))
        Assert.Equal(1, Stored("Mail Message Options"))
    End Sub

    <Fact>
    Public Sub Job10EmailTestSendsAMessage()
        ' A local SMTP server on a free port receives the test message, so the body can be
        ' checked.
        Using server As netDumbster.smtp.SimpleSmtpServer = netDumbster.smtp.SimpleSmtpServer.Start()
            ShowConfig(False, False,
                Menu("mnuEmail"),
                Fill("txtSmtpServer", "127.0.0.1:" & server.Configuration.Port, "txtFromAddress", "config@example.com", "TextBoxToAddress", "admin@example.com"),
                Sub(form)
                    Assert.True(Find(form, "ButtonTest").Enabled)
                    ' Test is enabled once the server, sender and recipient are filled. The
                    ' success message is answered next.
                    Find(form, "ButtonTest").PerformClick()
                End Sub,
                Answer("A connection to the mail server was successful"),
                Click("cmdCancel"),
                Click("cmdCancel"))

            Dim message As netDumbster.smtp.SmtpMessage = server.ReceivedEmail.Single()
            Assert.Equal("admin@example.com", message.ToAddresses.Single().Address)
            Assert.Contains("Your mail settings are working correctly!", message.MessageParts(0).BodyData)
        End Using
    End Sub

    <Fact>
    Public Sub Job11AboutBoxOpensFromTheHelpMenu()
        ShowConfig(False, False,
            Menu("mnuHelpAbout"),
            Sub(form)
                Assert.Equal("About Zalviren Starter Edition Configuration", form.Text)
                Assert.Equal("Zalviren Starter Edition", Find(form, "LabelProductName").Text)
            End Sub,
            Click("OKButton"),
            Click("cmdCancel"))
    End Sub

    <Fact>
    Public Sub Job12ClosingAsksAboutUnsavedChanges()
        ' Closing with unsaved edits asks first. On the sub-dialogs, No keeps the dialog open and
        ' Yes closes it; on the main dialog, No stays and Yes ends ShowConfig with nothing saved.
        Dim result As Integer = ShowConfig(False, False,
            Menu("mnuWorkstation"),
            Fill("txtRows", "30"),
            Sub(form) form.Close(),
            Answer("Your changes have not been saved", "No"),
            Sub(form) Assert.Equal("Workstation Settings", form.Text),
            Click("cmdCancel"),
            Menu("mnuEmail"),
            Fill("txtUsername", "user"),
            Sub(form) form.Close(),
            Answer("Your changes have not been saved", "Yes"),
            Fill("txtDirectory", "/srv/changed"),
            Sub(form) form.Close(),
            Answer("Any changes you have made are not saved", "No"),
            Sub(form) form.Close(),
            Answer("Any changes you have made are not saved", "Yes"))

        Assert.Equal(0, result)
        ' None of the edits reached the registry, including those on the sub-dialogs.
        Assert.Null(Stored("Directory"))
        Assert.Null(Stored("Rows"))
        Assert.Null(Stored("Smtp Username"))
    End Sub

    ''' <summary>
    ''' OnKeyPress is protected, so it is called by reflection to run the box's handlers as a real
    ''' keystroke would. The arguments are returned so that the caller can read the KeyChar and
    ''' Handled values the handlers set.
    ''' </summary>
    Private Shared Function KeyPress(box As TextBox, key As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(key)
        GetType(TextBox).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {e})
        Return e
    End Function

End Class
