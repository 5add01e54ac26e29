Public Class OrdersFrm
    ''' <summary>
    ''' The shape sizes of the line being entered. Shape1frm loads its boxes from them and writes
    ''' them back after a passing check; wronge_entry is 0 then, and 1 when the check failed.
    ''' </summary>
    Public l, h, l1, l2, h1, h2, R, R1, R2, R3 As Integer
    Public wronge_entry As Integer

    ''' <summary>
    ''' Set by frmSearch (Open, Copy) and Dialog2 before this screen reads them: "Code#*" for a
    ''' whole order, "Code#1,3" for lines 1 and 3 of it; strOrderStat is 1 to open, 0 to copy.
    ''' Shared, so that they outlive the closing of every child form.
    ''' </summary>
    Public Shared strAddOrders As String = ""
    Public Shared strOrderStat As Integer

    ' The order's lines, each the Fld1 ... Fld20 of its Details row.
    Private Lines As New List(Of String())
    ' The Code of an opened order, which Save writes back; 0 for a new order.
    Private OrderCode As Long
    Private InShape As Boolean

    Private Shared ReadOnly Headers() As String = {"Sr No", "Glass Code", "Glass", "Glass 2 Code", "Glass 2", "Position", "Cust Ref", "Quantity", "Width", "Length", "L", "H", "L1", "L2", "H1", "H2", "R", "R1", "R2", "R3", "Shape"}

    Private Sub OrdersFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillGlass()
        ClearOrder()
        If strAddOrders <> "" Then
            If strOrderStat = 1 Then OpenOrder(CLng(Val(strAddOrders)))
            AddOrderLines(strAddOrders)
            strAddOrders = ""
        End If
    End Sub

    ''' <summary>
    ''' Runs a statement whose ? placeholders take the values in order; a select returns its rows.
    ''' </summary>
    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        Return cmd.Execute(Nothing, values)
    End Function

    Private Sub FillGlass()
        Dim rs As New ADODB.Recordset
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open("Select Distinct Rec_Code,Glass from GlassMaster where Gls_Code>0 and IsAvailable", conn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
        cmbGlass.Items.Clear()
        cmbGlass2.Items.Clear()
        cmbGlass2.Items.Add("")
        While Not rs.EOF
            cmbGlass.Items.Add(rs.Fields(1).Value.ToString)
            cmbGlass2.Items.Add(rs.Fields(1).Value.ToString)
            rs.MoveNext()
        End While
        rs.Close()
    End Sub

    Private Function GlassCode(ByVal glass As String) As String
        If glass = "" Then Return ""
        Dim rs As ADODB.Recordset = Query("Select Gls_Code from GlassMaster where Glass=?", glass)
        Return If(rs.EOF, "", rs.Fields(0).Value.ToString)
    End Function

    ''' <summary>
    ''' A new, empty order: the next order number (vNextOrd when there is none above 1, as the
    ''' file order screen does), today's date, and required by two working days on.
    ''' </summary>
    Private Sub ClearOrder()
        OrderCode = 0
        Lines.Clear()
        txtOrder.Text = MaxCode("Master", "Val(OrderText)", "")
        If Val(txtOrder.Text) <= 1 Then txtOrder.Text = vNextOrd
        dtpOrdDate.Text = Date.Today
        dtpReqBy.MinDate = Date.Today
        dtpReqBy.Value = GetNextWorkingDate(2)
        txtCustRef.Text = ""
        txtDescr.Text = ""
        ClearLine()
        ShowLines()
    End Sub

    Private Sub ClearLine()
        cmbGlass.SelectedIndex = -1
        cmbGlass2.SelectedIndex = -1
        txtPosition.Text = ""
        txtQty.Text = ""
        WidthTxt.Text = ""
        LengthTxt.Text = ""
        l = 0 : h = 0 : l1 = 0 : l2 = 0 : h1 = 0 : h2 = 0 : R = 0 : R1 = 0 : R2 = 0 : R3 = 0
        shapenobx1.Value = 0
        WidthTxt.Enabled = True
        LengthTxt.Enabled = True
    End Sub

    Private Sub ShowLines()
        With grdLines
            .Clear()
            .Rows = Math.Max(Lines.Count, 1) + 1
            .Cols = Headers.Length
            .FixedRows = 1
            .FixedCols = 1
            For c As Integer = 0 To Headers.Length - 1
                .TextMatrix(0, c) = Headers(c)
            Next
            For i As Integer = 0 To Lines.Count - 1
                .TextMatrix(i + 1, 0) = i + 1
                For c As Integer = 0 To 19
                    .TextMatrix(i + 1, c + 1) = Lines(i)(c)
                Next
            Next
        End With
    End Sub

    ''' <summary>
    ''' A shape number above 0 takes the line's sizes from Shape1frm; width and length are then
    ''' not entered. Shape1frm's Cancel, or a shape it rejects, sets the number back to 0.
    ''' </summary>
    Private Sub shapenobx1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapenobx1.ValueChanged
        If InShape Then Exit Sub
        WidthTxt.Enabled = (shapenobx1.Value = 0)
        LengthTxt.Enabled = (shapenobx1.Value = 0)
        If shapenobx1.Value = 0 Then Exit Sub
        InShape = True
        wronge_entry = 1
        ' Shape1frm reads the number from Text, which the box updates only after this event.
        shapenobx1.Text = shapenobx1.Value.ToString
        Using dialog As New Shape1frm
            dialog.ShowDialog(Me)
        End Using
        InShape = False
        If Val(shapenobx1.Text) = 0 Then shapenobx1.Value = 0
    End Sub

    ' A number typed into the box counts once the box is left: reading Value commits it.
    Private Sub shapenobx1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles shapenobx1.Leave
        Dim typed As Decimal = Math.Min(Math.Max(CDec(Val(shapenobx1.Text)), shapenobx1.Minimum), shapenobx1.Maximum)
        If shapenobx1.Value <> typed Then shapenobx1.Value = typed
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim shape As Integer = CInt(Val(shapenobx1.Text))
        Dim strMessage As String = ""
        If cmbGlass.Text = "" Then
            strMessage = "Please select Glass."
        ElseIf Val(txtQty.Text) <= 0 Then
            strMessage = "Please enter Quantity."
        ElseIf shape = 0 And WidthTxt.Text.Trim = "" Then
            strMessage = "Please enter Width."
        ElseIf shape = 0 And LengthTxt.Text.Trim = "" Then
            strMessage = "Please enter Length."
        ElseIf shape > 0 And wronge_entry = 1 Then
            strMessage = "Please enter the sizes of shape " & shape & "."
        End If
        If strMessage <> "" Then
            MsgBox(strMessage, MsgBoxStyle.Information, "Order Entry System")
            Exit Sub
        End If
        Lines.Add(New String() {GlassCode(cmbGlass.Text), cmbGlass.Text, GlassCode(cmbGlass2.Text), cmbGlass2.Text, txtPosition.Text.Trim, txtCustRef.Text.Trim, txtQty.Text.Trim, WidthTxt.Text.Trim, LengthTxt.Text.Trim, l, h, l1, l2, h1, h2, R, R1, R2, R3, shape})
        ShowLines()
        ClearLine()
    End Sub

    ''' <summary>
    ''' Shows the order with that Code itself, so that Save writes it back under the same Code.
    ''' </summary>
    Private Sub OpenOrder(ByVal code As Long)
        Dim rs As ADODB.Recordset = Query("Select OrderText,bestell_dat,liefer_term,kopf_sach,kopf_projekt from Master where Code=?", code)
        If rs.EOF Then Exit Sub
        OrderCode = code
        txtOrder.Text = rs.Fields("OrderText").Value.ToString
        dtpOrdDate.Text = rs.Fields("bestell_dat").Value.ToString
        If IsDate(rs.Fields("liefer_term").Value) Then
            Dim required As Date = CDate(rs.Fields("liefer_term").Value)
            If required < dtpReqBy.MinDate Then dtpReqBy.MinDate = required
            dtpReqBy.Value = required
        End If
        txtCustRef.Text = rs.Fields("kopf_sach").Value.ToString
        txtDescr.Text = rs.Fields("kopf_projekt").Value.ToString
    End Sub

    ''' <summary>
    ''' Adds the lines "Code#*" or "Code#LineNo,LineNo" names after the lines already there.
    ''' </summary>
    Private Sub AddOrderLines(ByVal orderLines As String)
        Dim wanted() As String = Mid(orderLines, InStr(orderLines, "#") + 1).Split(","c)
        Dim rs As ADODB.Recordset = Query("Select Fld1,Fld2,Fld3,Fld4,Fld5,Fld6,Fld7,Fld8,Fld9,Fld10,Fld11,Fld12,Fld13,Fld14,Fld15,Fld16,Fld17,Fld18,Fld19,Fld20,LineNo from Details where Code=? order by LineNo", CLng(Val(orderLines)))
        While Not rs.EOF
            If wanted(0) = "*" OrElse Array.IndexOf(wanted, rs.Fields("LineNo").Value.ToString) >= 0 Then
                Dim line(19) As String
                For f As Integer = 0 To 19
                    line(f) = rs.Fields(f).Value.ToString
                Next
                Lines.Add(line)
            End If
            rs.MoveNext()
        End While
        ShowLines()
    End Sub

    Private Sub btnOpenOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenOrder.Click
        strAddOrders = ""
        Using dialog As New Dialog2
            If dialog.ShowDialog(Me) = DialogResult.OK Then AddOrderLines(strAddOrders)
        End Using
        strAddOrders = ""
    End Sub

    ''' <summary>
    ''' Writes the order: its Master row and one Details row a line, LineNo 1, 2, ... An opened
    ''' order keeps its Code: its Master row is updated and its Details rows replaced. Returns the
    ''' Code, or 0 when the order has no lines and nothing was written.
    ''' </summary>
    Private Function SaveOrder() As Long
        If Lines.Count = 0 Then
            MsgBox("Please add a line to the order.", MsgBoxStyle.Information, "Order Entry System")
            Return 0
        End If
        Dim code As Long = OrderCode
        Dim header() As Object = {txtOrder.Text.Trim, dtpOrdDate.Text, txtOrder.Text.Trim, Format(dtpReqBy.Value, "dd/MM/yy"), CStr(vCustID), txtDescr.Text.Trim, txtCustRef.Text.Trim}
        conn.BeginTrans()
        Try
            If code = 0 Then
                code = MaxCode("Master", "Code")
                Query("insert into Master(OrderText,bestell_dat,bestell_nr,liefer_term,kunr,kopf_projekt,kopf_sach,Code,OrderOR,Grp_Code,tz_pro) Values(?,?,?,?,?,?,?,?,'0','ORDER','')", header.Concat({code}).ToArray)
            Else
                Query("update Master set OrderText=?,bestell_dat=?,bestell_nr=?,liefer_term=?,kunr=?,kopf_projekt=?,kopf_sach=? where Code=?", header.Concat({code}).ToArray)
                Query("delete from Details where Code=?", code)
            End If
            For i As Integer = 0 To Lines.Count - 1
                Query("insert into Details(Code,LineNo,Fld1,Fld2,Fld3,Fld4,Fld5,Fld6,Fld7,Fld8,Fld9,Fld10,Fld11,Fld12,Fld13,Fld14,Fld15,Fld16,Fld17,Fld18,Fld19,Fld20) Values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)", New Object() {code, i + 1}.Concat(Lines(i)).ToArray)
            Next
            conn.CommitTrans()
        Catch ex As Exception
            conn.RollbackTrans()
            MsgBox("Record save failed." & vbCrLf & ex.Message)
            Return 0
        End Try
        Return code
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If SaveOrder() = 0 Then Exit Sub
        labelStatus.Text = "Order " & txtOrder.Text & " saved."
        ClearOrder()
    End Sub

    ''' <summary>
    ''' Saves the order, writes it to bin\DataFiles as "order number.txt" (the Master row, then
    ''' LineNo and Fld1 ... Fld20 of each line, separated by ";") and uploads it with filetrf. Only
    ''' an upload that filetrf reports done marks the order sent.
    ''' </summary>
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim code As Long = SaveOrder()
        If code = 0 Then Exit Sub
        Dim text As New System.Text.StringBuilder
        Dim rs As ADODB.Recordset = Query("Select Code,OrderText,OrderOR,bestell_dat,bestell_nr,liefer_term,kunr,Grp_Code,tz_pro,kopf_projekt,kopf_sach from Master where Code=?", code)
        text.AppendLine(Joined(rs, 11))
        rs = Query("Select LineNo,Fld1,Fld2,Fld3,Fld4,Fld5,Fld6,Fld7,Fld8,Fld9,Fld10,Fld11,Fld12,Fld13,Fld14,Fld15,Fld16,Fld17,Fld18,Fld19,Fld20 from Details where Code=? order by LineNo", code)
        While Not rs.EOF
            text.AppendLine(Joined(rs, 21))
            rs.MoveNext()
        End While
        Dim file As String = IO.Path.Combine(Application.StartupPath, "bin", "DataFiles", txtOrder.Text.Trim & ".txt")
        IO.File.WriteAllText(file, text.ToString)

        filetrf.filename = file
        filetrf.srfilename = IO.Path.GetFileName(file)
        filetrf.Show()
        filetrf.put()
        If labelStatus.Text = "File transfered! " Then
            Query("Update Master set OrderOR='1', tz_pro=? where Code=?", filetrf.srfilename, code)
        End If
        ClearOrder()
    End Sub

    Private Shared Function Joined(ByVal rs As ADODB.Recordset, ByVal count As Integer) As String
        Dim values(count - 1) As String
        For f As Integer = 0 To count - 1
            values(f) = rs.Fields(f).Value.ToString
        Next
        Return String.Join(";", values)
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
