Imports System.Runtime.InteropServices

''' <summary>
''' Win32 declarations used by the forms of this library.
''' </summary>
Friend NotInheritable Class NativeMethods

    Friend Enum EditMessages As Integer
        EM_SETCUEBANNER = &H1501
    End Enum

    <DllImport("user32.dll", CharSet:=CharSet.Unicode)>
    Friend Shared Function SendMessage(hWnd As IntPtr, msg As EditMessages, wParam As IntPtr, <MarshalAs(UnmanagedType.LPWStr)> lParam As String) As IntPtr
    End Function

End Class
