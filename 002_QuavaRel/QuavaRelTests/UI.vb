Imports System.Collections.Concurrent
Imports System.Threading

''' <summary>
''' Runs each test on one thread of its own, as the program's forms live on one thread (their
''' default instances are per thread), against a database made anew from the schema. While a
''' test runs, message boxes are read and closed, and any other dialog goes to the test's answer.
''' </summary>
Public Module UI
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Thread_ As Thread = StartThread()
    Public Messages As New List(Of String)
    Private Answer As Action(Of Form)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private Busy As Boolean
    Private Failure As Exception

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In Work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Public Sub Run(ByVal test As Action)
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             Start()
                             test()
                             If Failure IsNot Nothing Then Throw Failure
                         Catch ex As Exception
                             failure = ex
                         Finally
                             Finish()
                             finished.Set()
                         End Try
                     End Sub)
            finished.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Ticker As System.Windows.Forms.Timer

    Private Sub Start()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        Messages.Clear()
        Failure = Nothing
        Answer = Nothing
        Answered.Clear()
        If QuavaRel.conn.State = ADODB.ObjectStateEnum.adStateOpen Then QuavaRel.conn.Close()
        For Each file As String In {"bin/Database/PMS.mdb", "bin/Database/config.ini"}
            IO.File.Delete(file)
        Next
        IO.Directory.CreateDirectory("bin/DataFiles")
        IO.File.WriteAllLines("bin/Database/config.ini", {"100", "Acme Glass", "1", "1"})
        MakeDatabase()
        EstablishConnection()
        If Ticker Is Nothing Then
            Ticker = New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler Ticker.Tick, AddressOf Ticker_Tick
        End If
        Ticker.Start()
    End Sub

    Private Sub Finish()
        ' A dialog kept for later (Module2's RF) would otherwise leave its owner of this test to
        ' its finalizer, which Mono runs at exit against forms that are gone.
        For Each form As Form In Answered
            If Not form.IsDisposed Then form.Owner = Nothing
        Next
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
            form.Dispose()
        Next
        If Ticker IsNot Nothing Then Ticker.Stop()
    End Sub

    ''' <summary>The program's default form instances, those of this thread.</summary>
    Friend Function Forms() As QuavaRel.My.MyProject.MyForms
        Return QuavaRel.My.MyProject.Forms
    End Function

    ''' <summary>The order screen, opened with the main window's New Order.</summary>
    Public Function NewOrderScreen() As OrdersFrm
        Forms.frmMain.Show()
        Forms.frmMain.ToolStripButton1.PerformClick()
        Return Forms.OrdersFrm
    End Function

    ''' <summary>Each dialog other than a message box that opens from now on goes to answer.</summary>
    Public Sub OnDialog(ByVal answer As Action(Of Form))
        UI.Answer = answer
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not form.Visible OrElse Answered.Contains(form) Then Continue For
            If form.GetType.Name = "MessageBoxForm" Then
                Answered.Add(form)
                Messages.Add(CStr(form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form)))
                form.DialogResult = DialogResult.Yes
                form.Close()
            ElseIf form.Modal AndAlso Not Busy AndAlso Answer IsNot Nothing Then
                Answered.Add(form)
                Busy = True
                ' Posted, not called: a timer does not tick again while its own Tick runs.
                form.BeginInvoke(Sub()
                                     Try
                                         Answer(form)
                                     Catch ex As Exception
                                         ' The test fails with it, and the dialog makes way.
                                         If Failure Is Nothing Then Failure = ex
                                         form.Close()
                                     Finally
                                         Busy = False
                                     End Try
                                 End Sub)
            End If
        Next
    End Sub

    ''' <summary>Lets the forms' own timers and messages run until done says so, or 90 s.</summary>
    Public Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(90)
        While Not done() AndAlso Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>The rows a query gives, each row's fields joined by "|".</summary>
    Public Function Rows(ByVal sql As String) As List(Of String)
        Dim rs As New ADODB.Recordset
        rs.Open(sql, QuavaRel.conn)
        Dim result As New List(Of String)
        Dim text As String = rs.GetString(ADODB.StringFormatEnum.adClipString, , "|", vbLf)
        If text <> "" Then result.AddRange(text.TrimEnd(CChar(vbLf)).Split(CChar(vbLf)))
        Return result
    End Function
End Module
