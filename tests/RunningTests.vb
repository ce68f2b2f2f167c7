' Setting the times, the timer as it fires, the popup, and stopping.
Public Class RunningTests
    <Fact>
    Sub StartSavesTimesStartsTimerAndHides()
        Using main As frmMain = MainWindow("Reg_Sz")
            ' Time and AM/PM sit in separate combos and are joined, so "10:00" and "PM" are saved
            ' as "10:00PM".
            main.cmbStart.Text = "10:00" : main.cmbAMPMon.Text = "PM" : main.cmbEnd.Text = "7:00" : main.cmbAMPMoff.Text = "AM"
            ' Valid times raise no message box.
            Assert.Empty(Answer(Sub() main.btnStart.PerformClick()))
            Assert.Equal({"10:00PM", "7:00AM"}, {GetFromRegistry(OpCodes, "Start"), GetFromRegistry(OpCodes, "End")})
            Assert.True(main.tmrMain.Enabled)
            Assert.False(main.Visible)
        End Using
    End Sub

    <Fact>
    Sub StartWithEmptyTimesSavesNothing()
        Using main As frmMain = MainWindow("Reg_Sz")
            ' Empty combos raise exactly one message box; the OpCodes key stays absent because
            ' MainWindow deleted it and nothing was saved.
            Assert.Single(Answer(Sub() main.mnuRunStart.PerformClick()))
            Assert.Null(Registry.LocalMachine.OpenSubKey(OpCodes))
            Assert.False(main.tmrMain.Enabled)
        End Using
    End Sub

    ' Bedtime from start to end minutes away from now; a popup shows only inside it.
    <Theory>
    <InlineData(-2, 2, True)>
    <InlineData(2, 4, False)>
    <InlineData(-2, -4, True)>
    <InlineData(2, -2, False)>
    Sub TickShowsPopupInsideBedtime(ByVal startMinutes As Integer, ByVal endMinutes As Integer, ByVal popup As Boolean)
        Using main As frmMain = MainWindow("Reg_Sz")
            ' iCount is the shared popup count, reset so a popup here cannot reach the twentieth,
            ' which powers off.
            iCount = 0
            ' Rounded to the minute with "h:mmtt" so only the time of day remains; with -2 and -4
            ' the bedtime wraps past midnight and now lies inside it, while with 2 and -2 now lies
            ' between end and start.
            dStart = TimeValue(Format(Now.AddMinutes(startMinutes), "h:mmtt"))
            dEnd = TimeValue(Format(Now.AddMinutes(endMinutes), "h:mmtt"))
            ' A short interval lets several ticks fire within the 200 ms pump.
            main.tmrMain.Interval = 20
            main.tmrMain.Enabled = True
            Pump(200)
            main.tmrMain.Enabled = False
            Dim shown = Application.OpenForms.OfType(Of frmPopUp)().ToList()
            ' A popup only counts if it is topmost and says "Go to bed!".
            Assert.Equal(popup, shown.Any(Function(f) f.TopMost AndAlso f.Label1.Text = "Go to bed!"))
            ' Disposed so popups do not stay open into later tests.
            shown.ForEach(Sub(f) f.Dispose())
        End Using
    End Sub

    <Fact>
    Sub MarkerFileStopsTimerAndShowsWindow()
        Using main As frmMain = MainWindow("Reg_Sz", "10:00PM", "7:00AM")
            main.Hide()
            ' MONO_IOMAP maps backslashes when a file is written but not in File.Exists, which
            ' ShowMe asks with the literal name: the marker is moved to that name.
            File.WriteAllText("marker", "")
            File.Move("marker", "c:\startIW.txt")
            ' The timer is already running from the remembered times; a short interval makes the
            ' next tick find the marker quickly.
            main.tmrMain.Interval = 10
            Pump(100)
            ' The tick deletes the marker, stops the timer and shows the window again.
            Assert.False(File.Exists("c:\startIW.txt"))
            Assert.False(main.tmrMain.Enabled)
            Assert.True(main.Visible)
        End Using
    End Sub

    <Fact>
    Sub TwentiethPopupPowersOff()
        ' Win32Shutdown only prints to the console, so the console is captured to see it.
        Dim printed As New StringWriter
        Dim console As TextWriter = System.Console.Out
        System.Console.SetOut(printed)
        Try
            iCount = 0
            For popup As Integer = 1 To 20
                ' No shutdown may be requested before the twentieth popup is shown.
                Assert.DoesNotContain("Win32Shutdown", printed.ToString())
                Using frm As New frmPopUp
                    frm.Show()
                End Using
            Next
        Finally
            ' Restored in Finally so later tests print to the real console even if an assertion
            ' fails.
            System.Console.SetOut(console)
        End Try
        Assert.Contains("Win32Shutdown(12)", printed.ToString())
    End Sub

    <Fact>
    Sub InterruptAndStopEndTheTimer()
        Using main As frmMain = MainWindow("Reg_Sz", "10:00PM", "7:00AM")
            ' Interrupt stops the timer; the timer is then re-enabled so Stop is checked on its
            ' own.
            main.btnInterrupt.PerformClick()
            Assert.False(main.tmrMain.Enabled)
            main.tmrMain.Enabled = True
            main.mnuRunStop.PerformClick()
            Assert.False(main.tmrMain.Enabled)
        End Using
    End Sub

    <Fact>
    Sub HideHidesTheWindow()
        Using main As frmMain = MainWindow("Reg_Sz")
            main.mnuFileHide.PerformClick()
            Assert.False(main.Visible)
        End Using
    End Sub
End Class
