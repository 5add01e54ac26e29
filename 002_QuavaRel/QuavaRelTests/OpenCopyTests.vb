Imports Xunit

Public Class OpenCopyTests
    ' Saved orders 1 (three lines) and 2 (two lines); line n of order c has glass "Gn/c".
    Private Shared Sub TwoOrders()
        For code As Integer = 1 To 2
            conn.Execute("insert into Master values(" & code & ",'" & code & "','0','0" & code & "/12/2026','" & code & "','0" & code & "/01/27','100','ORDER','','Order " & code & "','Ref " & code & "')")
            For n As Integer = 1 To 4 - code
                conn.Execute("insert into Details(Code,LineNo,Fld1,Fld2,Fld6,Fld7,Fld8,Fld9,Fld20) values(" & code & "," & n & ",'11','G" & n & "/" & code & "','Ref " & code & "','" & n & "','500','600','0')")
            Next
        Next
    End Sub

    ' A user's click on a row of the grid stand-in's table.
    Private Shared Sub ClickRow(ByVal grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer)
        Dim table As DataGridView = CType(grid.Controls(0), DataGridView)
        Dim args As New DataGridViewCellMouseEventArgs(0, row - 1, 2, 2, New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
        GetType(DataGridView).GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(table, {args})
    End Sub

    Private Shared Function Search() As frmSearch
        Forms.frmMain.ToolStripButton2.PerformClick()
        Return Forms.frmSearch
    End Function

    <Fact>
    Public Sub OpenSavesUnderTheSameCodeAndCopyMakesANewOrder()
        UI.Run(Sub()
                   TwoOrders()
                   Forms.frmMain.Show()
                   Dim s As frmSearch = Search()
                   Assert.Equal({"2", "1"}, {s.grd.TextMatrix(1, 1), s.grd.TextMatrix(2, 1)})
                   ClickRow(s.grd, 1)
                   s.cmdOpen.PerformClick()
                   Dim o As OrdersFrm = Forms.OrdersFrm
                   Assert.Equal({"2", "Ref 2", "G1/2", "G2/2"}, {o.txtOrder.Text, o.txtCustRef.Text, o.grdLines.TextMatrix(1, 2), o.grdLines.TextMatrix(2, 2)})
                   o.btnSave.PerformClick()
                   Assert.Equal({"1|3", "2|2"}, Rows("select Master.Code, count(*) from Master join Details on Master.Code = Details.Code group by Master.Code"))
                   Assert.Equal("", OrdersFrm.strAddOrders)

                   s = Search()
                   ClickRow(s.grd, 2)
                   s.cmdCopy.PerformClick()
                   o = Forms.OrdersFrm
                   Assert.Equal("3", o.txtOrder.Text)
                   o.btnSave.PerformClick()
                   Assert.Equal(Rows("select LineNo,Fld2,Fld7 from Details where Code=1"), Rows("select LineNo,Fld2,Fld7 from Details where Code=3"))
                   Assert.Equal(3, Rows("select * from Master").Count)
                   Assert.Empty(UI.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpenOrderDialogAddsExactlyTheCheckedLines()
        UI.Run(Sub()
                   TwoOrders()
                   Dim o As OrdersFrm = NewOrderScreen()
                   UI.OnDialog(Sub(f)
                                   Dim d As Dialog2 = CType(f, Dialog2)
                                   d.TreeView1.Nodes("1").Nodes(0).Checked = True
                                   d.TreeView1.Nodes("1").Nodes(2).Checked = True
                                   d.OK_Button.PerformClick()
                               End Sub)
                   o.btnOpenOrder.PerformClick()
                   UI.OnDialog(Sub(f) CType(f, Dialog2).Cancel_Button.PerformClick())
                   o.btnOpenOrder.PerformClick()
                   Assert.Equal(3, o.grdLines.Rows)
                   Assert.Equal({"G1/1", "G3/1"}, {o.grdLines.TextMatrix(1, 2), o.grdLines.TextMatrix(2, 2)})
               End Sub)
    End Sub
End Class
