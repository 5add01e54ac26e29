''' <summary>
''' Collects registration details and, once a customer ID and name are entered, writes them with the
''' two order fields to config.ini in the working directory's bin\Database folder, then hides the
''' form.
''' </summary>
Public Class RegisterFrm

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Dim objReg As New CReg
        If CustIDtxt.Text <> "" Then
            ' The ID is already known to be non-blank here, so this check only rejects a blank
            ' customer name; the two order fields may still be empty.
            If Not CustIDtxt.Text = "" And Not strCustomername.Text = "" Then

                ' Writes the four lines in the order ReadRegMasterValues reads them back,
                ' replacing any earlier file.
                Dim writer As New System.IO.StreamWriter(Environment.CurrentDirectory & "\bin\Database\config.ini")
                writer.WriteLine(CustIDtxt.Text)
                writer.WriteLine(strCustomername.Text)
                writer.WriteLine(OrderNum.Text)
                writer.WriteLine(utorder.Text)
                writer.Close()
                Me.Hide()
            Else
                MsgBox("Details Missing", MsgBoxStyle.Critical, "Registration")
            End If

        Else
            MsgBox("Customer ID can not be Blank", MsgBoxStyle.Critical, "Registration")
        End If


    End Sub
End Class
