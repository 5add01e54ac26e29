' Reads a semicolon-separated glass list from the page loaded in WebBrowser1 and applies it to the
' GlassMaster table inside one database transaction, then plays a progress-bar animation before
' the dialog closes. ProgressBar1.Tag is shared state across the handlers. It holds "Start" only
' while a transaction is open, which tells the commit and rollback paths whether to act.
' Afterwards it holds the number of bar sweeps left for Timer1_Tick to count down. Label1.Tag
' keeps the original caption so every finishing path can restore it.
Option Explicit On
Imports System.Windows.Forms.Form

Public Class frmUpdate

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both cancel buttons close the dialog with a Cancel result; Timer1_Tick also calls this to
    ''' close the form once the animation ends.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click, cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        Dim strtext, strarray(), strline(), dataText As String
        Dim dataLength As Long, i, j As Integer
        Dim strSQL As String
        Me.WebBrowser1.Refresh()
        strtext = Me.WebBrowser1.DocumentText
        Me.cmdUpdate.Enabled = False
        Me.ProgressBar1.Tag = 100

        Me.WebBrowser1.Refresh()
        Try
            ' The page is rejected if the start marker is missing or the error text is present;
            ' both checks ignore case.
            If InStr(UCase(strtext), UCase("OnLineDataStart")) < 1 Or InStr(UCase(strtext), UCase("The page cannot be found")) > 0 Then
                Me.WebBrowser1.Refresh()
                MsgBox("Error in connect to Web page." & vbCrLf & "Please check your network connection and try again.", MsgBoxStyle.Information, "Network Error")
                Me.cmdUpdate.Enabled = True
                Me.ProgressBar1.Tag = 0
                Exit Sub
            End If


            ' The caption is saved here so the Catch path, Timer1_Tick and CancelProcess can put
            ' it back.
            Me.Label1.Tag = Me.Label1.Text
            Me.Label1.Text = "Updating Data.........." & vbCrLf & "Please wait....!"

            ' j is the first position after the start marker, and dataLength is the length up
            ' to the end marker. If the end marker is missing, the length is negative, Mid
            ' throws and the Catch path runs.
            j = InStr(UCase(strtext), UCase("OnLineDataStart")) + Len("OnLineDataStart")
            dataLength = InStr(UCase(strtext), UCase("OnLineDataEnd")) - j
            dataText = Trim(Mid(strtext, j, dataLength))
            strarray = Split(dataText, vbCr)
            Me.Timer1.Enabled = True
            Me.ProgressBar1.Visible = True
            ' A transaction is opened only when the text splits into at least two lines.
            If LBound(strarray) < UBound(strarray) Then
                EstablishConnection()
                conn.BeginTrans()
                Me.ProgressBar1.Tag = "Start"
                ' Every glass is first marked unavailable, so after commit only names that appear
                ' in the feed are available again.
                strSQL = "Update GlassMaster Set IsAvailable=False"
                conn.Execute(strSQL)
            End If

            For i = LBound(strarray) To UBound(strarray)
                strSQL = ""
                ' Only lines with at least three characters after trimming and a semicolon after
                ' the first character are processed.
                If Len(Trim(strarray(i))) > 2 And InStr(Trim(strarray(i)), ";") > 1 Then
                    strline = Split(strarray(i), ";")
                    If LBound(strline) < UBound(strline) And UBound(strline) >= 1 Then

                        ' Names are matched trimmed and upper-cased, with quotes doubled for the
                        ' SQL literal. For example, "12;Clear Float" updates an existing "CLEAR
                        ' FLOAT" row instead of inserting a new one.
                        If IsExist("GlassMaster", "ucase(trim(Glass)) = '" & Replace(strline(1).Trim.ToUpper, "'", "''") & "'") Then
                            strSQL = "Update GlassMaster Set IsAvailable=True where ucase(trim(Glass)) = '" & Replace(strline(1).Trim.ToUpper, "'", "''") & "'"
                        Else
                            ' A new row takes its Rec_Code from MaxCode, takes Gls_Code from Val
                            ' of the first field, and stores the second field with its original
                            ' case.
                            strSQL = "insert into GlassMaster(Rec_Code,Gls_Code,Glass,IsAvailable) " & _
                                " Values(" & Val(MaxCode("GlassMaster", "Rec_Code", "")) & _
                                "," & Val(strline(0)) & ",'" & Replace(strline(1), "'", "''") & "',True)"
                        End If
                        conn.Execute(strSQL)
                    End If
                End If
            Next
            ' "Start" is set only right after BeginTrans, so only then is there a transaction.
            If Me.ProgressBar1.Tag.ToString = "Start" Then conn.CommitTrans()
            Me.ProgressBar1.Tag = "End"
            ' Eight is the number of full bar sweeps Timer1_Tick counts down before it reports
            ' Done.
            Me.ProgressBar1.Tag = 8
        Catch ex As Exception
            ' The Catch path rolls back only if a transaction was opened, then restores the
            ' button, bar and caption.
            If Me.ProgressBar1.Tag.ToString = "Start" Then conn.RollbackTrans()
            Me.ProgressBar1.Tag = "End"
            Me.Timer1.Enabled = False
            Me.ProgressBar1.Visible = False
            MsgBox("Canceled")
            Me.cmdUpdate.Enabled = True
            Me.ProgressBar1.Tag = 0
            Me.Label1.Text = Me.Label1.Tag
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' When the next step would reach Maximum, the bar wraps to Minimum and one sweep is taken
        ' off the Tag. Starting from 8, the eighth wrap brings it to 0 and the form closes.
        If Me.ProgressBar1.Value + Me.ProgressBar1.Step >= Me.ProgressBar1.Maximum Then
            Me.ProgressBar1.Value = Me.ProgressBar1.Minimum
            Me.ProgressBar1.Tag = Val(Me.ProgressBar1.Tag) - 1
        End If
        Me.ProgressBar1.Value += Me.ProgressBar1.Step
        If Val(Me.ProgressBar1.Tag) <= 0 Then
            Me.Timer1.Enabled = False
            Me.ProgressBar1.Visible = False
            Me.cmdUpdate.Enabled = True
            Me.Label1.Text = Me.Label1.Tag
            MsgBox("Done")
            ' Timer1 is already disabled here, so FormClosing closes the form without asking the
            ' user to confirm.
            Cancel_Button_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmUpdate_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If Me.Timer1.Enabled = True Then
            ' The confirmation appears only while Timer1 is running, and answering No keeps the
            ' form open.
            If MsgBox("Data updation is in process." & vbCr & "Are you sure to cancel process?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub CancelProcess()
        ' Rolls back only when the Tag shows an open transaction, then resets the controls the
        ' same way as the Catch path.
        If Me.ProgressBar1.Tag.ToString = "Start" Then
            conn.RollbackTrans()
        End If
        Me.Timer1.Enabled = False
        Me.ProgressBar1.Visible = False
        Me.cmdUpdate.Enabled = True
        MsgBox("Canceled")
        Me.ProgressBar1.Tag = 0
        Me.Label1.Text = Me.Label1.Tag

    End Sub

    Private Sub frmUpdate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WebBrowser1.Refresh()
    End Sub


End Class
