''' <summary>
''' Checks what loading the main window does with the licence file line in WINDIR and the remembered
''' times. With no file, loading starts a seven-day trial and adds a Run entry. Remembered times
''' fill the combos and start the timer, and a past date refuses to run.
''' </summary>
Public Class StartTests
    <Fact>
    Sub FirstStartWritesTrialAndRunEntry()
        ' Removed first so the Run entry checked below must have been written by this load.
        Registry.LocalMachine.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Run", False)
        Using main As frmMain = MainWindow(Nothing)
            ' The trial file's first line is the expiry date, today plus seven days in MM/dd/yyyy.
            Assert.Equal(Format(Today.AddDays(7), "MM/dd/yyyy"), File.ReadAllLines(Path.Combine(WinDir, "IWBB.dat"))(0))
            Assert.EndsWith("\sydelia.exe", GetFromRegistry("Software\Microsoft\Windows\CurrentVersion\Run", "sydelia"))
            Assert.Equal(FormWindowState.Normal, main.WindowState)
            Assert.False(main.tmrMain.Enabled)
        End Using
    End Sub

    <Fact>
    Sub RememberedTimesFillCombosAndStartTimer()
        Using main As frmMain = MainWindow("Reg_Sz", "10:00PM", "7:00AM")
            Assert.Equal({"10:00", "PM", "7:00", "AM"}, {main.cmbStart.Text, main.cmbAMPMon.Text, main.cmbEnd.Text, main.cmbAMPMoff.Text})
            Assert.True(main.tmrMain.Enabled)
        End Using
    End Sub

    <Fact>
    Sub ExpiredTrialRefusesStart()
        Dim main As frmMain = Nothing
        ' main is assigned inside the action because loading over yesterday's date shows the
        ' expiry message box.
        Assert.Equal({"The demo has expired!"}, Answer(Sub() main = MainWindow(Format(Today.AddDays(-1), "MM/dd/yyyy"))))
        main.cmbStart.Text = "10:00" : main.cmbAMPMon.Text = "PM" : main.cmbEnd.Text = "7:00" : main.cmbAMPMoff.Text = "AM"
        Assert.Equal({"The program won't work until you pay for it!"}, Answer(Sub() main.btnStart.PerformClick()))
        Assert.False(main.tmrMain.Enabled)
        ' Not in a Using block, so disposed explicitly.
        main.Dispose()
    End Sub
End Class
