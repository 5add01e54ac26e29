Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub RegistrationWritesConfigAndTheMainWindowReadsIt()
        UI.Run(Sub()
                   IO.File.Delete("bin/Database/config.ini")
                   Assert.False(ReadRegMasterValues())
                   UI.OnDialog(Sub(f)
                                   Dim reg As RegisterFrm = CType(f, RegisterFrm)
                                   reg.btnOk.PerformClick()
                                   reg.CustIDtxt.Text = "100"
                                   reg.btnOk.PerformClick()
                                   Assert.True(reg.Visible)
                                   reg.strCustomername.Text = "Acme Glass"
                                   reg.OrderNum.Value = 7
                                   reg.btnOk.PerformClick()
                               End Sub)
                   Assert.True(Register())
                   Assert.Equal({"Customer ID can not be Blank", "Details Missing"}, UI.Messages)
                   Assert.Equal({"100", "Acme Glass", "7", "1"}, IO.File.ReadAllLines("bin/Database/config.ini"))
                   vCustName = ""
                   Forms.frmMain.Show()
                   Assert.Equal("Acme Glass", vCustName)
                   Assert.Equal(7.0, vNextOrd)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingRegistrationWithoutAnIdEndsTheStart()
        UI.Run(Sub()
                   IO.File.Delete("bin/Database/config.ini")
                   UI.OnDialog(Sub(f) f.Close())
                   Assert.False(Register())
               End Sub)
    End Sub
End Class
