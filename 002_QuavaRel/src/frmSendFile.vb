' Records a file-based order in the Master table, keeps a copy of the chosen file, and mails the
' order with that file attached. Load and Clear fill in the next order number and default dates,
' then list every FILE order in the grid, newest first. Save and Send both run ValidOrder and then
' SaveOrder. Send then mails through SendOrder and, on success, marks the row as sent. SaveOrder
' also rewrites config.ini and copies the file into bin\DataFiles under an order-prefixed name,
' which the grid's Attachment column shows and a double-click opens.
Imports System.Net.Mail
Imports system.io

Public Class frmSendFile

    ''' <summary>
    ''' Loop counter for the row fill in SearchOrders, held at form level rather than as a local.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' Held at form level so that the Catch in SendOrder can dispose the attachment when sending
    ''' fails.
    ''' </summary>
    Dim FileAttachment
    ''' <summary>
    ''' The bare file name of the chosen path, set in btnAddFile_Click; SaveOrder prefixes it with
    ''' the order number to build both tz_pro and the stored copy's name.
    ''' </summary>
    Dim vFileName As String
    Dim orderor As Integer
    Dim utorder
    ''' <summary>
    ''' Set from the second line of config.ini in SaveOrder; being Shared, it is visible through the
    ''' class rather than one form instance.
    ''' </summary>
    Public Shared strcustomername
    ''' <summary>
    ''' strCust, nOrder and utorder take lines one, three and four of config.ini; only utorder feeds
    ''' back into the rewritten file.
    ''' </summary>
    Dim strCust
    Dim nOrder

    Private Sub btnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFile.Click
        Try
            ' The dialog starts in the folder of the stored copy named in tz_pro of the
            ' highest-numbered FILE order. If no FILE row has tz_pro set, it starts in the
            ' application folder.
            Dim str As String = FindField("Master", "Top 1 tz_pro", " Grp_Code='FILE' and tz_pro<>'' order by Val(OrderText) desc")

            ' IIf evaluates both branches, so GetDirectoryName runs even when str is empty. With
            ' tz_pro "12b.pdf" the folder is bin\DataFiles under the startup path.
            dlgOpn.InitialDirectory = IIf(str = "", Application.StartupPath, IO.Path.GetDirectoryName(IO.Path.Combine(Application.StartupPath, "bin", "DataFiles", str)))
            dlgOpn.FileName = ""
            Me.dlgOpn.ShowDialog()
            ' FileName was reset above, so a cancelled dialog leaves this empty and the branch
            ' below clears vFileName.
            txtAttach.Text = dlgOpn.FileName
            If txtAttach.Text = "" Then
                vFileName = ""
            Else
                ' InStrRev gives the 1-based position of the last path separator, which equals
                ' the 0-based start of the file name. For "C:\a\b.pdf" it returns 5, and
                ' Substring(5) gives "b.pdf".
                vFileName = txtAttach.Text.Substring(InStrRev(txtAttach.Text, IO.Path.DirectorySeparatorChar))
            End If
            ' Moves the caret to the end so the file name, not the drive, is visible in a narrow
            ' box.
            txtAttach.SelectionStart = txtAttach.Text.Length
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Validation precedes any database write, and the save precedes mailing so the row exists
        ' for the OrderOR update; a failed send leaves the saved row with OrderOR '0'.
        If (Not ValidOrder()) Then
            Exit Sub
        End If
        If (Not SaveOrder()) Then
            MsgBox("Record save failed.")
            Exit Sub
        End If

        If SendOrder() = True Then
            ' The grid shows this row as "Send" from now on, since OrderOR is no longer 0.
            conn.Execute("Update Master set OrderOR='1' where OrderText='" & txtOrder.Text.Trim & "'")
            MsgBox("The Order " & txtOrder.Text & " has successfully submitted to the server.")
        Else
            MsgBox("The Order " & txtOrder.Text & " sending Fail.")
        End If
        ' Runs whatever the outcome, moving to the next order number and refreshing the grid.
        btnClear_Click(Nothing, Nothing)

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' When the value from MaxCode is 1 or less, vNextOrd is used instead and
        ' ReadRegMasterValues is called.
        txtOrder.Text = MaxCode("Master", "Val(OrderText)", "")
        If Val(txtOrder.Text) <= 1 Then
            txtOrder.Text = vNextOrd
            ReadRegMasterValues()
        End If
        dtpOrdDate.Text = Date.Today
        ' MinDate blocks earlier dates, and the default is two working days ahead via
        ' GetNextWorkingDate.
        dtpReqBy.MinDate = Date.Today
        dtpReqBy.Value = GetNextWorkingDate(2)
        dtpReqBy.Text = Format(dtpReqBy.Value, dtpReqBy.CustomFormat)
        txtAttach.Text = ""
        txtCustRef.Text = ""
        txtDescr.Text = ""
        SearchOrders()
    End Sub

    Private Sub SearchOrders()
        ' A client-side cursor makes RecordCount known before the loop, which sizes the grid.
        Dim rs As New ADODB.Recordset
        With rs
            If .State = ADODB.ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = ADODB.CursorLocationEnum.adUseClient
            .Open("Select * from Master " & _
                  " Where Grp_Code='FILE' order by val(OrderText) desc", conn)
            If .RecordCount > 0 Then
                GridInit(.RecordCount)
                .MoveFirst()
                For i = 1 To .RecordCount
                    grdRecords.TextMatrix(i, 0) = i
                    grdRecords.TextMatrix(i, 1) = .Fields("OrderText").Value.ToString & ""
                    ' A zero or non-numeric OrderOR shows as "Unsend"; any other number shows as
                    ' "Send".
                    grdRecords.TextMatrix(i, 2) = IIf(Val(.Fields("OrderOR").Value.ToString) = 0, "Unsend", "Send")
                    grdRecords.TextMatrix(i, 3) = .Fields("bestell_dat").Value.ToString
                    grdRecords.TextMatrix(i, 4) = .Fields("liefer_term").Value.ToString
                    grdRecords.TextMatrix(i, 5) = .Fields("kopf_sach").Value.ToString & ""
                    grdRecords.TextMatrix(i, 6) = .Fields("tz_pro").Value.ToString & ""
                    grdRecords.TextMatrix(i, 7) = .Fields("code").Value.ToString
                    ' Setting Col and Row selects this one cell, so the colour and underline below
                    ' style only the Attachment cell, which the mouse-move handler pairs with a
                    ' custom pointer.
                    grdRecords.Col = 6
                    grdRecords.Row = i
                    grdRecords.CellForeColor = Color.Blue
                    grdRecords.CellFontUnderline = True

                    .MoveNext()

                Next

            Else
                ' With no orders, one blank data row is kept so the header can stay a fixed row.
                GridInit(1)
            End If
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' rows counts data rows; one more is added for the header. A fixed row or column is set only
    ''' when the grid has more than one, because fixed rows or columns must be fewer than the total.
    ''' </summary>
    Private Sub GridInit(ByVal rows As Integer, Optional ByVal Cols As Integer = 8)
        With grdRecords
            .Clear()
            .Rows = rows + 1
            .Cols = Cols
            If .Rows > 1 Then .FixedRows = 1
            If .Cols > 1 Then .FixedCols = 1
            .AllowUserResizing = 1
            .SelectionMode = 1
            .BackColor = System.Drawing.Color.WhiteSmoke
            .TextMatrix(0, 0) = "Sr No"
            .TextMatrix(0, 1) = "Order No"
            .TextMatrix(0, 2) = "Status"
            .TextMatrix(0, 3) = "Order Date"
            .TextMatrix(0, 4) = "Required By"
            .TextMatrix(0, 5) = "Cust Ref"
            .TextMatrix(0, 6) = "Attachment"
            .TextMatrix(0, 7) = "order"

            ' Column 7 carries the Code value but is hidden by zero width.
            .ColWidth(7) = 0

            .ColWidth(0) = 500
            .ColWidth(1) = 1000
            .ColWidth(2) = 800
            .ColWidth(3) = 1200
            .ColWidth(4) = 1200
            .ColWidth(5) = 2000
            .ColWidth(6) = 7500

            .ColAlignment(0) = 3
            .ColAlignment(1) = 3
            .ColAlignment(2) = 3
            .ColAlignment(3) = 1
            .ColAlignment(4) = 1
            .ColAlignment(5) = 1
            .ColAlignment(6) = 1

        End With
    End Sub
    Private Function SaveOrder() As Boolean
        Try

            ' A row is inserted only when this order number is not yet in Master. Otherwise the
            ' function returns True without writing, so Send after Save does not add a second row.
            ' The row is kept only once the config and the stored copy are written too.
            conn.BeginTrans()
            If (Not IsExist("Master", "OrderText='" & txtOrder.Text.Trim & "'")) Then
                ' Code is inserted unquoted, so it goes in as a number.
                Dim Code As String = MaxCode("Master", "Code", "")
                ' bestell_nr repeats the order number, and liefer_term is stored as dd/MM/yy.
                ' tz_pro joins order number and file name, so order "12" with "b.pdf" gives
                ' "12b.pdf", the same name used for the copy below.
                Dim strqry As String = "insert into Master(Code,OrderText,OrderOR,bestell_dat,bestell_nr,liefer_term,kunr,Grp_Code,tz_pro,kopf_projekt,kopf_sach) " & _
                                    " Values(" & Code & ",'" & txtOrder.Text.Trim & "','0','" & dtpOrdDate.Text & "','" & txtOrder.Text.Trim & "','" & _
                                    Format(dtpReqBy.Value, "dd/MM/yy") & "','" & _
                                    vCustID & "','FILE','" & txtOrder.Text & Replace(vFileName, "'", "''") & "','" & Replace(txtDescr.Text.Trim, "'", "''") & "','" & Replace(txtCustRef.Text.Trim, "'", "''") & "')"

                conn.Execute(strqry)

                Dim configText As String
                ' The old config is read first so that its fourth value can be incremented in the
                ' rewrite.
                Dim sr As New StreamReader(My.Application.Info.DirectoryPath & "\bin\Database\config.ini")
                configText = sr.ReadToEnd
                sr.Close()

                Dim parts() As String = Split(configText, vbLf)
                ' With fewer than four lines, the four fields keep whatever values they already
                ' held.
                If parts.Length > 3 Then
                    strCust = parts(0).Replace(vbCr, "")
                    strcustomername = parts(1).Replace(vbCr, "")
                    nOrder = parts(2).Replace(vbCr, "")
                    utorder = parts(3).Replace(vbCr, "")
                End If

                ' config.ini is rewritten as four lines: customer id, customer name, the next
                ' order number, and the fourth value read above plus one (Val, so a missing or
                ' non-numeric value counts as 0).
                Dim configWriter As New StreamWriter(My.Application.Info.DirectoryPath & "\bin\Database\config.ini")
                configWriter.WriteLine(vCustID)
                configWriter.WriteLine(Module2.vCustName)
                ' The next order number is this one plus one, e.g. 12 becomes 13.
                configWriter.WriteLine(Val(txtOrder.Text.Trim) + 1)
                configWriter.WriteLine(Val(utorder) + 1)
                configWriter.Close()

                ' The copy runs only when the target is absent, so File.Copy does not throw on an
                ' existing name; an existing file of that name is kept.
                If File.Exists(Application.StartupPath & "\bin\DataFiles\" & txtOrder.Text & vFileName) = False Then
                    File.Copy(txtAttach.Text, Application.StartupPath & "\bin\DataFiles\" & txtOrder.Text & vFileName)
                End If

            End If
            conn.CommitTrans()

            Return True
        Catch ex As Exception
            ' Any exception in the steps above undoes the database insert; the caller only sees
            ' False, since the message is shown here.
            conn.RollbackTrans()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    Private Function ValidOrder() As Boolean
        Try

            Dim strMessage As String = ""

            ' An empty path is checked before existence, so only one message appears.
            If (txtAttach.Text.Trim = "") Then
                strMessage = "Please Add File."

            ElseIf Not File.Exists(txtAttach.Text) Then
                strMessage = "Invalid File."

            End If
            If strMessage <> "" Then
                MsgBox(strMessage)
                Return False
            End If

            Return True
        Catch ex As Exception
            ' An exception yields False without a message.
            Return False
        End Try
    End Function

    Private Function SendOrder() As Boolean
        Try

            ' Spaces become hyphens in the sender's local part, e.g. "Ann Lee" becomes "Ann-Lee".
            Dim strSenderName = Replace(vCustName, " ", "-")
            Dim From As New MailAddress("<" & strSenderName & "@company1.example>")
            Dim ToEmail As String = ""

            Dim message As New MailMessage()

            Dim TheUserName As String = "SMTP_USER"
            Dim ThePassword As String = "SMTP_PASSWORD"

            ' Server and port come from My.Settings; default credentials are switched off before
            ' the explicit ones are set.
            Dim Smtp_Server As New SmtpClient(My.Settings.SmtpServer, My.Settings.SmtpPort)
            Dim BasicAuthenticationInfo As _
                New System.Net.NetworkCredential(TheUserName, ThePassword)

            Smtp_Server.UseDefaultCredentials = False
            Smtp_Server.Credentials = BasicAuthenticationInfo

            message.From = From

            ToEmail = "<sales@company.example>"

            message.To.Add(ToEmail)
            message.CC.Add("manager@company.example")

            message.Bcc.Add("developer@vendor.example")

            message.Subject = "Order No : " & txtOrder.Text & "       Cust Ref : " & txtCustRef.Text

            ' The required-by line uses dtpReqBy.Value, so it prints the full DateTime rather than
            ' the picker's custom format.
            Dim strBody = "Hi," & vbCrLf & " Order No : " & vbTab & vbTab & txtOrder.Text & vbCrLf & _
                          " Order Date        :" & vbTab & vbTab & dtpOrdDate.Text & vbCrLf & _
                          " Require By    :" & vbTab & vbTab & dtpReqBy.Value & vbCrLf & _
                " Customer Ref  : " & vbTab & vbTab & txtCustRef.Text & vbCrLf & _
                          " Description   : " & vbCrLf & vbCrLf & vbTab & vbTab & txtDescr.Text & vbCrLf & vbCrLf & vbCrLf & " Thanks in Adv."

            message.Body = strBody

            If (txtAttach.Text.Trim <> "") Then
                FileAttachment = New System.Net.Mail.Attachment(txtAttach.Text)
                message.Attachments.Add(FileAttachment)
            End If

            Smtp_Server.Send(message)
            ' Disposing the message also disposes its attachments, which releases the open file.
            message.Dispose()
            If (txtAttach.Text.Trim <> "") Then
                ' Cleared so that a later failure does not dispose an attachment that was already
                ' released.
                FileAttachment = Nothing
            End If
            Return True

        Catch ex As Exception
            If FileAttachment IsNot Nothing Then FileAttachment.Dispose()
            ' No message here; btnSend_Click reports the failure.
            Return False
        End Try
    End Function

    Private Sub frmSendFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load reuses Clear to fill the order number, dates and grid.
        btnClear_Click(Nothing, Nothing)

    End Sub

    Private Sub lstSearchRes_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        AppActivate(Shell("C:\Program Files\Microsoft Office\Office11\Excel.exe " & _
        "C:\MySheet.xls", AppWinStyle.MaximizedFocus))

    End Sub

    Private Sub frmSendFile_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Places the grid 20 units below GroupBox2 at the same width, filling the form's height
        ' less 50.
        grdRecords.Top = GroupBox2.Top + GroupBox2.Height + 20
        grdRecords.Left = GroupBox2.Left
        grdRecords.Width = GroupBox2.Width
        grdRecords.Height = Me.Height - (grdRecords.Top + 50)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Same steps as Send without the mail; SaveOrder already shows its own error.
        If (Not ValidOrder()) Then
            Exit Sub
        End If
        If (Not SaveOrder()) Then
            Exit Sub
        End If
        btnClear_Click(Nothing, Nothing)
    End Sub

    Private Sub grdRecords_DblClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdRecords.DblClick
        ' Column 6 holds the stored file name, which is opened from bin\DataFiles with its
        ' associated program.
        If (grdRecords.TextMatrix(grdRecords.RowSel, 6).Trim <> "") Then
            Try
                Dim proc As New Process
                Dim proci As New System.Diagnostics.ProcessStartInfo

                proci.Verb = "Open"
                proci.WindowStyle = ProcessWindowStyle.Maximized

                ' RowSel is the row that was double-clicked, and column 6 holds a path relative to
                ' bin\DataFiles.
                proci.FileName = IO.Path.Combine(Application.StartupPath, "bin", "DataFiles", grdRecords.TextMatrix(grdRecords.RowSel, 6))
                proci.UseShellExecute = True
                ' Mono's shell execute starts only programs; there xdg-open opens the file.
                If Environment.OSVersion.Platform = PlatformID.Unix Then proci.Arguments = """" & proci.FileName & """" : proci.FileName = "xdg-open"

                proc.StartInfo = proci
                proc.Start()

            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub grdRecords_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles grdRecords.MouseMoveEvent
        ' Mouse coordinates are multiplied by 15 to convert pixels to twips (at 96 dpi), the unit
        ' of ColPos, ColWidth and RowHeight. The test is true inside column 6 and below the header
        ' row.
        If ((((e.x * 15) >= grdRecords.ColPos(6)) And ((e.x * 15) <= (grdRecords.ColPos(6) + grdRecords.ColWidth(6)))) And (((e.y * 15) >= grdRecords.RowHeight(0) And (e.y * 15) <= (grdRecords.RowHeight(0) * (grdRecords.Rows))))) Then
            ' When RowPos(1) is 0, the pointer is left unchanged.
            If grdRecords.RowPos(1) = 0 Then
            ElseIf (grdRecords.RowHeight(0) = 0 And grdRecords.RowPos(1) = 0) Then
            Else
                ' Gives the Attachment cells a link-like pointer to go with their blue underlined
                ' text.
                grdRecords.MousePointer = MSFlexGridLib.MousePointerSettings.flexCustom
                Me.ToolTip1.ToolTipTitle = ""
            End If
        Else
            grdRecords.MousePointer = MSFlexGridLib.MousePointerSettings.flexDefault
        End If
    End Sub

End Class
