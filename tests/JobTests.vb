Imports Microsoft.Win32

''' <summary>One test a job of shared/JOBS.md, through CreateObject and ShowConfig.</summary>
Public Class JobTests

    Public Sub New()
        CleanRegistry()
    End Sub

    <Fact>
    Public Sub Job1And2StoredSettingsFillTheDialogAndApplySavesThem()
        Store("Directory", "/opt/zalviren")
        Store("Broadcast Address", "10.1.2.255")
        Store("Realm", "7")

        Dim result As Integer = ShowConfig(False, False,
            Sub(form)
                Assert.Equal("Zalviren Starter Edition Configuration", form.Text)
                Assert.Equal("/opt/zalviren", Find(form, "txtDirectory").Text)
                Assert.Equal("255", Find(form, "_txtBroadcastAddress_3").Text)
                Assert.Equal("7", Find(form, "txtRealm").Text)
            End Sub,
            Fill("txtDirectory", "/srv/zalviren", "txtServerDrivePaths", "S:\data", "txtRealm", "42",
                 "_txtSubnetMask_0", "255", "_txtSubnetMask_1", "255", "_txtSubnetMask_2", "0", "_txtSubnetMask_3", "0"),
            Click("cmdApply"))

        Assert.Equal(-1, result)
        Assert.Equal("/srv/zalviren", Stored("Directory"))
        Assert.Equal("S:\data", Stored("Server Drive Paths"))
        Assert.Equal("42", Stored("Realm"))
        Assert.Equal("255.255.0.0", Stored("Subnet Mask"))
        Assert.Equal("10.1.2.255", Stored("Broadcast Address"))
    End Sub

End Class
