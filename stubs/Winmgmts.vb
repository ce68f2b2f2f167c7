' Stand-in for WMI (the "winmgmts" moniker): ExecQuery gives the operating-system object, and
' its Win32Shutdown prints the request with its flags instead of powering the PC off.
<System.Runtime.InteropServices.ProgId("winmgmts")>
Public Class WmiServiceStub
    Public Function ExecQuery(ByVal Query As String) As Object
        Return New Object() {New WmiOperatingSystemStub}
    End Function
End Class

Public Class WmiOperatingSystemStub
    Public Function Win32Shutdown(ByVal Flags As Integer) As Integer
        Console.WriteLine("WMI: Win32Shutdown(" & Flags & ") requested")
        Return 0
    End Function
End Class
