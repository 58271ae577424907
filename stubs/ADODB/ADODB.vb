' Stand-in for the ADODB COM library, which this machine lacks: only the members that the jukebox
' calls. The SQL is handed on, as it is, to SQLite through Mono.Data.Sqlite.

Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
End Enum

Public Enum LockTypeEnum
    adLockOptimistic = 3
End Enum

Public Class Connection
    Friend Sqlite As SqliteConnection

    ''' <summary>Opens the file named by the Jet connection string's Data Source; the rest is unused.</summary>
    Public Sub Open(ByVal ConnectionString As String)
        For Each part As String In ConnectionString.Split(";"c)
            If part.StartsWith("Data Source=") Then
                Sqlite = New SqliteConnection("Data Source=" & part.Substring(12).Replace("\", "/"))
            End If
        Next
        Sqlite.Open()
    End Sub

    Public Sub Execute(ByVal CommandText As String)
        Using cmd As New SqliteCommand(CommandText, Sqlite)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

''' <summary>Runs CommandText with its "?" placeholders taken, in order, from Parameters.</summary>
Public Class Command
    Public ActiveConnection As Connection
    Public CommandText As String

    Public Sub Execute(Optional ByRef RecordsAffected As Object = Nothing, Optional ByRef Parameters As Object = Nothing)
        Using cmd As New SqliteCommand(CommandText, ActiveConnection.Sqlite)
            For Each value As Object In Parameters
                cmd.Parameters.Add(New SqliteParameter() With {.Value = value})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub
End Class

Public Class Field
    Public ReadOnly Value As Object

    Friend Sub New(ByVal value As Object)
        Me.Value = value
    End Sub
End Class

''' <summary>Reads every row at Open; MoveNext walks them forward.</summary>
Public Class Recordset
    Private names As New List(Of String)
    Private rows As New List(Of Object())
    Private position As Integer

    Public Sub Open(ByVal Source As String, ByVal ActiveConnection As Connection, ByVal CursorType As CursorTypeEnum, ByVal LockType As LockTypeEnum)
        names.Clear()
        rows.Clear()
        position = 0
        Using cmd As New SqliteCommand(Source, ActiveConnection.Sqlite), reader As SqliteDataReader = cmd.ExecuteReader()
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                rows.Add(row)
            End While
        End Using
    End Sub

    Public ReadOnly Property EOF() As Boolean
        Get
            Return position >= rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        position += 1
    End Sub

    ''' <summary>The current row's field, by name or by number.</summary>
    Public ReadOnly Property Fields(ByVal Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                Index = names.IndexOf(Index)
            End If
            Return New Field(rows(position)(Index))
        End Get
    End Property

    Public Sub Close()
    End Sub
End Class
