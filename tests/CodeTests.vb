' Enter Code (delaying bedtime) and the key form.
Public Class CodeTests
    ' The code "QWERTYAZFXCA" is 45 minutes; past midnight bedtime stays a time of day.
    <Theory>
    <InlineData("10:00PM", "10:45PM")>
    <InlineData("11:30PM", "12:15AM")>
    Sub CodeDelaysBedtimeByItsMinutes(ByVal start As String, ByVal delayed As String)
        ' Loads over the licence line "Reg_Sz" with a remembered bedtime; the code adds 45
        ' minutes, so 11:30PM becomes 12:15AM rather than a time on the next day.
        Using main As frmMain = MainWindow("Reg_Sz", start, "7:00AM")
            main.txtDelayCode.Text = "QWERTYAZFXCA"
            ' Answer closes the message box the click opens and returns its text, which must be a
            ' single extension notice.
            Dim said = Answer(Sub() main.btnCode.PerformClick())
            ' dStart is the shared bedtime start, which the code moves.
            Assert.Equal(TimeValue(delayed), dStart)
            Assert.StartsWith("Your curfew is extended until ", said.Single())
        End Using
    End Sub

    <Fact>
    Sub EmptyOrShortCodeChangesNothing()
        Using main As frmMain = MainWindow("Reg_Sz", "10:00PM", "7:00AM")
            main.txtDelayCode.Text = ""
            ' An empty box is refused with its own message before any length check.
            Assert.Equal({"There is no code to decypt!"}, Answer(Sub() main.btnCode.PerformClick()))
            ' Eleven characters, one short of the twelve-character code above, is refused
            ' differently.
            main.txtDelayCode.Text = "QWERTYAZFXC"
            Assert.Equal({"This is not a code I can use!"}, Answer(Sub() main.btnCode.PerformClick()))
            ' Neither refusal moved the remembered 10:00PM.
            Assert.Equal(TimeValue("10:00PM"), dStart)
        End Using
    End Sub

    <Fact>
    Sub KeyFormHidesMainWindowUntilClosed()
        Using main As frmMain = MainWindow("Reg_Sz")
            Dim mainShown As Boolean = True
            ' The assertion relies on the click waiting while the key form is open; react sees
            ' that form on a tick and records main's visibility then.
            Answer(Sub() main.mnuFileRegKey.PerformClick(),
                   Sub(f)
                       ' Closing the key form is what lets the click return.
                       If TypeOf f Is VaultInst Then mainShown = main.Visible : f.Close()
                   End Sub)
            Assert.False(mainShown)
            Assert.True(main.Visible)
        End Using
    End Sub

    <Fact>
    Sub InstallRefusesBadKeys()
        Using key As New VaultInst
            key.Show()
            ' All four boxes empty gives "Invalid license!"; four boxes of "AAAA" pass that check
            ' but fail as a corrupt key.
            Assert.Equal({"Invalid license!"}, Answer(Sub() key.cmdInst.PerformClick()))
            For Each box In {key.txtCode1, key.txtCode2, key.txtCode3, key.txtCode4}
                box.Text = "AAAA"
            Next
            Assert.Equal({"Corrupt key code!"}, Answer(Sub() key.cmdInst.PerformClick()))
            ' Neither refusal closes the key form.
            Assert.True(key.Visible)
        End Using
    End Sub
End Class
