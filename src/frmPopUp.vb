Public Class frmPopUp

    Private Sub frmPopUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
        Me.Show()
        iCount = iCount + 1
        ' Only the twentieth load powers off; iCount is shared module state and is not reset here,
        ' so later popups never trigger it again.
        If iCount = 20 Then
            ShutDown()
        End If
        playWave()
    End Sub
    Private Sub playWave()
        Const SND_FILENAME As Integer = &H20000
        Dim MySoundFile As String = Application.StartupPath
        MySoundFile += "\momsays.wav"
        PlaySound(MySoundFile, 0, SND_FILENAME)
    End Sub
End Class
