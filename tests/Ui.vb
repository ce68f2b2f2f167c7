' Drives the program's forms as a user does: what a click shows in a message box is read and
' the box closed, since MsgBox waits for an answer.
Module Ui
    Public ReadOnly WinDir As String = Environment.GetEnvironmentVariable("WINDIR")
    Public Const OpCodes As String = "SOFTWARE\WinIntWiz\OpCodes"

    ' Runs action; every message box it opens is closed and its text returned, and each other
    ' open form is handed to react while the action waits.
    Function Answer(ByVal action As Action, Optional ByVal react As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.GetType().Name = "MessageBoxForm" Then
                        seen.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                        f.Close()
                    ElseIf react IsNot Nothing Then
                        react(f)
                    End If
                Next
            End Sub
        watch.Start()
        Try
            action()
        Finally
            watch.Dispose()
        End Try
        Return seen
    End Function

    ' Lets the forms and their timers run for a while, as the message loop does.
    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ' A main window loaded over the given licence file line (Nothing: no file) and remembered times.
    Function MainWindow(ByVal license As String, Optional ByVal start As String = Nothing, Optional ByVal [end] As String = Nothing) As frmMain
        File.Delete(Path.Combine(WinDir, "IWBB.dat"))
        If license IsNot Nothing Then File.WriteAllText(Path.Combine(WinDir, "IWBB.dat"), license & vbCrLf)
        Registry.LocalMachine.DeleteSubKeyTree(OpCodes, False)
        If start IsNot Nothing Then SaveToRegistry(OpCodes, "Start", start)
        If [end] IsNot Nothing Then SaveToRegistry(OpCodes, "End", [end])
        bDemo = False
        Dim main As New frmMain
        main.Show()
        Return main
    End Function
End Module
