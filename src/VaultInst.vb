Option Strict Off
Option Explicit On 
Imports System
Imports VB = Microsoft.VisualBasic
Partial Public Class VaultInst

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim sLic As String
    Dim sEXE As String

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        OpenURL("http://www.vendor-site.example")

    End Sub

    Private Sub VaultInst_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Keeps the install form above other windows while it is open.
        TopMost = True
    End Sub

    ''' <summary>
    ''' Turns one code character into a digit string by subtracting 64 plus today's day of the month
    ''' from its character code. For example, on day 5 "K" (75) gives 75-69=6. If the result is
    ''' negative, 25 is added: on day 20 "B" gives 66-84=-18, then 7.
    ''' </summary>
    Function fChar(ByVal s As String) As String
        'Decodes the string characters for the password...subtracts 64 (A-Z) and the Today.Day to get the plain value

        Dim iVal As Integer = Asc(s) - (64 + VB.Today.Day)
        If iVal < 0 Then iVal += 25
        ' Str puts a leading space before non-negative numbers, so the trims leave just the
        ' digits.
        Return (RTrim(LTrim(Str(iVal))))

    End Function

    Private Sub cmdInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInst.Click

        'Manual install for a VaultInst

        Dim sDate As String
        Dim sDatePT1 As String
        Dim sDatePT2 As String
        Dim sTime As String
        Dim dDate As Date = VB.Today
        Dim dTime As Date = VB.Now
        Dim hVal As Integer = VB.Now.Hour
        Dim sVal As String

        ' Converts to a 12-hour value, so 13 through 23 become 1 through 11. Noon stays 12 and
        ' midnight stays 0.
        If hVal > 12 Then hVal -= 12
        Try
            ' Builds a date string from single characters spread over the four code boxes. Every
            ' box must hold at least four characters, or Substring throws and the catch below
            ' reports an invalid license.
            sDate = fChar(txtCode1.Text.Substring(2, 1)) & fChar(txtCode2.Text.Substring(3, 1)) & "/" & fChar(txtCode1.Text.Substring(0, 1)) & fChar(txtCode3.Text.Substring(1, 1)) & "/" & fChar(txtCode2.Text.Substring(0, 1)) & fChar(txtCode3.Text.Substring(3, 1)) & fChar(txtCode3.Text.Substring(3, 1)) & fChar(txtCode4.Text.Substring(1, 1))
            sDatePT1 = txtCode3.Text.Substring(2, 1) & txtCode4.Text.Substring(2, 1) & txtCode2.Text.Substring(2, 1)
            sDatePT2 = txtCode1.Text.Substring(3, 1) & txtCode4.Text.Substring(0, 1) & txtCode3.Text.Substring(0, 1) & txtCode2.Text.Substring(1, 1)
            sVal = txtCode4.Text.Substring(3, 1)
            ' One character can only hold one digit, so the letters H, O and U stand for hours 10,
            ' 11 and 12.
            Select Case sVal
                Case "H"
                    sTime = "10"
                Case "O"
                    sTime = "11"
                Case "U"
                    sTime = "12"
                Case Else
                    sTime = txtCode4.Text.Substring(3, 1)
            End Select
        Catch exThis As Exception
            MsgBox("Invalid license!", MsgBoxStyle.Critical, "Contact The Wizard for details!")
            Exit Sub
        End Try

        'This section compares the date and hour from the wizard with the system date and hour.  If either differs then the
        '   license has expired!
        Try
            ' If DateValue cannot parse sDate, it throws and control lands in the corrupt-key
            ' handler.
            If dDate <> DateValue(sDate) Then
                MsgBox("This password has expired!", MsgBoxStyle.Critical, "Contact the Wizard for details!")
                Exit Sub
            End If

            If hVal <> Val(sTime) Then
                MsgBox("This password has expired!", MsgBoxStyle.Critical, "Contact the Wizard for details!")
                Exit Sub
            End If
            ' The comparison ignores case. If it fails, the form stays open without any message.
            If UCase(sDatePT2) = "BBIW" Then
                If WriteLicense("Reg_Sz") Then
                    bDemo = False
                    Me.Close()
                Else
                    MsgBox("We had trouble writing the license!", MsgBoxStyle.Critical, "Contact The Wizard!")
                End If
            End If

        Catch exThis As Exception
            MsgBox("Corrupt key code!", MsgBoxStyle.Critical, "Contact The Wizard for details!")
        End Try

    End Sub
End Class
