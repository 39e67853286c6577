' Stand-in for ADO (ADODB) with the Jet engine, which can't be had here: a small working
' replacement that hands the work to SQLite through Debian's Mono.Data.Sqlite, holding only the
' members the program calls. The Jet SQL the program sends runs unchanged: a leading TOP n becomes
' LIMIT n, and SQLite is given Jet's functions int, hour, minute and now.
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Public Enum CursorTypeEnum
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
End Enum

Public Enum ObjectStateEnum
    adStateOpen = 1
End Enum

Public Enum DataTypeEnum
    adVarWChar = 202
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Class Connection
    Friend Db As SqliteConnection

    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(JetInt))
        SqliteFunction.RegisterFunction(GetType(JetHour))
        SqliteFunction.RegisterFunction(GetType(JetMinute))
        SqliteFunction.RegisterFunction(GetType(JetNow))
    End Sub

    ''' <summary>
    ''' Opens the database file named by the connection string's Data Source; Windows
    ''' separators are accepted. Like Jet, it refuses a file that does not exist.
    ''' </summary>
    Public Sub Open(ByVal ConnectionString As String)
        Dim path As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        path = path.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.", path)
        Db = New SqliteConnection("Data Source=" & path)
        Db.Open()
    End Sub

    Public Sub Execute(ByVal CommandText As String)
        Using cmd As SqliteCommand = Jet(CommandText)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub Close()
        Db.Close()
        Db = Nothing
    End Sub

    ''' <summary>
    ''' Makes a SQLite command of a Jet statement: "select top 3 ..." becomes "select ... limit 3".
    ''' </summary>
    Friend Function Jet(ByVal sql As String) As SqliteCommand
        Dim top As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s+", RegexOptions.IgnoreCase)
        If top.Success Then sql = "select " & sql.Substring(top.Length) & " limit " & top.Groups(1).Value
        Return New SqliteCommand(sql, Db)
    End Function
End Class

''' <summary>
''' A static cursor: the rows are read when it opens, and the connection is free again at once.
''' </summary>
Public Class Recordset
    Private ReadOnly Rows As New List(Of Object())
    Private ReadOnly Names As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Private Position As Integer
    Public State As Integer

    ''' <summary>
    ''' Runs the statement. A query leaves the recordset open on its first row; an action query
    ''' (insert, update, delete) runs and leaves it closed, as in ADO.
    ''' </summary>
    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, Optional ByVal CursorType As CursorTypeEnum = -1, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockUnspecified)
        Using cmd As SqliteCommand = ActiveConnection.Jet(Source), reader As SqliteDataReader = cmd.ExecuteReader()
            If reader.FieldCount = 0 Then Exit Sub
            For i As Integer = 0 To reader.FieldCount - 1
                Names(reader.GetName(i)) = i
            Next
            Do While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                Rows.Add(row)
            Loop
        End Using
        Position = 0
        State = ObjectStateEnum.adStateOpen
    End Sub

    Public ReadOnly Property EOF() As Boolean
        Get
            Return Position >= Rows.Count
        End Get
    End Property

    Public ReadOnly Property BOF() As Boolean
        Get
            Return Rows.Count = 0
        End Get
    End Property

    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Position += 1
    End Sub

    Public Sub Close()
        Rows.Clear()
        State = 0
    End Sub

    Public ReadOnly Property Fields() As Fields
        Get
            Return New Fields(Me)
        End Get
    End Property

    Friend Function Value(ByVal Name As String) As Object
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Return Rows(Position)(Names(Name))
    End Function
End Class

Public Class Fields
    Private ReadOnly Owner As Recordset

    Friend Sub New(ByVal Owner As Recordset)
        Me.Owner = Owner
    End Sub

    Default Public ReadOnly Property Item(ByVal Name As String) As Field
        Get
            Return New Field With {.Value = Owner.Value(Name)}
        End Get
    End Property
End Class

Public Class Field
    Public Value As Object
End Class

''' <summary>
''' A statement whose ? markers take the appended parameters in order.
''' </summary>
Public Class Command
    Public ActiveConnection As Connection
    Public CommandText As String
    Public ReadOnly Parameters As New Parameters

    Public Function CreateParameter(ByVal Name As String, ByVal Type As DataTypeEnum, ByVal Direction As ParameterDirectionEnum, ByVal Size As Integer, ByVal Value As Object) As Parameter
        Return New Parameter With {.Value = Value}
    End Function

    Public Sub Execute()
        Using cmd As SqliteCommand = ActiveConnection.Jet(CommandText)
            For Each p As Parameter In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

Public Class Parameters
    Inherits List(Of Parameter)

    Public Sub Append(ByVal Item As Parameter)
        Add(Item)
    End Sub
End Class

Public Class Parameter
    Public Value As Object
End Class

''' <summary>
''' Jet's Int: the whole part of a number or of text such as '08'.
''' </summary>
<SqliteFunction(Name:="int", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class JetInt
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        If IsDBNull(args(0)) Then Return args(0)
        Return CLng(Math.Floor(CDbl(args(0))))
    End Function
End Class

<SqliteFunction(Name:="hour", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class JetHour
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return CDate(args(0)).Hour
    End Function
End Class

<SqliteFunction(Name:="minute", Arguments:=1, FuncType:=FunctionType.Scalar)>
Friend Class JetMinute
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return CDate(args(0)).Minute
    End Function
End Class

<SqliteFunction(Name:="now", Arguments:=0, FuncType:=FunctionType.Scalar)>
Friend Class JetNow
    Inherits SqliteFunction
    Public Overrides Function Invoke(ByVal args() As Object) As Object
        Return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Function
End Class
