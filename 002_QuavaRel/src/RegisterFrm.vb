Public Class RegisterFrm

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim objReg As New CReg
        If CustIDtxt.Text <> "" Then
            If Not CustIDtxt.Text = "" And Not strCustomername.Text = "" Then

                ' Writes the four lines in the order ReadRegMasterValues reads them back,
                ' replacing any earlier file.
                Dim str As New System.IO.StreamWriter(Environment.CurrentDirectory & "\bin\Database\config.ini")
                str.WriteLine(CustIDtxt.Text)
                str.WriteLine(strCustomername.Text)
                str.WriteLine(OrderNum.Text)
                str.WriteLine(utorder.Text)
                str.Close()
                Me.Hide()
            Else
                MsgBox("Details Missing", MsgBoxStyle.Critical, "Registration")
            End If

        Else
            MsgBox("Customer ID can not be Blank", MsgBoxStyle.Critical, "Registration")
        End If


    End Sub
End Class
