Option Strict On
Option Explicit On

Imports Microsoft.Win32

''' <summary>
''' Keeps the editable settings in shared public fields and moves them to and from the registry.
''' QueryConfigurationData fills the fields from the application key and the Run key.
''' UpdateConfigurationData writes them back. The M5 helpers wrap single value reads, writes and
''' deletes.
''' </summary>
Module moduleStarterEditionConfiguration

    ''' <summary>
    ''' Used as the caption of the information and error message boxes.
    ''' </summary>
    Public Const gsAPP_NAME As String = "Zalviren Starter Edition Configuration"
    ''' <summary>
    ''' Joined to sDirectory and "\Exe\" to build the command that UpdateConfigurationData stores in
    ''' the Run key.
    ''' </summary>
    Public Const gsTARGET_APP_EXE As String = "Zalviren.exe"
    ''' <summary>
    ''' Serves both as the application subkey name under Software and as the value name of the
    ''' autostart entry in the Run key.
    ''' </summary>
    Public Const gsTARGET_APP_NAME As String = "Starter Edition"
    Public Const gsTARGET_APP_NAME_ALT As String = "Workstation"

    ''' <summary>
    ''' The DSP defaults are strings because the settings are stored as REG_SZ.
    ''' QueryConfigurationData applies them when the loaded field is still empty.
    ''' </summary>
    Public Const gsDspShortTimeout As String = "10000"
    Public Const gsDspLongTimeout As String = "20000"
    Public Const gsDspReadSize As String = "1024"
    Public Const gsDspWriteSize As String = "1024"
    Public Const gsDefaultOctet As String = "255"
    ''' <summary>
    ''' Fallback realm, applied right after "Realm" is read when that value is absent or empty.
    ''' </summary>
    Public Const gsRealm As String = "1"
    Public Const gsDefaultRows As String = "9"
    Public Const gsDefaultColumns As String = "14"
    ''' <summary>
    ''' A port equal to this is saved as 0, which deletes "Smtp Port". The absent value then reads
    ''' back as 0.
    ''' </summary>
    Public Const DEFAULT_SMTP_PORT As UShort = 25

    Public Const ERROR_ACCESS_DENIED As Integer = 5

    ''' <summary>
    ''' Bit flags for the "Mail Message Options" DWORD. Loading tests only MessageOptionHtmlOnly,
    ''' and saving writes 1 or deletes the value.
    ''' </summary>
    Public Enum MessageOptions
        None = 0
        MessageOptionHtmlOnly = &H1
        MessageOptionTextAndHtml = &H2
        MessageOptionRawHtml = &H4
    End Enum

    Public bFormLoad As Boolean
    ''' <summary>
    ''' Selects HKEY_LOCAL_MACHINE instead of HKEY_CURRENT_USER as the root of the application key
    ''' for both loading and saving.
    ''' </summary>
    Public bAdminMode As Boolean = False ' True for Administrator, default False for User
    ''' <summary>
    ''' Derived from whether the Run entry exists, not from the application key.
    ''' </summary>
    Public bAutoStartServer As Boolean = False ' True if autostart
    Public bAutoStartWorkstation As Boolean = False ' True if autostart
    ''' <summary>
    ''' When False, the diagnostic fields are neither loaded nor saved, so their registry values
    ''' stay as they are.
    ''' </summary>
    Public bDiagnosticMode As Boolean = False ' True if diagnostics
    Public bDisableSoftwareUpdates As Boolean = False ' True if disabling software updates
    Public bEnableSsl As Boolean = False       ' Dont set true by default
    Public bHtmlMailFormat As Boolean = False ' True for HTML format
    ''' <summary>
    ''' The string fields mirror REG_SZ values. A value that is absent or not REG_SZ leaves the
    ''' field unchanged on load, and an empty or Nothing field deletes the value on save.
    ''' </summary>
    Public sAdapter As String
    Public sAmMessageLevel As String
    Public sBroadcastAddress As String
    Public sCaDebugLevel As String
    Public sCheckFileSystem As String
    Public sCommandLine As String
    Public sDbsTraceLevel As String
    Public sDirectory As String
    Public sDspLongTimeout As String
    Public sDspReadSize As String
    Public sDspShortTimeout As String
    Public sDspWriteSize As String
    Public sDxsTraceLevel As String
    ''' <summary>
    ''' Held as plain text in memory and stored as Base64 of its ASCII bytes.
    ''' </summary>
    Public sEmailPassword As String
    Public sEmailUsername As String
    Public sFastStartup As String
    Public sFromAddress As String
    Public sFtLog As String
    Public sHostName As String
    Public sInstallFile As String
    Public sLanguage As String
    Public sLogLevel As String
    Public sMmgLog As String
    Public sNoRelocate As String
    Public sRealm As String
    Public sSaveText As String
    Public sScreenColumns As String
    Public sScreenRows As String
    Public sServerDrivePaths As String
    Public sSmtpServer As String
    Public sStaticRWSConfig As String
    Public sSubnetMask As String
    Public sTraceLogging As String
    Public uStartValue As Integer
    ''' <summary>
    ''' Holds 0 when "Smtp Port" is absent, including after a save of the default port.
    ''' </summary>
    Public uwSmtpPort As UShort
    Public RestartRequired As Boolean

    ''' <summary>
    ''' Returns a writable handle that the caller must Close, or Nothing if opening and creating
    ''' both fail. On first creation of a per-user key it seeds the new key from the machine-wide
    ''' key at the same path.
    ''' </summary>
    Function M5OpenApplicationKey(ByRef applicationName As String, Optional ByVal adminMode As Boolean = False) As RegistryKey
        ' set up root as HKEY_LOCAL_MACHINE for admin, HKEY_CURRENT_USER for user
        Dim root As RegistryKey = If(adminMode, Registry.LocalMachine, Registry.CurrentUser)
        ' With applicationName equal to gsTARGET_APP_NAME, the path ends in "\Starter Edition".
        Dim applicationKeyName As String = "Software\Zalviren\" + applicationName

        Try
            ' try to open the application key
            Dim applicationKey As RegistryKey = root.OpenSubKey(applicationKeyName, RegistryKeyPermissionCheck.ReadWriteSubTree)

            ' if we couldn't open the key then try to create it
            If applicationKey Is Nothing Then

                ' CreateSubKey also creates any missing parent keys.
                applicationKey = root.CreateSubKey(applicationKeyName, RegistryKeyPermissionCheck.ReadWriteSubTree)
                ' Seeding happens only for a newly created user key, so machine settings act as
                ' the starting defaults for each user.
                If Not adminMode Then

                    Try

                        ' Opened read-only; only the user copy is written.
                        Dim adminKey As RegistryKey = Registry.LocalMachine.OpenSubKey(applicationKeyName, RegistryKeyPermissionCheck.ReadSubTree)
                        ' The notice appears only when the machine key exists and the whole copy
                        ' returned True.
                        If Not adminKey Is Nothing And M5CopyRegistryKey(adminKey, applicationKey) Then _
                            MessageBox.Show("Default configuration settings have been used.  Please review these settings now and click the Close button when you are finished.", gsAPP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' When no machine key exists, the resulting exception falls into the Catch
                        ' below. The new, empty user key is still returned.
                        adminKey.Close()

                    Catch ex As Exception

                        ' there is no admin key
                    End Try
                End If
            End If

            Return applicationKey
        Catch ex As Exception
        End Try

        ' Reached when opening or creating throws, for example for lack of rights under
        ' HKEY_LOCAL_MACHINE.
        Return Nothing
    End Function

    ''' <summary>
    ''' Accepts only REG_DWORD values. A missing value makes GetValueKind throw, which is caught. In
    ''' that case, and for any other kind, the method returns False and leaves longValue untouched.
    ''' .NET returns a DWORD as Int32, so a stored value above 2^31 - 1 arrives negative.
    ''' </summary>
    Function M5QueryLongValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByRef longValue As Long) As Boolean
        If (hKey Is Nothing) Or String.IsNullOrEmpty(valueName) Then Throw New ArgumentException()

        Try
            If hKey.GetValueKind(valueName) = RegistryValueKind.DWord Then
                longValue = CType(hKey.GetValue(valueName), Long)
                Return True
            End If
        Catch ex As System.Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Convenience form that returns the number directly. longValue starts at 0, so an absent or
    ''' non-DWORD value yields 0 and sets result to False.
    ''' </summary>
    Function M5QueryLongValue(ByRef hKey As RegistryKey, ByRef valueName As String, Optional ByRef result As Boolean = Nothing) As Long
        Dim longValue As Long = Nothing

        result = M5QueryLongValue(hKey, valueName, longValue)

        Return longValue
    End Function

    ''' <summary>
    ''' Stores the number as REG_DWORD. Any exception from SetValue, such as a value that does not
    ''' fit the DWORD conversion, becomes a False return.
    ''' </summary>
    Function M5SetLongValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByVal longValue As Long) As Boolean
        If (hKey Is Nothing) Or String.IsNullOrEmpty(valueName) Then Throw New ArgumentException()

        Try
            hKey.SetValue(valueName, longValue, RegistryValueKind.DWord)
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Treats 0 as "not set": the value is deleted instead of storing 0, and readers get 0 back
    ''' through M5QueryLongValue. Deletion counts as success even when there was nothing to delete.
    ''' A failed write shows an error box and returns False.
    ''' </summary>
    Function M5UpdateLongValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByVal longValue As Long) As Boolean
        Dim bResult As Boolean

        ' For example, bEnableSsl False passes 0, so "Smtp SSL" is removed rather than written as
        ' 0.
        If longValue = 0 Then
            M5DeleteValue(hKey, valueName)
            bResult = True
        Else
            bResult = M5SetLongValue(hKey, valueName, longValue)
        End If

        If Not bResult Then

            ' raise an error
            MessageBox.Show("An error occurred while updating the value " + valueName, "Zalviren Starter Edition Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Reads only REG_SZ. A missing value or one of another kind, such as REG_EXPAND_SZ, returns
    ''' False and leaves stringValue as it was. This is why the shared fields keep their earlier
    ''' contents for absent settings.
    ''' </summary>
    Function M5QueryStringValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByRef stringValue As String) As Boolean
        If (hKey Is Nothing) Or String.IsNullOrEmpty(valueName) Then Throw New ArgumentException()

        Try
            If hKey.GetValueKind(valueName) = RegistryValueKind.String Then
                stringValue = CType(hKey.GetValue(valueName), String)
                Return True
            End If
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Writes REG_SZ, turning any exception into False.
    ''' </summary>
    Function M5SetStringValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByRef stringValue As String) As Boolean
        If (hKey Is Nothing) Or String.IsNullOrEmpty(valueName) Then Throw New ArgumentException()

        Try
            hKey.SetValue(valueName, stringValue, RegistryValueKind.String)
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' An empty or Nothing string deletes the value, mirroring the zero rule of M5UpdateLongValue.
    ''' </summary>
    Function M5UpdateStringValue(ByRef hKey As RegistryKey, ByRef valueName As String, ByRef stringValue As String) As Boolean
        Dim bResult As Boolean

        If String.IsNullOrEmpty(stringValue) Then
            M5DeleteValue(hKey, valueName)
            bResult = True
        Else
            bResult = M5SetStringValue(hKey, valueName, stringValue)
        End If

        If Not bResult Then

            ' raise an error
            MessageBox.Show("An error occurred while updating the value " + valueName, "Zalviren Starter Edition Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' DeleteValue throws when the value does not exist, so that case returns False. The Update
    ''' helpers ignore that result.
    ''' </summary>
    Function M5DeleteValue(ByRef hKey As RegistryKey, ByRef valueName As String) As Boolean
        If (hKey Is Nothing) Or String.IsNullOrEmpty(valueName) Then Throw New ArgumentException()

        Try
            hKey.DeleteValue(valueName)
            Return True
        Catch ex As Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Copies every value with its original kind, then recurses into each subkey, creating it under
    ''' the destination. A failure at one level is caught at that level and returns False, leaving
    ''' what was already copied in place.
    ''' </summary>
    Function M5CopyRegistryKey(ByVal sourceKey As RegistryKey, ByVal destinationKey As RegistryKey) As Boolean
        Try
            ' Copy all values from source to destination

            Dim valueName As String
            Dim value As Object
            Dim valueKind As RegistryValueKind

            For Each valueName In sourceKey.GetValueNames()
                value = sourceKey.GetValue(valueName)
                ' Reading the kind keeps a DWORD a DWORD and a string a string in the copy.
                valueKind = sourceKey.GetValueKind(valueName)

                destinationKey.SetValue(valueName, value, valueKind)
            Next

            ' Copy sub keys from source to destination 
            ' Recursively copy sub keys from here

            Dim subKeyName As String
            Dim sourceSubkey As RegistryKey
            Dim destinationSubKey As RegistryKey

            For Each subKeyName In sourceKey.GetSubKeyNames()
                ' Opened read-only, since only the destination is written.
                sourceSubkey = sourceKey.OpenSubKey(subKeyName)
                ' CreateSubKey opens the subkey if it already exists, so existing destination
                ' values are overwritten rather than duplicated.
                destinationSubKey = destinationKey.CreateSubKey(subKeyName)

                M5CopyRegistryKey(sourceSubkey, destinationSubKey)
                ' Both handles are closed after the recursive call finishes with them.
                sourceSubkey.Close()
                destinationSubKey.Close()
            Next

            Return True
        Catch ex As System.Exception
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Returns the autostart command stored under gsTARGET_APP_NAME in the Run key of the chosen
    ''' root. The result is Nothing when the entry is absent.
    ''' </summary>
    Function M5GetRunValue(Optional ByRef adminMode As Boolean = False) As String
        Dim root As RegistryKey = If(adminMode, Registry.LocalMachine, Registry.CurrentUser)

        Dim regKey As RegistryKey = root.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadSubTree)
        Dim result As String = CStr(regKey.GetValue(gsTARGET_APP_NAME))

        regKey.Close()

        Return result
    End Function

    ''' <summary>
    ''' An empty or Nothing command removes the autostart entry, and any other text is written as
    ''' REG_SZ. False, with an error box, comes only from a failed write or an unopenable Run key.
    ''' </summary>
    Function M5SetRunValue(ByRef stringValue As String, Optional ByRef adminMode As Boolean = False) As Boolean
        Dim root As RegistryKey = If(adminMode, Registry.LocalMachine, Registry.CurrentUser)

        Dim regKey As RegistryKey = root.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", RegistryKeyPermissionCheck.ReadWriteSubTree)
        Dim bResult As Boolean = True

        If regKey IsNot Nothing Then
            If String.IsNullOrEmpty(stringValue) Then
                Try
                    ' Deleting an entry that is not there throws. The exception is swallowed, so
                    ' turning autostart off when it is already off still returns True.
                    regKey.DeleteValue(gsTARGET_APP_NAME)

                Catch ex As Exception
                End Try
            Else
                Try
                    regKey.SetValue(gsTARGET_APP_NAME, stringValue)

                Catch ex As Exception
                    bResult = False
                    MessageBox.Show(Nothing, "Error updating " + gsTARGET_APP_NAME + " run setting", "Zalviren Starter Edition Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If

            regKey.Close()
        Else
            bResult = False
            MessageBox.Show(Nothing, "Unable to open the key HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "Zalviren Starter Edition Configuration Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        Return bResult
    End Function

    ''' <summary>
    ''' Fills the shared fields from the application key, then derives the autostart flag from the
    ''' Run key and applies DSP defaults. Returns False only when the application key cannot be
    ''' obtained. Individual missing values never fail the load.
    ''' </summary>
    Function QueryConfigurationData() As Boolean
        Dim applicationKey As RegistryKey = M5OpenApplicationKey(gsTARGET_APP_NAME, bAdminMode)

        If applicationKey Is Nothing Then Return False

        M5QueryStringValue(applicationKey, "Broadcast Address", sBroadcastAddress)
        M5QueryStringValue(applicationKey, "Default Language", sLanguage)
        M5QueryStringValue(applicationKey, "Directory", sDirectory)
        M5QueryStringValue(applicationKey, "Server Drive Paths", sServerDrivePaths)
        M5QueryStringValue(applicationKey, "Realm", sRealm)

        If String.IsNullOrEmpty(sRealm) Then sRealm = gsRealm
        M5QueryStringValue(applicationKey, "Subnet Mask", sSubnetMask)
        M5QueryStringValue(applicationKey, "Adapter", sAdapter)
        M5QueryStringValue(applicationKey, "Install File", sInstallFile)

        ' Diagnostic settings are loaded only in diagnostic mode, matching
        ' UpdateConfigurationData.
        If bDiagnosticMode Then
            M5QueryStringValue(applicationKey, "DSP Read Size", sDspReadSize)
            M5QueryStringValue(applicationKey, "DSP Write Size", sDspWriteSize)
            M5QueryStringValue(applicationKey, "DSP Short Timeout", sDspShortTimeout)
            M5QueryStringValue(applicationKey, "DSP Long Timeout", sDspLongTimeout)
            M5QueryStringValue(applicationKey, "Command Line", sCommandLine)
            M5QueryStringValue(applicationKey, "AM Message Level", sAmMessageLevel)
            M5QueryStringValue(applicationKey, "CA Debug Level", sCaDebugLevel)
            M5QueryStringValue(applicationKey, "DBS Trace Level", sDbsTraceLevel)
            M5QueryStringValue(applicationKey, "DXS Trace Level", sDxsTraceLevel)
            M5QueryStringValue(applicationKey, "FT Log", sFtLog)
            M5QueryStringValue(applicationKey, "Log Level", sLogLevel)
            M5QueryStringValue(applicationKey, "MMG Log", sMmgLog)
            M5QueryStringValue(applicationKey, "TraceLogging", sTraceLogging)
        End If

        M5QueryStringValue(applicationKey, "Host Name", sHostName)
        M5QueryStringValue(applicationKey, "Rows", sScreenRows)
        M5QueryStringValue(applicationKey, "Columns", sScreenColumns)

        ' An absent DWORD reads as 0 and so gives False.
        bAutoStartWorkstation = (M5QueryLongValue(applicationKey, "Auto Start Workstation") <> 0)

        M5QueryStringValue(applicationKey, "Smtp Server", sSmtpServer)
        ' An absent "Smtp Port" gives 0, which is the form in which the default port 25 is saved.
        uwSmtpPort = CType(M5QueryLongValue(applicationKey, "Smtp Port"), UShort)

        bEnableSsl = (M5QueryLongValue(applicationKey, "Smtp SSL") <> 0)

        ' Only bit &H1 is tested. A stored 1 or 3 gives True, while 2 (MessageOptionTextAndHtml
        ' alone) gives False.
        bHtmlMailFormat = ((M5QueryLongValue(applicationKey, "Mail Message Options") And MessageOptions.MessageOptionHtmlOnly) <> MessageOptions.None)

        M5QueryStringValue(applicationKey, "Smtp Address", sFromAddress)
        M5QueryStringValue(applicationKey, "Smtp Username", sEmailUsername)

        ' Starting from String.Empty makes an absent password decode to an empty string.
        Dim sEncryptedPassword As String = String.Empty

        M5QueryStringValue(applicationKey, "Smtp Password", sEncryptedPassword)

        Try
            ' Reverses the save step: Base64 to bytes, then bytes to ASCII text. For example,
            ' "YWJj" becomes "abc".
            sEmailPassword = System.Text.Encoding.ASCII.GetString(System.Convert.FromBase64String(sEncryptedPassword))

        Catch ex As Exception
            ' Text that is not valid Base64 is kept as stored.
            sEmailPassword = sEncryptedPassword
        End Try

        bDisableSoftwareUpdates = (M5QueryLongValue(applicationKey, "Disable Software Updates") <> 0)
        M5QueryStringValue(applicationKey, "Check File System", sCheckFileSystem)
        M5QueryStringValue(applicationKey, "Static RWS Config", sStaticRWSConfig)
        M5QueryStringValue(applicationKey, "Fast Startup", sFastStartup)
        M5QueryStringValue(applicationKey, "No Relocate", sNoRelocate)

        ' The key is closed before the Run key is read, so the two keys are never open at once.
        applicationKey.Close()

        ' Called without adminMode, so this always reads the current user's Run key, whatever
        ' bAdminMode is.
        bAutoStartServer = Not String.IsNullOrEmpty(M5GetRunValue())

        ' In Visual Basic, comparing Nothing with String.Empty is True, so unset fields also
        ' receive the defaults.
        If sDspReadSize = String.Empty Then sDspReadSize = gsDspReadSize
        If sDspWriteSize = String.Empty Then sDspWriteSize = gsDspWriteSize
        If sDspShortTimeout = String.Empty Then sDspShortTimeout = gsDspShortTimeout
        If sDspLongTimeout = String.Empty Then sDspLongTimeout = gsDspLongTimeout

        Return True
    End Function

    ''' <summary>
    ''' Writes every field back in a fixed order and stops at the first failed write, keeping the
    ''' writes already made. Then it sets or clears the autostart entry. Returns True only when
    ''' every step succeeded.
    ''' </summary>
    Function UpdateConfigurationData() As Boolean
        Dim applicationKey As RegistryKey = M5OpenApplicationKey(gsTARGET_APP_NAME, bAdminMode)

        If applicationKey Is Nothing Then

            MessageBox.Show("Unable to open the HKEY_CURRENT_USER\Software\Zalviren\Starter Edition key.", gsAPP_NAME, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

        Try
            If Not M5UpdateStringValue(applicationKey, "Broadcast Address", sBroadcastAddress) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Default Language", sLanguage) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Directory", sDirectory) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Server Drive Paths", sServerDrivePaths) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Realm", sRealm) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Subnet Mask", sSubnetMask) Then Return False

            ' Diagnostic values are written only in diagnostic mode, so they are left untouched
            ' otherwise.
            If bDiagnosticMode Then
                If Not M5UpdateStringValue(applicationKey, "DSP Read Size", sDspReadSize) Then Return False
                If Not M5UpdateStringValue(applicationKey, "DSP Write Size", sDspWriteSize) Then Return False
                If Not M5UpdateStringValue(applicationKey, "DSP Short Timeout", sDspShortTimeout) Then Return False
                If Not M5UpdateStringValue(applicationKey, "DSP Long Timeout", sDspLongTimeout) Then Return False
                If Not M5UpdateStringValue(applicationKey, "Command Line", sCommandLine) Then Return False
                If Not M5UpdateStringValue(applicationKey, "AM Message Level", sAmMessageLevel) Then Return False
                If Not M5UpdateStringValue(applicationKey, "CA Debug Level", sCaDebugLevel) Then Return False
                If Not M5UpdateStringValue(applicationKey, "DBS Trace Level", sDbsTraceLevel) Then Return False
                If Not M5UpdateStringValue(applicationKey, "DXS Trace Level", sDxsTraceLevel) Then Return False
                If Not M5UpdateStringValue(applicationKey, "FT Log", sFtLog) Then Return False
                If Not M5UpdateStringValue(applicationKey, "Log Level", sLogLevel) Then Return False
                If Not M5UpdateStringValue(applicationKey, "MMG Log", sMmgLog) Then Return False
                If Not M5UpdateStringValue(applicationKey, "TraceLogging", sTraceLogging) Then Return False
            End If

            If Not M5UpdateStringValue(applicationKey, "Host Name", sHostName) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Rows", sScreenRows) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Columns", sScreenColumns) Then Return False

            ' Booleans are stored as 1, and False deletes the value through the zero rule.
            If Not M5UpdateLongValue(applicationKey, "Auto Start Workstation", If(bAutoStartWorkstation, 1, 0)) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Smtp Server", sSmtpServer) Then Return False

            ' This also changes the shared field, so after a save of port 25 the in-memory port
            ' reads 0.
            If uwSmtpPort = DEFAULT_SMTP_PORT Then
                uwSmtpPort = 0
            End If

            If Not M5UpdateLongValue(applicationKey, "Smtp Port", uwSmtpPort) Then Return False
            If Not M5UpdateLongValue(applicationKey, "Smtp SSL", If(bEnableSsl, 1, 0)) Then Return False
            ' Only 1 or deletion is written, so other MessageOptions bits in a stored value are
            ' not kept.
            If Not M5UpdateLongValue(applicationKey, "Mail Message Options", If(bHtmlMailFormat, 1, 0)) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Smtp Address", sFromAddress) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Smtp Username", sEmailUsername) Then Return False
            ' Encoding.ASCII replaces characters outside ASCII with "?", so such passwords do not
            ' survive the round trip. An empty password encodes to an empty string and deletes
            ' "Smtp Password".
            Dim sEncryptedPassword As String = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(sEmailPassword))
            If Not M5UpdateStringValue(applicationKey, "Smtp Password", sEncryptedPassword) Then Return False
            If Not M5UpdateLongValue(applicationKey, "Disable Software Updates", If(bDisableSoftwareUpdates, 1, 0)) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Check File System", sCheckFileSystem) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Static RWS Config", sStaticRWSConfig) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Adapter", sAdapter) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Install File", sInstallFile) Then Return False
            If Not M5UpdateStringValue(applicationKey, "Fast Startup", sFastStartup) Then Return False
            If Not M5UpdateStringValue(applicationKey, "No Relocate", sNoRelocate) Then Return False
        Finally
            ' The Finally also runs on each early Return False, so the key is always closed.
            applicationKey.Close()
        End Try

        ' For example, sDirectory "C:\App" gives "C:\App\Exe\" followed by gsTARGET_APP_EXE.
        ' Autostart off gives an empty string, which removes the entry.
        Dim stringValue As String = If(bAutoStartServer, sDirectory + "\Exe\" + gsTARGET_APP_EXE, String.Empty)

        ' Called without adminMode, so the current user's Run key is written, the same key that
        ' QueryConfigurationData reads.
        If Not M5SetRunValue(stringValue) Then
            Return False
        End If

        Return True
    End Function

End Module
