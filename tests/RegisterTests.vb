' Register Online, the browser and the licence service (stand-ins in stubs/).
Public Class RegisterTests
    ''' <summary>
    ''' Gives the browser half a second and then returns what it logged, or "" when nothing was
    ''' opened.
    ''' </summary>
    Function Opened() As String
        Pump(500)
        Return If(File.Exists("IExplore.log"), File.ReadAllText("IExplore.log"), "")
    End Function

    <Fact>
    Sub RefusedRegistrationOpensOrderPage()
        ' Deleted first so the check below sees only addresses opened by this test.
        File.Delete("IExplore.log")
        Using main As frmMain = MainWindow("Reg_Sz")
            Dim sent As String = Nothing
            Answer(Sub() main.mnuFilRegOL.PerformClick(),
                   Sub(f)
                       Dim reg = TryCast(f, frmRegister)
                       ' react runs on every tick, so sent guards the form from being submitted
                       ' more than once.
                       If reg Is Nothing OrElse sent IsNot Nothing Then Return
                       reg.txtPhone.Text = "555-123-4567"
                       reg.btnSubmit.PerformClick()
                       ' Read after submitting, when the unticked box has reformatted
                       ' "555-123-4567" as "(555)123-4567".
                       sent = reg.txtPhone.Text
                   End Sub)
            Assert.Equal("(555)123-4567", sent)
            ' After the refusal the register form is gone, and the order page for id BBIW is
            ' expected in the log.
            Assert.Empty(Application.OpenForms.OfType(Of frmRegister)())
        End Using
        Assert.Contains("http://www.shop.example/order.aspx?id=BBIW", Opened())
    End Sub

    <Fact>
    Sub TickedBoxSendsNumberAsTypedAndDownSiteIsSaid()
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' A loopback proxy address meant to make the service call fail, so the form reports the
        ' site down.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            Using reg As New frmRegister
                reg.Show()
                reg.CheckBox1.Checked = True
                reg.txtPhone.Text = "555-123-4567"
                Assert.Equal({"The verification site is down!"}, Answer(Sub() reg.btnSubmit.PerformClick()))
                ' With the box ticked the number is sent as typed, without formatting.
                Assert.Equal("555-123-4567", reg.txtPhone.Text)
                reg.btnClose.PerformClick()
                Assert.False(reg.Visible)
            End Using
        Finally
            ' Restored in Finally so later tests keep the default proxy even when an assertion
            ' fails.
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Sub PictureOpensVendorSite()
        File.Delete("IExplore.log")
        Using key As New VaultInst
            key.Show()
            ' PictureBox has no PerformClick, so its protected OnClick is invoked by reflection to
            ' raise Click.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(key.PictureBox1, {EventArgs.Empty})
        End Using
        Assert.Contains("http://www.vendor-site.example", Opened())
    End Sub

    <Fact>
    Sub ChangePhoneFormatsTenDigits()
        ' Text already in the (555)123-4567 form comes back unchanged, and five digits are left as
        ' they are.
        Assert.Equal("(555)123-4567", ChangePhone("(555)123-4567"))
        Assert.Equal("12345", ChangePhone("12345"))
    End Sub

    <Fact>
    Sub EveryServiceOperationGetsTheServiceAnswer()
        Dim client As New DayLic.MakeLicense
        For Each operation In {"GetLicense", "PopIt", "GetEuro", "VerifyMembership", "GetMembership", "WMLic", "WMReg"}
            ' WMReg takes a phone number and a code; every other operation takes one argument.
            Dim args As Object() = If(operation = "WMReg", {"(555)123-4567", "BBIW"}, {"key"})
            ' The licence service answers each operation with an empty result element, which the
            ' client returns as "".
            Assert.Equal("", CallByName(client, operation, CallType.Method, args))
            ' Begin takes two extra arguments, here Nothing, and returns the pending call that End
            ' then completes.
            Dim pending = CallByName(client, "Begin" & operation, CallType.Method, args.Concat({Nothing, Nothing}).ToArray())
            Assert.Equal("", CallByName(client, "End" & operation, CallType.Method, pending))
        Next
    End Sub
End Class
