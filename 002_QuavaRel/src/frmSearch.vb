''' <summary>
''' Order search form that builds a filter from the text boxes, the shape number and the optional
''' date pickers, checks the date ranges, and lists up to 100 matching Master rows in grd with the
''' highest order number first. On load it clears the inputs and runs one search straight away. Each
''' search uses conn twice: once through FindField to get matching codes, then to read the Master
''' rows. GridInit must lay out the grid before rows are written. Open and Copy read the hidden Code
''' in column 7 of the selected row, pass it to OrdersFrm with a status flag, call
''' frmMain.ToolStripButton1_Click and close the form.
''' </summary>
Public Class frmSearch

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing runs before the first search, so the pickers are unchecked and the text fields
        ' empty, and that search carries no text or date clauses.
        ClearForm()
        cmdSearch_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' Loads the Glass column (Fields(1)) of available GlassMaster rows into the given combo. Items
    ''' are cleared only when rows come back, so an empty result leaves the earlier items in place.
    ''' </summary>
    Private Sub FillCombo(ByRef cMb As ComboBox)
        Dim RsTmp As New ADODB.Recordset
        With RsTmp
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            ' A client-side cursor gives a real RecordCount, which the If below depends on.
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open("Select Distinct Rec_Code,Glass from GlassMaster where Gls_Code>0 and IsAvailable", conn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
            If .RecordCount > 0 Then
                .MoveFirst()
                cMb.Items.Clear()
                While Not .EOF
                    cMb.Items.Add((.Fields(1).Value).ToString)
                    .MoveNext()
                End While
            End If
            .Close()
        End With
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' When a date range is invalid, a message has already been shown and the grid keeps its
        ' previous contents.
        If ValidCriteriaValues() = True Then
            AddRecords(CreateCriteria())
        End If
    End Sub

    Private Sub ClearForm()
        ' The glass list is refilled on each clear. Pickers are set to today but unchecked, so
        ' they add no clause until the user ticks them.
        Me.FillCombo(Me.txtGlass)
        Me.txtCustRef.Text = ""
        Me.txtGlass.Text = ""
        Me.txtOrderNo.Text = ""
        Me.txtShapeNo.Value = 0
        Me.dtpOdateFrom.Value = Date.Today
        Me.dtpODateTo.Text = Date.Today
        Me.dtpReqFrom.Value = Date.Today
        Me.dtpReqTo.Value = Date.Today
        Me.dtpOdateFrom.Checked = False
        Me.dtpODateTo.Checked = False
        Me.dtpReqFrom.Checked = False
        Me.dtpReqTo.Checked = False
    End Sub

    Private Function CreateCriteria() As String
        ' Each filled field adds a parenthesised clause, and IIf puts " and " before it only when
        ' something already precedes it. For example, customer ref "ab" plus shape 3 gives "
        ' (Ucase(Fld6) like '%AB%')  and  (Val(Fld20) =3) ". Single quotes are doubled so typed
        ' text stays inside the string literal. With no field set the result is "".
        Dim Criteria As String = ""

        If Me.txtCustRef.Text <> "" Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                    " (Ucase(Fld6) like '%" & Me.txtCustRef.Text.Trim.ToUpper.Replace("'", "''") & "%') "
        End If

        ' Glass text may match either Fld2 or Fld4, and the outer parentheses keep that "or"
        ' inside the and-chain.
        If Me.txtGlass.Text <> "" Then Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                                                    " (Ucase(Fld2) like '%" & Me.txtGlass.Text.Trim.ToUpper.Replace("'", "''") & "%' or Ucase(Fld4) like '%" & Me.txtGlass.Text.Trim.ToUpper.Replace("'", "''") & "%') "
        ' Order number text is trimmed but not upper-cased, unlike the other text fields.
        If Me.txtOrderNo.Text.Trim <> "" Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                   " (trim(OrderText) like '%" & Me.txtOrderNo.Text.Trim.Replace("'", "''") & "%') "
        End If

        ' Val returns 0 for blank or non-numeric input, so shape 0 means no shape filter.
        If Val(Me.txtShapeNo.Text.Trim) > 0 Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                    " (Val(Fld20) =" & Val(Me.txtShapeNo.Text.Trim) & ") "
        End If

        ' The picker's displayed Text is put into the query and converted there by cdate, so its
        ' display format must be one that cdate can read.
        If Me.dtpOdateFrom.Checked = True Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                    " (cdate(bestell_dat) >= cdate('" & Me.dtpOdateFrom.Text & "')) "
        End If
        If Me.dtpODateTo.Checked = True Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                 " (cdate(bestell_dat) <= cdate('" & Me.dtpODateTo.Text & "')) "
        End If

        If Me.dtpReqFrom.Checked = True Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                    " (cdate(liefer_term) >= cdate('" & Me.dtpReqFrom.Text & "')) "
        End If
        If Me.dtpReqTo.Checked = True Then
            Criteria = IIf(Criteria <> "", Criteria & " and ", "").ToString & _
                  " (cdate(liefer_term) <= cdate('" & Me.dtpReqTo.Text & "')) "
        End If

        Return Criteria
    End Function

    ''' <summary>
    ''' Returns False after a message when a checked From date is later than its checked To date. A
    ''' range with only one end checked is accepted.
    ''' </summary>
    Private Function ValidCriteriaValues() As Boolean
        Dim ValidCriteria As Boolean = False

        If Me.dtpOdateFrom.Checked = True And Me.dtpODateTo.Checked = True Then
            If Me.dtpOdateFrom.Value > Me.dtpODateTo.Value Then
                MsgBox("Invalid Order date. Please select proper Order date.", MsgBoxStyle.Information, "Order Entry System")
                Return ValidCriteria
            End If
        End If
        If Me.dtpReqFrom.Checked = True And Me.dtpReqTo.Checked = True Then
            If Me.dtpReqFrom.Value > Me.dtpReqTo.Value Then
                MsgBox("Invalid Order date. Please select proper Order date.", MsgBoxStyle.Information, "Order Entry System")
                Return ValidCriteria
            End If
        End If
        ValidCriteria = True

        Return ValidCriteria
    End Function

    ''' <summary>
    ''' Autocomplete: when the caret is past the start, finds the first item whose first SelStart
    ''' characters match the typed prefix, ignoring case. It puts that item in the box and restores
    ''' the caret so the rest of the item follows it. If nothing matches, the character just before
    ''' the caret is dropped. For example, buffer "Tx" with SelStart 2 and no item starting "TX"
    ''' becomes "T" with the caret at 1.
    ''' </summary>
    Private Sub txtGlass_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGlass.TextChanged
        Dim c As ComboBox = CType(sender, ComboBox)
        Dim Buffer As String = c.Text
        Dim SelStart As Integer = c.SelectionStart
        Dim ItemFound As Boolean
        If SelStart <> 0 Then
            ItemFound = False
            For i As Integer = 0 To c.Items.Count - 1
                If UCase(Mid(c.Items(i), 1, SelStart)) = UCase(Mid(Buffer, 1, SelStart)) Then
                    c.Text = c.Items(i)
                    c.SelectionStart = SelStart
                    ItemFound = True
                    Exit For
                End If
            Next
            If ItemFound = False Then
                c.Text = Mid(Buffer, 1, SelStart - 1) & Mid(Buffer, SelStart + 1)
                c.SelectionStart = SelStart - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Two steps: FindField over SearchRes yields text used as an IN subquery of Master codes, and
    ''' an empty result means nothing matched. Master is then read for at most 100 of those codes.
    ''' </summary>
    Private Sub AddRecords(ByVal strCriteria As String)
        Dim RsTmp As New ADODB.Recordset
        Dim Query As String
        Dim totRec As Integer
        Dim i As Integer
        Try
            With RsTmp
                If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
                .CursorLocation = ADODB.CursorLocationEnum.adUseClient
                Query = FindField("SearchRes", "distinct Master.Code", strCriteria)
                If Query = "" Then
                    Me.lblMsg.Text = "No order found for selected criteria. Please change criteria and try again."
                    Call GridInit(1, 8)
                    Me.lblMsg.Visible = True
                    Me.grd.Enabled = False
                    Exit Sub
                End If
                ' cint(OrderText) sorts numerically, so "10" comes before "9" in descending order.
                Query = "Select top 100 * from Master where Code in ( " & Query & ") order by cint(OrderText) desc"
                .Open(Query, conn, ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified)
                If .RecordCount > 0 Then
                    .MoveFirst()
                    totRec = .RecordCount
                Else
                    totRec = 0
                End If
                ' i is the grid row, and data starts at 1 because row 0 is the header.
                i = 1

                If totRec < 1 Then
                    Me.lblMsg.Text = "No order found for selected criteria. Please change criteria and try again."
                    Call GridInit(1, 8)
                    Me.lblMsg.Visible = True
                    Me.grd.Enabled = False
                    .Close()
                    Exit Sub
                Else
                    Me.lblMsg.Text = ""
                    Me.lblMsg.Visible = False
                    Me.grd.Enabled = True
                    .MoveFirst()
                    ' GridInit adds the header row, so RecordCount data rows fill rows 1 to
                    ' RecordCount.
                    Call GridInit(.RecordCount, 8)
                    For X As Integer = 1 To .RecordCount
                        Me.grd.TextMatrix(i, 0) = i
                        Me.grd.TextMatrix(i, 1) = (.Fields("Ordertext").Value).ToString
                        ' An OrderOR of zero or non-numeric shows as Unsend, anything else as
                        ' Send.
                        Me.grd.TextMatrix(i, 2) = IIf(Val((.Fields("OrderOR").Value).ToString) = 0, "Unsend", "Send")
                        Me.grd.TextMatrix(i, 3) = (.Fields("bestell_dat").Value).ToString
                        Me.grd.TextMatrix(i, 4) = (.Fields("liefer_term").Value).ToString
                        ' Per-order totals: quantity sums Val(Fld7) over the Details rows with
                        ' this Code, and lines counts those rows. That is two more lookups per
                        ' row, up to 200 for 100 rows.
                        Me.grd.TextMatrix(i, 5) = FindField("Details", "sum(val(Fld7))", "Code = " & Val((.Fields("Code").Value).ToString & ""))
                        Me.grd.TextMatrix(i, 6) = Val(FindField("Details", "Count(*)", "Code = " & Val((.Fields("Code").Value).ToString & "")))
                        ' Column 7 stores the Code that Open and Copy read later.
                        Me.grd.TextMatrix(i, 7) = (.Fields("code").Value).ToString
                        .MoveNext()
                        i = i + 1
                    Next
                End If
                .Close()
            End With
        Catch
            ' On any error the recordset is closed and the message text set. The label's
            ' visibility and the grid stay as they were.
            If RsTmp.State = ADODB.ObjectStateEnum.adStateOpen Then RsTmp.Close()
            Me.lblMsg.Text = "Unable to open selected order."
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with rows + 1 rows for the header and a fixed first row and column. Width
    ''' 0 on column 7 hides Code while still holding it. Empty results call this with 1, which
    ''' leaves a single blank data row.
    ''' </summary>
    Private Sub GridInit(ByVal rows As Integer, Optional ByVal Cols As Integer = 8)
        With Me.grd

            .Clear()
            .Rows = rows + 1
            .Cols = Cols
            .FixedRows = 1
            .FixedCols = 1
            .BackColor = Color.WhiteSmoke
            .TextMatrix(0, 0) = "Sr No"
            .TextMatrix(0, 1) = "Order No"
            .TextMatrix(0, 2) = "Status"
            .TextMatrix(0, 3) = "Order Date"
            .TextMatrix(0, 4) = "Required By"
            .TextMatrix(0, 5) = "Total Quantity"
            .TextMatrix(0, 6) = "Total Lines"
            .TextMatrix(0, 7) = "order"

            .ColWidth(7) = 0
        End With
    End Sub

    Private Sub grd_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd.DblClick
        Call cmdOpen_Click(Nothing, Nothing)
    End Sub

    Private Sub cmdCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopy.Click
        ' A blank column 7 means a row with no order, such as the blank row left by GridInit(1,
        ' 8).
        If Me.grd.TextMatrix(Me.grd.RowSel, 7) = "" Then
            MsgBox("Order is Empty")
            Exit Sub
        End If

        ' The Code plus "#*" goes to OrdersFrm. strOrderStat 0 here and 1 in cmdOpen_Click tell
        ' copy and open apart.
        OrdersFrm.strAddOrders = Me.grd.TextMatrix(Me.grd.RowSel, 7) & "#*"
        OrdersFrm.strOrderStat = 0

        ' Adds "isSearch" to the comma-separated frmMain.strChilds, and the InStr check keeps it
        ' from being added twice.
        If InStr(frmMain.strChilds, "isSearch") = 0 Then
            frmMain.strChilds = frmMain.strChilds & IIf(frmMain.strChilds <> "", ",", "").ToString & "isSearch"
        End If

        frmMain.ToolStripButton1_Click(Nothing, Nothing)
        Me.Close()

    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click
        If Me.grd.TextMatrix(Me.grd.RowSel, 7) = "" Then
            MsgBox("Order is Empty")
            Exit Sub
        End If

        OrdersFrm.strAddOrders = Me.grd.TextMatrix(Me.grd.RowSel, 7) & "#*"
        OrdersFrm.strOrderStat = 1
        frmMain.ToolStripButton1_Click(Nothing, Nothing)
        Me.Close()

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the buttons 40 units above the form's bottom edge and stretches the grid to fill
        ' the space above them.
        Me.btnClose.Top = Me.Height - (Me.btnClose.Height + 40)
        Me.cmdCopy.Top = Me.Height - (Me.cmdCopy.Height + 40)
        Me.cmdOpen.Top = Me.Height - (Me.cmdOpen.Height + 40)
        Me.grd.Height = Me.Height - (Me.grd.Top + Me.cmdOpen.Height + 20)
    End Sub
End Class
