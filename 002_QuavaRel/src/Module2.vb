' Module-level helpers that set up the program and query its Access database. ReadRegMasterValues
' loads registration values from config.ini into public fields, and Register shows the
' registration dialog when that read fails. MakeDatabase builds PMS.mdb from schema.sql, and
' EstablishConnection opens the shared connection. MaxCode, IsExist and FindField all open
' recordsets on that connection, so EstablishConnection must succeed before any of them is called.
' Every path is built from Environment.CurrentDirectory.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Data
Imports System
Imports ADODB
Imports System.Data.OleDb
Imports QuavaRel.BusinessQuavaRel
Imports System.IO
Module Module2

    ''' <summary>
    ''' Filled by ReadRegMasterValues from config.ini lines one to four, in the order customer ID,
    ''' name, vNextOrd, vOrder.
    ''' </summary>
    Public vCustID, vNextOrd As Double
    Public vCustName As String
    Public vOrder As Double
    ''' <summary>
    ''' Shared by every query helper below; EstablishConnection opens it.
    ''' </summary>
    Public conn As New ADODB.Connection
    Public objReg As New CReg
    Private RF As New RegisterFrm

    Public Function ReadRegMasterValues() As Boolean
        Try
            Dim sr As New System.IO.StreamReader(Environment.CurrentDirectory & "\bin\Database\config.ini")
            Dim parts() As String
            Dim AllData As String = sr.ReadToEnd()
            sr.Close()
            ' The file is split on line feeds and carriage returns are stripped from each part, so
            ' both CRLF and LF files parse.
            parts = Split(AllData, vbLf)
            ' A non-numeric value or a missing third or fourth line raises an error, which lands
            ' in the Catch and gives False.
            If parts.Length > 1 Then
                vCustID = CDbl(parts(0).Replace(vbCr, ""))
                vCustName = parts(1).Replace(vbCr, "")
                vNextOrd = CDbl(parts(2).Replace(vbCr, ""))
                vOrder = CDbl(parts(3).Replace(vbCr, ""))
            End If
            ' An empty or one-line file still returns True and leaves the fields unchanged.
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Shows the registration form while config.ini can't be read. True once it can.
    ''' </summary>
    Public Function Register() As Boolean
        ' The dialog is shown at most once, and the second read decides the result, so a dialog
        ' that leaves no readable file still returns False.
        If Not ReadRegMasterValues() Then RF.ShowDialog()
        Return ReadRegMasterValues()
    End Function

    ''' <summary>
    ''' Makes bin\Database\PMS.mdb from the schema shipped beside it when it is missing. A
    ''' database that is there is never touched.
    ''' </summary>
    Public Sub MakeDatabase()
        Dim folder As String = Environment.CurrentDirectory & "\bin\Database\"
        If File.Exists(folder & "PMS.mdb") Then Exit Sub
        Dim db As New ADODB.Connection
        db.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & folder & "PMS.mdb;Persist Security Info=False")
        ' Statements are separated by semicolons, and blank pieces are skipped, such as the one
        ' after the final semicolon.
        For Each statement As String In Split(File.ReadAllText(folder & "schema.sql"), ";")
            If statement.Trim <> "" Then db.Execute(statement)
        Next
        db.Close()
    End Sub

    Public Function EstablishConnection() As Boolean

        Try
            With conn
                ' Closing first lets the call reopen a connection that is already open. The client
                ' cursor gives recordsets an exact RecordCount, which the helpers depend on.
                If .State = ObjectStateEnum.adStateOpen Then .Close()
                .CursorLocation = CursorLocationEnum.adUseClient
                .Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Environment.CurrentDirectory & "\bin\Database\PMS.mdb;Persist Security Info=False")
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function MaxCode(ByVal TableName As String, ByVal FieldName As String, Optional ByVal Criteria As String = "") As Long
        Dim rs As New Recordset
        With rs
            If .State = ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            ' Criteria is appended as raw SQL after WHERE. If the maximum is 41 the result is 42;
            ' an empty table yields Null, which Val reads as 0, so the result is 1.
            .Open("Select Max(" & FieldName.Trim & ")" & " from " & TableName.Trim & IIf(Criteria.Length > 0, " where " & Criteria, " ").ToString, conn)
            If .RecordCount = 0 Then
                MaxCode = 1
            Else
                If Val(.Fields(0).Value.ToString & "") = 0 Then
                    MaxCode = 1
                Else
                    MaxCode = CLng(Val(.Fields(0).Value.ToString & "") + 1)
                End If
            End If
            .Close()
        End With
    End Function
    Public Function IsExist(ByVal TableName As String, Optional ByVal Criteria As String = "") As Boolean
        Dim rs As New Recordset
        With rs
            If .State = ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            ' Every matching row is fetched, and only the count is used.
            .Open("Select * from " & TableName.Trim & IIf(Criteria.Length > 0, " where " & Criteria, " ").ToString, conn)
            If .RecordCount = 0 Then
                IsExist = False
            Else
                IsExist = True
            End If
            .Close()
        End With
    End Function

    Public Function FindField(ByVal TableName As String, ByVal FieldName As String, Optional ByVal Criteria As String = "") As String
        Dim rs As New Recordset
        If Criteria Is Nothing Then

            Criteria = ""
        End If
        With rs
            If .State = ObjectStateEnum.adStateOpen Then .Close()
            .CursorLocation = CursorLocationEnum.adUseClient
            .Open("Select " & FieldName.Trim & "  from " & TableName.Trim & IIf(Criteria.Length > 0, " where " & Criteria, " ").ToString, conn)
            ' With rows "A" and "B" the result is "A,B,", then trimmed to "A,B"; with no rows it
            ' is an empty string.
            If .RecordCount = 1 Then
                FindField = .Fields(0).Value.ToString
            ElseIf .RecordCount > 1 Then
                .MoveFirst()
                FindField = .GetString(StringFormatEnum.adClipString, , ",", ",")
                FindField = Left(FindField, Len(FindField) - 1)
            Else
                FindField = ""
            End If
            .Close()
        End With
    End Function


    Public Function GetNextWorkingDate(Optional ByVal AddDays As Integer = 0) As Date
        Dim DayPlus As Integer = 0
        ' This gives Sunday as 0 through Saturday as 6. Friday jumps 3 days and Saturday 2, both
        ' landing on Monday. AddDays is added after that without skipping weekends, so Friday with
        ' AddDays 2 gives Wednesday.
        Select Case Weekday(Today) - 1
            Case 0, 1, 2, 3, 4
                DayPlus = 1
            Case 5
                DayPlus = 3
            Case 6
                DayPlus = 2
            Case Else
                DayPlus = 0
        End Select
        Return Today.AddDays(DayPlus + AddDays)
    End Function

End Module
