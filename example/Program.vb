''' <summary>
''' A COM client's part: creates TalteTro.Control, sets its modes and shows the dialog.
''' Switches: /admin for AdminMode, /diag for DiagnosticMode.
''' </summary>
Module Program

    <STAThread>
    Function Main(args As String()) As Integer
        ' Stands in for Windows, which always has this key; Mono's registry starts empty.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").Close()

        Dim control As Object = CreateObject("TalteTro.Control")
        control.AdminMode = Array.IndexOf(args, "/admin") >= 0
        control.DiagnosticMode = Array.IndexOf(args, "/diag") >= 0

        Dim result As Integer = control.ShowConfig()
        Console.WriteLine("ShowConfig returned {0}", result)
        Return result
    End Function

End Module
