''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests

    Public Sub New()
        ' Every test here starts from clean settings with Adapter stored as "0".
        CleanRegistry()
        Store("Adapter", "0")
    End Sub

    <Fact>
    Public Sub FourBlankOctetsClearTheAddressAndAnUnmatchedStoredAddressLeavesTheBoxesBlank()
        Store("Broadcast Address", "10.1.2.255")
        ' A mask with a non-numeric octet cannot be split, so all four mask boxes open blank and
        ' no message appears.
        Store("Subnet Mask", "255.255.0.x")
        Dim result As Integer = ShowConfig(False, False,
            Sub(form) Assert.Equal("", Find(form, "_txtSubnetMask_0").Text),
            Fill("_txtBroadcastAddress_0", "", "_txtBroadcastAddress_1", "", "_txtBroadcastAddress_2", "", "_txtBroadcastAddress_3", ""),
            Click("cmdApply"))

        ' Blanking all four broadcast octets is a server change, so the result is -1. The address
        ' is deleted, and the mask, left blank, is absent too.
        Assert.Equal(-1, result)
        Assert.Null(Stored("Broadcast Address"))
        Assert.Null(Stored("Subnet Mask"))
    End Sub

    <Theory>
    <InlineData("txtDirectory", "/srv/new")>
    <InlineData("txtServerDrivePaths", "X:\")>
    <InlineData("txtRealm", "2")>
    <InlineData("_txtBroadcastAddress_3", "7")>
    <InlineData("_txtSubnetMask_0", "255")>
    Public Sub RestartIsRequiredByAServerField(name As String, value As String)
        ' Each listed field alone is enough to make Apply ask for a restart with -1.
        Assert.Equal(-1, ShowConfig(False, False, Fill(name, value), Click("cmdApply")))
    End Sub

    <Fact>
    Public Sub OtherFieldsAndOutOfRangeStoredValuesAtLoadNeedNoRestartAndNoMessage()
        ' Out-of-range values at load raise no message box. Otherwise the next step would land on
        ' that box instead of the main form.
        Store("Realm", "0")
        Store("DSP Read Size", "99999")
        Dim result As Integer = ShowConfig(False, True,
            Sub(form) Assert.Equal("1", Find(form, "txtRealm").Text),
            Fill("txtInstallFile", "setup.cfg", "textBoxHostName", "host1", "chkFastStartup", True, "chkDisableUpdates", True),
            Click("cmdApply"))

        ' None of the changed fields is a server field, so the result is 0. Realm is saved as the
        ' corrected 1, while the stored DSP Read Size is kept as it was.
        Assert.Equal(0, result)
        Assert.Equal("1", Stored("Realm"))
        Assert.Equal("99999", Stored("DSP Read Size"))
    End Sub

    <Fact>
    Public Sub DiagnosticValuesAreNeitherReadNorWrittenOutsideDiagnosticMode()
        Store("Command Line", "-v")
        Store("DSP Read Size", "2048")
        ' Outside diagnostic mode, Apply leaves the diagnostic values exactly as stored.
        ShowConfig(False, False, Click("cmdApply"))

        Assert.Equal("-v", Stored("Command Line"))
        Assert.Equal("2048", Stored("DSP Read Size"))
    End Sub

    <Fact>
    Public Sub UncheckingAutoRunDeletesTheRunValue()
        Store("Directory", "/srv/zalviren")
        Using run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(RunKeyName)
            ' A Run value that already points at the directory's executable makes AutoRun open
            ' checked.
            run.SetValue("Starter Edition", "/srv/zalviren\Exe\Zalviren.exe")
        End Using
        ShowConfig(False, False,
            Sub(form) Assert.True(Find(form, "CheckBoxAutoRun").Checked),
            Fill("CheckBoxAutoRun", False),
            Click("cmdApply"))

        ' Unchecking AutoRun and applying deletes the value instead of emptying it.
        Assert.Null(RunValue())
    End Sub

    <Fact>
    Public Sub UnreadableSettingsGiveAMessageAndFive()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Zalviren", False)
        ' This is the folder where Mono's file-based registry keeps this key. An empty file put in
        ' place of the subkey makes the settings unreadable.
        Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".mono/registry/CurrentUser/software/zalviren")
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "starter edition"), "")
        Try
            ' The only step answers the error message, and ShowConfig then returns 5.
            Assert.Equal(5, ShowConfig(False, False, Answer("An error occurred while trying to access the Zalviren Starter Edition configuration.")))
        Finally
            ' The file is removed even when the test fails, so later tests start from a normal
            ' registry.
            IO.File.Delete(IO.Path.Combine(folder, "starter edition"))
        End Try
    End Sub

    <Fact>
    Public Sub FirstUserRunWithoutAdminDefaultsOpensEmptyWithoutAMessage()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Zalviren", False)
        ' With no HKLM defaults either, the main dialog opens directly with no message, and the
        ' HKCU key is still created.
        Assert.Equal(0, ShowConfig(False, False,
            Sub(form) Assert.Equal("Zalviren Starter Edition Configuration", form.Text),
            Click("cmdCancel")))
        Assert.NotNull(Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Zalviren\Starter Edition"))
    End Sub

    <Fact>
    Public Sub WorkstationRangesFallBackToNineAndFourteenAndYesMeansNoRelocation()
        ' 99 rows and 3 columns are out of range and come back as 9 and 14 on Apply. A lowercase
        ' yes still checks NoRelocate.
        Store("Rows", "99")
        Store("Columns", "3")
        Store("No Relocate", "yes")
        ShowConfig(False, False,
            Menu("mnuWorkstation"),
            Sub(form) Assert.True(Find(form, "CheckBoxNoRelocate").Checked),
            Fill("CheckBoxAutoStartWorkstation", True),
            Click("cmdApply"),
            Answer("Screen Rows value out of range"),
            Sub(form) Assert.Equal("9", Find(form, "txtRows").Text),
            Click("cmdApply"),
            Answer("Screen Columns value out of range"),
            Click("cmdApply"),
            Click("cmdApply"))

        Assert.Equal("9", Stored("Rows"))
        Assert.Equal("14", Stored("Columns"))
        Assert.Equal("Yes", Stored("No Relocate"))
    End Sub

    <Fact>
    Public Sub EmailPort25IsStoredAsNoneThePasswordIsReadFromBase64AndABlankOrBadSenderIsRefused()
        Store("Smtp Password", Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("secret")))
        Store("Smtp Server", "mail.example.com")
        Store("Smtp Port", 587)
        ShowConfig(False, False,
            Menu("mnuEmail"),
            Sub(form)
                Assert.Equal("secret", Find(form, "txtPassword").Text)
                Dim server As TextBox = Find(form, "txtSmtpServer")
                ' The stored host and integer port are shown joined as host:port.
                Assert.Equal("mail.example.com:587", server.Text)
                ' Apply tracks whether the text differs from what was loaded, not whether it was
                ' ever edited, so typing the original back disables it again.
                server.Text = "mail.example.com"
                Assert.True(Find(form, "cmdApply").Enabled)
                server.Text = "mail.example.com:587"
                Assert.False(Find(form, "cmdApply").Enabled)
            End Sub,
            Fill("txtSmtpServer", "mail.example.com:25", "txtFromAddress", "not an address"),
            Click("cmdApply"),
            Answer("is not a valid email address"),
            Fill("txtFromAddress", ""),
            Click("cmdApply"),
            Answer("The email address is blank"),
            Fill("txtFromAddress", "config@example.com"),
            Click("cmdApply"),
            Click("cmdApply"))

        Assert.Equal("mail.example.com", Stored("Smtp Server"))
        ' Port 25 is saved as no Smtp Port value at all.
        Assert.Null(Stored("Smtp Port"))
        Assert.Equal("config@example.com", Stored("Smtp Address"))
        ' The password read from Base64 is saved encoded once, the same value that was seeded.
        Assert.Equal(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("secret")), Stored("Smtp Password"))
    End Sub

    <Fact>
    Public Sub ASaveThatFailsAtTheRunKeyStoresThePasswordEncodedOnceOnTheNextTry()
        Store("Smtp Password", Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("secret")))
        ShowConfig(False, False,
            Sub(form) Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(RunKeyName),
            Click("cmdApply"),
            Answer("Unable to open the key"),
            Click("cmdApply"),
            Answer("Unable to open the key"),
            Click("cmdCancel"))

        ' Even after two failed saves, the password is still encoded only once.
        Assert.Equal(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("secret")), Stored("Smtp Password"))
    End Sub

    <Fact>
    Public Sub AFailedEmailTestShowsTheReason()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        ' The listener is stopped right away, so nothing accepts connections on this free port and
        ' both tests fail. The first fails with a malformed sender and the second after the sender
        ' is fixed.
        listener.Stop()
        ShowConfig(False, False,
            Menu("mnuEmail"),
            Fill("txtSmtpServer", "127.0.0.1:" & port, "txtFromAddress", "config@example.com junk", "TextBoxToAddress", "admin@example.com"),
            Click("ButtonTest"),
            Answer("The test connection to the mail server failed. "),
            Fill("txtFromAddress", "config@example.com"),
            Click("ButtonTest"),
            Answer("The test connection to the mail server failed. "),
            Click("cmdCancel"),
            Click("cmdCancel"))
    End Sub

End Class
