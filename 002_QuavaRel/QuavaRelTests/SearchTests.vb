Imports Xunit

Public Class SearchTests
    Private Shared Sub Order(ByVal code As Integer, ByVal number As String, ByVal ordered As String, ByVal required As String, ByVal custRef As String)
        conn.Execute("insert into Master(Code,OrderText,OrderOR,bestell_dat,liefer_term,Grp_Code) values(" & code & ",'" & number & "','0','" & ordered & "','" & required & "','ORDER')")
        conn.Execute("insert into Details(Code,LineNo,Fld2,Fld6,Fld7,Fld20) values(" & code & ",1,'Float','" & custRef & "','2','0')")
    End Sub

    Private Shared Function Listed(ByVal s As frmSearch) As String()
        s.cmdSearch.PerformClick()
        Return Enumerable.Range(1, s.grd.Rows - 1).Select(Function(r) s.grd.TextMatrix(r, 1)).ToArray
    End Function

    <Fact>
    Public Sub Module2LookupsAndTheSearchCriteriaReadTheJetSql()
        UI.Run(Sub()
                   Order(1, "9", "01/12/2026", "05/12/26", "Alpha")
                   Order(2, "10", "10/12/2026", "20/12/26", "Beta")
                   Order(3, "11", "10/11/2026", "25/11/26", "Alpha")
                   Assert.Equal(12, MaxCode("Master", "Val(OrderText)"))
                   Assert.Equal(1, MaxCode("Master", "Code", "Code > 5"))
                   Assert.True(IsExist("Master", "OrderText='10'"))
                   Assert.False(IsExist("Master", "OrderText='12'"))
                   Assert.Equal({"10", "9,10", ""}, {FindField("Master", "OrderText", "Code=2"), FindField("Master", "OrderText", "Code<3"), FindField("Master", "OrderText", "Code>3")})

                   Forms.frmMain.Show()
                   Forms.frmMain.ToolStripButton2.PerformClick()
                   Dim s As frmSearch = Forms.frmSearch
                   Assert.Equal({"11", "10", "9"}, Listed(s))
                   s.txtCustRef.Text = "alp"
                   Assert.Equal({"11", "9"}, Listed(s))
                   s.txtCustRef.Text = ""
                   s.txtOrderNo.Text = "1"
                   Assert.Equal({"11", "10"}, Listed(s))
                   s.txtOrderNo.Text = ""
                   s.dtpOdateFrom.Value = #12/5/2026# : s.dtpOdateFrom.Checked = True
                   s.dtpODateTo.Value = #12/15/2026# : s.dtpODateTo.Checked = True
                   Assert.Equal({"10"}, Listed(s))
                   s.dtpOdateFrom.Checked = False : s.dtpODateTo.Checked = False
                   s.dtpReqFrom.Value = #12/1/2026# : s.dtpReqFrom.Checked = True
                   s.dtpReqTo.Value = #12/10/2026# : s.dtpReqTo.Checked = True
                   Assert.Equal({"9"}, Listed(s))
                   s.dtpReqFrom.Checked = False : s.dtpReqTo.Checked = False

                   For code As Integer = 4 To 103
                       Order(code, CStr(96 + code), "01/12/2026", "05/12/26", "Gamma")
                   Next
                   Dim newest() As String = Listed(s)
                   Assert.Equal(100, newest.Length)
                   Assert.Equal({"199", "198"}, newest.Take(2))
                   Assert.Equal("100", newest.Last)
               End Sub)
    End Sub
End Class
