' Stand-in for the VB runtime's GetObject(PathName), which binds a moniker through
' Marshal.BindToMoniker: Mono lacks it. Compiled into the program, this module member is found
' before Interaction.GetObject; it makes, with CreateObject, the class whose ProgId is the
' moniker's prefix, so "winmgmts:{(Shutdown)}" gives the WMI stand-in.
Module MonikerStub
    Public Function GetObject(ByVal PathName As String) As Object
        Return CreateObject(Split(PathName, ":")(0))
    End Function
End Module
