''' <summary>
''' Main MDI window that hosts one child screen at a time. Each toolbar button first runs
''' CloseAllForms, and only if that succeeds does it make the chosen child a child of this window
''' and show it. strChilds is a shared comma-separated list of child names: the update and send-file
''' buttons append to it, and CloseAllForms removes names as children close. On load, the first four
''' lines of config.ini set the customer and order values, then the registry values and connection
''' are set up.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Holds names like "frmUpdate,frmSendFile"; it is reset to empty on load.
    ''' </summary>
    Public Shared strChilds As String
    Public Sub ToolStripButton1_Click(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles ToolStripButton1.Click
        Try
            If CloseAllForms() Then
                OrdersFrm.MdiParent = Me
                OrdersFrm.Show()
            End If
        Catch ex As Exception
            MsgBox("Please close all form(s)." & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            If CloseAllForms() Then
                frmSearch.MdiParent = Me
                frmSearch.Show()
            End If

        Catch ex As Exception
            MsgBox("Please close all form(s)." & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If CloseAllForms() Then
            frmUpdate.MdiParent = Me
            ' InStr returns 0 when the name is absent, so each name is added once, with a comma
            ' only when the list already has entries.
            If InStr(strChilds, "frmUpdate") = 0 Then
                strChilds = strChilds & IIf(Not strChilds = "", ",", "").ToString & "frmUpdate"
            End If
            frmUpdate.Show()
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Me.Close()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' End stops the whole application only after every child closed; if closing failed, the
        ' app keeps running.
        If CloseAllForms() Then
            End
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim rdr As New System.IO.StreamReader(System.Environment.CurrentDirectory & "\bin\Database\config.ini")
        Dim textString As String = rdr.ReadToEnd
        rdr.Close()
        ' Splitting on LF and then stripping CR lets both LF and CRLF files work; fewer than four
        ' lines leaves the values unchanged.
        Dim strLocalConfig() As String = Split(textString, vbLf)
        If strLocalConfig.Length > 3 Then
            vCustID = strLocalConfig(0).Replace(vbCr, "")
            vCustName = strLocalConfig(1).Replace(vbCr, "")
            vNextOrd = strLocalConfig(2).Replace(vbCr, "")
            vOrder = strLocalConfig(3).Replace(vbCr, "")
        End If

        ReadRegMasterValues()

        EstablishConnection()

        strChilds = ""
    End Sub

    Private Function CloseAllForms() As Boolean
        CloseAllForms = False
        If strChilds Is Nothing Then strChilds = ""
        Try
            For Each Form As Form In Me.MdiChildren
                ' Removing "frmUpdate" from "frmUpdate,frmSendFile" leaves ",frmSendFile"; the
                ' ",," replace only fixes gaps left by names in the middle.
                If InStr(strChilds, Form.Name) > 0 Then
                    If strChilds.Length > 0 Then
                        strChilds = Replace(strChilds, Form.Name, "")
                    End If
                    If strChilds.Length > 0 Then strChilds = Replace(strChilds, ",,", ",")
                End If
                Form.Close()
            Next
            CloseAllForms = True
        Catch ex As Exception
            MsgBox("Please first close all form(s).", MsgBoxStyle.OkOnly, "Order Entry System")
            ' Any exception while closing returns False, so the caller opens no new child.
            CloseAllForms = False
        End Try
    End Function

    Private Sub btnSendFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSendFile.Click
        If CloseAllForms() Then
            frmSendFile.MdiParent = Me
            If InStr(strChilds, "frmSendFile") = 0 Then
                strChilds = strChilds & IIf(Not strChilds = "", ",", "").ToString & "frmSendFile"
            End If
            ' Pins the child to the top-left of the MDI client area.
            frmSendFile.Top = 0
            frmSendFile.Left = 0
            frmSendFile.Show()
        End If
    End Sub
End Class
