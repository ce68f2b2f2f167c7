Imports Microsoft.Win32
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Runs once at startup to decide whether to start monitoring. It first checks the demo end
    ''' date, then restores the saved start and end times into the combo boxes and dStart/dEnd. The
    ''' timer is armed only if all of these steps succeed.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Reads the first line of the resource file; it will contain the date the demo will end
        Dim sDemoEnd As String = ReadLicense()

        'Checks to see if demo has expired
        Try
            ' If the license text cannot be parsed as a date, DateValue throws, the empty Catch
            ' swallows it, and loading carries on as if there were no expiry.
            Dim dDemoEnd As Date = DateValue(sDemoEnd)
            If dDemoEnd < Today Then
                MsgBox("The demo has expired!", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, _
                            "Time to order the program!")
                ' bDemo stays set for the session, so btnStart_Click refuses to run while the
                ' timer is left off.
                bDemo = True
                Exit Sub
            End If
        Catch err As Exception
            'There is no error handler, file is assumed to be registered
        End Try


        'Sets the remembered start and end times
        Dim sRegPath As String = "SOFTWARE\WinIntWiz\OpCodes"
        Dim sStart, sEnd As String

        Try
            ' Any exception from reading either value is treated as first use: a setup prompt is
            ' shown and the timer is not started.
            sStart = GetFromRegistry(sRegPath, "Start")
            sEnd = GetFromRegistry(sRegPath, "End")
        Catch err As Exception
            MsgBox("You have not set up the program yet!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Enter a bed and wake up time!")
            Exit Sub
        End Try

        ' When no start time is stored, the form is left visible in normal state and the timer is
        ' not armed.
        If Not sStart Is Nothing Then
            Try
                dStart = TimeValue(sStart)
                ' Stored values look like "10:00PM", so the text before the last two characters
                ' ("10:00") goes to the time combo and the final two characters ("PM") go to the
                ' AM/PM combo.
                cmbStart.Text = Mid(sStart, 1, sStart.Length - 2)
                cmbAMPMon.Text = Mid(sStart, sStart.Length - 1, 2)
            Catch err As Exception
                MsgBox(err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "An error has occurred!")
                Exit Sub
            End Try
        Else
            Me.WindowState = FormWindowState.Normal
            Exit Sub
        End If
        If Not sEnd Is Nothing Then
            Try
                dEnd = TimeValue(sEnd)
                cmbEnd.Text = Mid(sEnd, 1, sEnd.Length - 2)
                cmbAMPMoff.Text = Mid(sEnd, sEnd.Length - 1, 2)
            Catch err As Exception
                MsgBox(err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "An error has occurred!")
                Exit Sub
            End Try
        End If

        tmrMain.Interval = 30000 '30 seconds
        tmrMain.Enabled = True
    End Sub


    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

        'First does it's bit of user mollycoddling
        If bDemo Then
            MsgBox("The program won't work until you pay for it!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "Demo has expired!")
            Exit Sub
        End If
        Dim sRegPath As String = "SOFTWARE\WinIntWiz\OpCodes"

        Dim sStart, sEnd As String
        'Gets the start & end times; sets the timer
        Try
            ' The combined text, e.g. "10:00" & "PM", matches the format that frmMain_Load splits
            ' apart.
            sStart = cmbStart.Text & cmbAMPMon.Text
            sEnd = cmbEnd.Text & cmbAMPMoff.Text
        Catch err As Exception
            MsgBox(err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "An error has occurred")
            Exit Sub
        End Try

        If sStart Is Nothing Or sEnd Is Nothing Then
            MsgBox("You must have a valid start and end time", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "User error!")
            Exit Sub
        End If
        Try
            dStart = TimeValue(sStart)
            dEnd = TimeValue(sEnd)
        Catch err As Exception
            MsgBox(err.Message, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "An error has occurred!")
            Exit Sub
        End Try

        'Remember the start time
        SaveToRegistry(sRegPath, "Start", sStart)
        SaveToRegistry(sRegPath, "End", sEnd)

        tmrMain.Interval = 30000 '30 seconds
        tmrMain.Enabled = True
        ' The timer keeps running while the form is hidden; tmrMain_Tick brings it back.
        Me.Visible = False
        Me.WindowState = FormWindowState.Minimized

    End Sub


    Private Sub tmrMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMain.Tick

        ' The "HH" pattern gives 24-hour digits with an AM/PM suffix, e.g. "14:05PM".
        Dim sNow As String = Format(Now, "HH:mmtt")
        ' Whenever ShowMe returns True, the timer is stopped and the form restored, and no window
        ' check runs on that tick.
        If ShowMe() Then
            tmrMain.Enabled = False
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
            Exit Sub
        End If

        ' Turns 24-hour hours into 12-hour form before parsing, e.g. "14:05PM" becomes "2" &
        ' ":05PM" = "2:05PM". Hours up to 12 are left unchanged.
        If Val(Mid(sNow, 1, 2)) > 12 Then
            sNow = (Val(Mid(sNow, 1, 2)) - 12) & Mid(sNow, 3, sNow.Length)
        End If

        Dim dNow As Date = TimeValue(sNow)

        'If start time is lower than end time then it's the same day
        Select Case dEnd > dStart
            ' Same-day window, e.g. 9:00AM to 5:00PM: the popup shows only strictly between the
            ' two times.
            Case True
                If (dNow > dStart And dNow < dEnd) Then
                    Dim frmPU As New frmPopUp
                    frmPU.Show()
                End If

            ' Window crossing midnight, e.g. 10:00PM to 6:00AM: 11:00PM passes the first test and
            ' 3:00AM passes the second. A new popup opens on every 30-second tick inside the
            ' window.
            Case Else
                If (dNow > dStart Or dNow < dEnd) Then
                    Dim frmPU As New frmPopUp
                    frmPU.Show()
                End If

        End Select

    End Sub

    Private Sub btnInterrupt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInterrupt.Click

        tmrMain.Enabled = False

    End Sub


    ''' <summary>
    ''' End stops the whole process at once, without running further form events.
    ''' </summary>
    Private Sub mnuFilExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilExit.Click

        End

    End Sub

    Private Sub mnuFileHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileHide.Click

        Me.Visible = False

    End Sub

    Private Sub mnuFileRegKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileRegKey.Click

        Dim frmReg As New VaultInst
        frmReg.Show()
        Me.Hide()
        ' Pumps messages until the other form is no longer visible, giving a modal-like wait while
        ' timer ticks still run.
        Do While frmReg.Visible
            Application.DoEvents()
        Loop
        Me.Show()

    End Sub

    Private Sub mnuFilRegOL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFilRegOL.Click

        Dim frmReg As New frmRegister
        frmReg.Show()
        Me.Hide()
        Do While frmReg.Visible
            Application.DoEvents()
        Loop
        Me.Show()

    End Sub

    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode.Click

        'Reverses each possible code letter to develop the number to wait by

        If txtDelayCode.Text.Length = 0 Then
            MsgBox("There is no code to decypt!", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "User error!")
            Exit Sub
        End If

        ' Only positions 7, 12, 3 and 9 are read, in that order, so the length must be exactly 12
        ' for every Mid call to find a character.
        If txtDelayCode.Text.Length <> 12 Then
            MsgBox("This is not a code I can use!", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "User error!")
            Exit Sub
        End If

        Dim iTime As Integer
        'Works out what time to extend the code to
        Dim sTime As String = CodeDigit(Mid(txtDelayCode.Text, 7, 1)) & _
            CodeDigit(Mid(txtDelayCode.Text, 12, 1)) & _
            CodeDigit(Mid(txtDelayCode.Text, 3, 1)) & _
            CodeDigit(Mid(txtDelayCode.Text, 9, 1))
        Try
            iTime = Val(sTime)
        Catch err As Exception
            MsgBox("This isn't a valid code!", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "User error!")
            Exit Sub
        End Try

        ' Moves dStart later by iTime minutes, wrapping past midnight through TimeOfDay. Anchoring
        ' on Date.MinValue keeps it on the same date part as TimeValue results, so tick
        ' comparisons still work. Example: letters A, A, B, E give "0014", so 10:00PM becomes
        ' 10:14PM.
        dStart = Date.MinValue.Add(dStart.AddMinutes(iTime).TimeOfDay)

        MsgBox("Your curfew is extended until " & dStart & "!", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "You got a reprieve!")

    End Sub

    Private Function CodeDigit(ByVal s As String) As String
        ' "A" maps to 0 and "J" to 9. Letters after "J" yield two digits, which lengthens sTime.
        Return Asc(s) - 65
    End Function

    Private Sub mnuRunStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRunStart.Click

        ' Shares every check and the registry save of the Start button.
        btnStart_Click(sender, e)

    End Sub


    Private Sub mnuRunStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRunStop.Click

        tmrMain.Enabled = False

    End Sub
End Class
