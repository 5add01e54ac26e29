' Stand-in for the ADODB interop assembly (ActiveX Data Objects) and the Jet engine behind it,
' neither of which exists here: the members QuavaRel calls, handed to SQLite through
' Mono.Data.Sqlite. Open takes the Jet connection string and opens its Data Source as an SQLite
' file; the Jet dialect of the program's SQL is answered by the functions and rewrites in Jet.
Imports System.Data
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

''' <summary>
''' Connection is open while it holds an SQLite connection; a Recordset is open from Load until
''' Close.
''' </summary>
Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
End Enum

Public Enum CursorTypeEnum
    adOpenUnspecified = -1
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
End Enum

Public Enum StringFormatEnum
    adClipString = 2
End Enum

Public Class Connection
    ''' <summary>
    ''' Nothing means closed; State reads only this field.
    ''' </summary>
    Private Db As SqliteConnection
    ''' <summary>
    ''' The transaction that NewCommand attaches to each new command; it is Nothing outside a
    ''' BeginTrans and its CommitTrans or RollbackTrans.
    ''' </summary>
    Private Transaction As SqliteTransaction
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

    ''' <summary>
    ''' A shared constructor runs once, before the first Connection is created, so VAL, UCASE, CINT
    ''' and CDATE are known to SQLite before any statement is prepared.
    ''' </summary>
    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(ValFunction))
        SqliteFunction.RegisterFunction(GetType(UcaseFunction))
        SqliteFunction.RegisterFunction(GetType(CIntFunction))
        SqliteFunction.RegisterFunction(GetType(CDateFunction))
    End Sub

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    Public Sub Open(ByVal ConnectionString As String)
        ' Only the Data Source value is kept and every other key is ignored: "Provider=X;Data
        ' Source=C:\db\q.mdb;" gives "C:\db\q.mdb".
        Dim source As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        ' Backslashes become the platform separator, so on Linux "C:\db\q.mdb" is opened as
        ' "C:/db/q.mdb".
        Db = New SqliteConnection("Data Source=" & source.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Db.Open()
    End Sub

    Public Sub Close()
        ' Close needs an open connection, because Db is Nothing otherwise. The transaction
        ' reference is cleared so that a reopened connection starts outside any transaction.
        Db.Dispose()
        Db = Nothing
        Transaction = Nothing
    End Sub

    ''' <summary>
    ''' Runs through NewCommand, so the Jet rewrites and any open transaction apply; the affected
    ''' row count is dropped.
    ''' </summary>
    Public Sub Execute(ByVal CommandText As String)
        Using cmd As SqliteCommand = NewCommand(CommandText)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub BeginTrans()
        ' Commands created after this call join the transaction through NewCommand; commands that
        ' already exist keep what they had.
        Transaction = Db.BeginTransaction()
    End Sub

    Public Sub CommitTrans()
        ' Without a BeginTrans this throws, and afterwards the field is cleared, so later commands
        ' run outside a transaction.
        If Transaction Is Nothing Then Throw New InvalidOperationException("No transaction is active.")
        Transaction.Commit()
        Transaction = Nothing
    End Sub

    Public Sub RollbackTrans()
        If Transaction Is Nothing Then Throw New InvalidOperationException("No transaction is active.")
        Transaction.Rollback()
        Transaction = Nothing
    End Sub

    ''' <summary>
    ''' Every statement from Connection.Execute, Command.Execute and Recordset.Open is built here,
    ''' so each is rewritten against the views present at that moment.
    ''' </summary>
    Friend Function NewCommand(ByVal sql As String) As SqliteCommand
        Dim cmd As SqliteCommand = Db.CreateCommand()
        cmd.CommandText = Jet.ToSqlite(sql, Db)
        cmd.Transaction = Transaction
        Return cmd
    End Function
End Class

''' <summary>
''' For new code: CommandText holds ? placeholders whose values come, in order, in Execute's
''' Parameters array. A select returns its rows as an open Recordset, other statements Nothing.
''' </summary>
Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String

    ''' <summary>
    ''' Parameters must hold an Object array. RecordsAffected is set only for statements that are
    ''' not a select.
    ''' </summary>
    Public Function Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
        Using cmd As SqliteCommand = ActiveConnection.NewCommand(CommandText)
            If Parameters IsNot Nothing Then
                ' The values are added without names, in array order, and SQLite binds them to the
                ' ? marks from left to right.
                For Each value As Object In CType(Parameters, Object())
                    cmd.Parameters.Add(New SqliteParameter With {.Value = value})
                Next
            End If
            ' The test reads the original text, before rewriting: "  SELECT top 5 ..." returns a
            ' Recordset, while a statement that opens with "(" goes to ExecuteNonQuery.
            If Regex.IsMatch(CommandText, "^\s*select\b", RegexOptions.IgnoreCase) Then
                Dim rs As New Recordset
                rs.Load(cmd)
                Return rs
            End If
            RecordsAffected = cmd.ExecuteNonQuery()
            Return Nothing
        End Using
    End Function
End Class

Public Class Recordset
    ''' <summary>
    ''' Names holds the column names, Rows every row as read, and Shown the rows that pass the
    ''' filter; Shown holds the same arrays as Rows.
    ''' </summary>
    Private Names As New List(Of String)
    Private Rows As New List(Of Object())
    Private Shown As New List(Of Object())
    ''' <summary>
    ''' An index into Shown; when it equals Shown.Count, EOF is true.
    ''' </summary>
    Private Position As Integer
    Private IsOpen As Boolean
    ''' <summary>
    ''' What the Filter getter returns. 0 means no filter.
    ''' </summary>
    Private FilterValue As Object = 0
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(IsOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
        End Get
    End Property

    Public Sub Open(ByVal Source As Object, ByVal ActiveConnection As Object, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenUnspecified, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
        ' ActiveConnection must be a Connection; Source is turned into text with ToString, and the
        ' cursor and lock arguments are not read.
        Using cmd As SqliteCommand = CType(ActiveConnection, Connection).NewCommand(Source.ToString)
            Load(cmd)
        End Using
    End Sub

    Friend Sub Load(ByVal cmd As SqliteCommand)
        ' Clearing both lists lets one Recordset be loaded again; GetValues fills NULL columns
        ' with DBNull.
        Names.Clear()
        Rows.Clear()
        Using reader As SqliteDataReader = cmd.ExecuteReader()
            For i As Integer = 0 To reader.FieldCount - 1
                Names.Add(reader.GetName(i))
            Next
            While reader.Read()
                ' Each row needs its own array, because Rows keeps every one after the reader has
                ' moved on.
                Dim values(reader.FieldCount - 1) As Object
                reader.GetValues(values)
                Rows.Add(values)
            End While
        End Using
        IsOpen = True
        ' Setting Filter to 0 copies Rows into Shown and moves Position to 0, so a reload also
        ' drops any earlier filter.
        Filter = 0
    End Sub

    Public Sub Close()
        ' Closing twice throws. Names survive Close, but the rows do not.
        If Not IsOpen Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        IsOpen = False
        Rows.Clear()
        Shown.Clear()
    End Sub

    Public ReadOnly Property RecordCount As Integer
        Get
            ' Counts only the rows the filter keeps.
            Return Shown.Count
        End Get
    End Property

    Public ReadOnly Property EOF As Boolean
        Get
            Return Position >= Shown.Count
        End Get
    End Property

    Public Sub MoveFirst()
        Position = 0
    End Sub

    Public Sub MoveNext()
        ' From the last row, MoveNext makes EOF true; a further MoveNext throws.
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True.")
        Position += 1
    End Sub

    Public ReadOnly Property Fields As Fields
        Get
            ' A new view on each call; values are read when Field.Value is asked for, not here.
            Return New Fields(Me)
        End Get
    End Property

    Friend Function Ordinal(ByVal Index As Object) As Integer
        If TypeOf Index Is String Then
            ' Names are matched without regard to case, and the first match wins. Any other index
            ' is converted with CInt and used as it stands.
            Dim i As Integer = Names.FindIndex(Function(n) String.Equals(n, CStr(Index), StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException("Item cannot be found in the collection: " & CStr(Index))
            Return i
        End If
        Return CInt(Index)
    End Function

    Friend Function Value(ByVal Index As Object) As Object
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True.")
        ' An ordinal past the row's last column throws from the array index.
        Return Shown(Position)(Ordinal(Index))
    End Function

    ''' <summary>
    ''' 0 (or an empty text) shows every row again; "Field=value" keeps the rows whose field equals
    ''' the value. RecordCount and the moves follow the rows kept.
    ''' </summary>
    Public Property Filter As Object
        Get
            Return FilterValue
        End Get
        Set(ByVal value As Object)
            FilterValue = value
            ' Anything that is not text, such as 0, counts as no criteria.
            Dim criteria As String = If(TypeOf value Is String, CStr(value), "")
            If criteria.Trim = "" Then
                Shown = New List(Of Object())(Rows)
            Else
                ' Only the text before the first "=" and the text after it are used: "Code = 'A1'"
                ' gives column "Code" and value "A1". Text without "=" makes parts(1) throw.
                Dim parts() As String = criteria.Split("="c)
                Dim column As Integer = Ordinal(parts(0).Trim)
                Dim wanted As String = parts(1).Trim.Trim("'"c)
                ' FindAll keeps the rows in their loaded order.
                Shown = Rows.FindAll(Function(r) Same(r(column), wanted))
            End If
            Position = 0
        End Set
    End Property

    Private Shared Function Same(ByVal cell As Object, ByVal wanted As String) As Boolean
        ' Numbers are compared as numbers when both sides are numeric, so "5" matches a cell
        ' holding 5.0. Anything else is compared as text without regard to case.
        If IsNumeric(wanted) AndAlso IsNumeric(cell) Then Return CDbl(cell) = CDbl(wanted)
        Return String.Equals(Convert.ToString(cell), wanted, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' The rows from the current one to the end, each field followed by ColumnDelimeter but the
    ''' last, each row by RowDelimeter; the recordset is left at EOF.
    ''' </summary>
    Public Function GetString(Optional ByVal StringFormat As StringFormatEnum = StringFormatEnum.adClipString, Optional ByVal NumRows As Integer = -1, Optional ByVal ColumnDelimeter As String = vbTab, Optional ByVal RowDelimeter As String = vbCr, Optional ByVal NullExpr As String = "") As String
        Dim text As New Text.StringBuilder
        ' The default NumRows of -1 never reaches 0, so every remaining row is read. NumRows 2
        ' from row 0 of 5 stops with Position at 2.
        While Not EOF AndAlso NumRows <> 0
            Dim row() As Object = Shown(Position)
            For i As Integer = 0 To row.Length - 1
                If i > 0 Then text.Append(ColumnDelimeter)
                ' NULL cells are written as NullExpr.
                text.Append(If(TypeOf row(i) Is DBNull, NullExpr, Convert.ToString(row(i))))
            Next
            text.Append(RowDelimeter)
            Position += 1
            NumRows -= 1
        End While
        Return text.ToString
    End Function
End Class

Public Class Fields
    Private ReadOnly Owner As Recordset

    Friend Sub New(ByVal owner As Recordset)
        Me.Owner = owner
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As Field
        Get
            ' The name is resolved at once, so an unknown field throws here rather than at Value.
            Return New Field(Owner, Owner.Ordinal(Index))
        End Get
    End Property
End Class

Public Class Field
    Private ReadOnly Owner As Recordset
    Private ReadOnly Column As Integer

    Friend Sub New(ByVal owner As Recordset, ByVal column As Integer)
        Me.Owner = owner
        Me.Column = column
    End Sub

    Public ReadOnly Property Value As Object
        Get
            ' The current row is read on each call, so a Field kept across MoveNext gives the new
            ' row's value.
            Return Owner.Value(Column)
        End Get
    End Property
End Class

''' <summary>
''' Rewrites what SQLite does not read as Jet does: a saved query (an SQLite view) used as a table
''' becomes its own join, so that its columns keep their tables' names (Master.Code), and
''' "Select [distinct] top N" becomes a LIMIT N after the rest of the statement.
''' </summary>
Friend Module Jet
    ''' <summary>
    ''' Runs for every command, and reads the list of views from sqlite_master each time.
    ''' </summary>
    Function ToSqlite(ByVal sql As String, ByVal db As SqliteConnection) As String
        Using views As SqliteCommand = db.CreateCommand()
            views.CommandText = "select name, sql from sqlite_master where type = 'view'"
            Using reader As SqliteDataReader = views.ExecuteReader()
                While reader.Read()
                    ' Everything after the view's first "from": for "create view Q as select ...
                    ' from Master inner join Detail on ..." this gives "Master inner join Detail
                    ' on ...".
                    Dim joined As String = Regex.Match(reader.GetString(1), "\bfrom\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline).Groups(1).Value
                    ' Only "from Q" is replaced; the word boundary keeps "from Qx" intact, and a
                    ' view named after "join" is left alone. Doubling "$" stops Replace from
                    ' reading the join text as group references.
                    sql = Regex.Replace(sql, "\bfrom\s+" & Regex.Escape(reader.GetString(0)) & "\b", "from " & joined.Replace("$", "$$"), RegexOptions.IgnoreCase)
                End While
            End Using
        End Using
        ' "Select distinct top 10 Code from T order by Code" becomes "Select distinct Code from T
        ' order by Code LIMIT 10". Only a top at the very start is moved, so a top in a subquery
        ' stays.
        Dim top As Match = Regex.Match(sql, "^\s*select\s+(distinct\s+)?top\s+(\d+)\s+", RegexOptions.IgnoreCase)
        If top.Success Then sql = "Select " & top.Groups(1).Value & sql.Substring(top.Length) & " LIMIT " & top.Groups(2).Value
        Return sql
    End Function

    Function IsNull(ByVal value As Object) As Boolean
        Return value Is Nothing OrElse TypeOf value Is DBNull
    End Function
End Module

' Jet's Val: the leading number of the text, 0 when there is none.
<SqliteFunction(Name:="VAL", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class ValFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        ' Converting with the invariant culture keeps "." as the decimal point: "12.5kg" gives
        ' 12.5, and "abc" gives 0.
        Return Conversion.Val(Convert.ToString(args(0), CultureInfo.InvariantCulture))
    End Function
End Class

<SqliteFunction(Name:="UCASE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class UcaseFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        If IsNull(args(0)) Then Return DBNull.Value
        ' ToUpper follows the current culture.
        Return Convert.ToString(args(0)).ToUpper
    End Function
End Class

<SqliteFunction(Name:="CINT", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class CIntFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        ' Text that is not numeric gives NULL instead of an error. CInt rounds halves to even, so
        ' 2.5 gives 2 and 3.5 gives 4, and a value past the Integer range throws.
        If IsNull(args(0)) OrElse Not IsNumeric(args(0)) Then Return DBNull.Value
        Return CInt(args(0))
    End Function
End Class

' Jet's CDate: a date text in the current culture (dd/MM/yyyy or dd/MM/yy in a British one), given
' back as yyyy-MM-dd HH:mm:ss so that >= and <= order dates.
<SqliteFunction(Name:="CDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class CDateFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        ' IsDate and CDate read the text in the current culture. The fixed-width result sorts as
        ' text in date order.
        If IsNull(args(0)) OrElse Not IsDate(args(0)) Then Return DBNull.Value
        Return CDate(args(0)).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    End Function
End Class
