Public Class frmRegister

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Dim stext As String
        Dim slic As String
        Dim oMakeLic As New DayLic.MakeLicense
        ' Unless the box is ticked, the number is rewritten to the (XXX)XXX-XXXX form before it is
        ' sent for verification.
        If Not CheckBox1.Checked Then
            Me.txtPhone.Text = ChangePhone(Me.txtPhone.Text)
        End If
        Try
            slic = oMakeLic.WMReg(Me.txtPhone.Text, "BBIW")
        Catch ex As Exception
            MsgBox("The verification site is down!", MsgBoxStyle.Critical, "Try again later!")
            Exit Sub
        End Try

        ' A null or empty reply sends the user to the order page and closes the form without
        ' touching the licence file.
        If Not slic Is Nothing Then
            If slic.Length > 0 Then
                stext = ReadLicense()
                ' ReadLicense returns empty only when the file could not be read, so registration
                ' stops before overwriting it.
                If stext.Length = 0 Then
                    MsgBox("Your license information is corrrupt!", MsgBoxStyle.Critical, "Contact the Wizard!")
                    Exit Sub
                End If
                WriteLicense("Reg_Sz")
                bDemo = False
                Me.lblAnswer.Text = "Your software has been registered!"
                Application.DoEvents()
            Else
                OpenURL("http://www.shop.example/order.aspx?id=BBIW")
                Me.Close()
            End If
        Else
            OpenURL("http://www.shop.example/order.aspx?id=BBIW")
            Me.Close()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
