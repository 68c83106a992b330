' Stands in for the Jet OLE DB provider (System.Data.OleDb), which Mono lacks. Compiled into the
' program on non-Windows builds only (so it wins over System.Data's types there, and a Windows
' build still uses Jet); it hands the program's SQL to SQLite through Mono.Data.Sqlite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class OleDbConnection
        Friend Db As SqliteConnection

        ' Only Data Source is taken: a Windows-style path, which native SQLite does not map.
        Public Sub New(connectionString As String)
            Dim path As String = ""
            For Each part As String In connectionString.Split(";"c)
                If part.Trim.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then path = part.Substring(part.IndexOf("=") + 1).Trim.Replace("\", "/")
            Next
            Db = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True")
        End Sub

        Public Sub Open()
            Try
                Db.Open()
            Catch ex As Exception
                Throw New OleDbException(ex.Message)
            End Try
        End Sub

        Public Sub Close()
            Db.Close()
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        Public Sub AddWithValue(name As String, value As Object)
            Values.Add(value)
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ' Runs the command with its ? values bound by position, after rewriting the Jet SQL that
        ' SQLite does not take; every engine error comes back as an OleDbException.
        Private Function Run(Of T)(work As Func(Of SqliteCommand, T)) As T
            Dim sql As String = Regex.Replace(CommandText, "DELETE \* FROM", "DELETE FROM", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "=\s*Yes\b", "= True", RegexOptions.IgnoreCase)
            sql = Regex.Replace(sql, "=\s*No\b", "= False", RegexOptions.IgnoreCase)
            Try
                Using cmd As New SqliteCommand(sql, Connection.Db)
                    For Each v As Object In Parameters.Values
                        cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                    Next
                    Return work(cmd)
                End Using
            Catch ex As Exception
                Throw New OleDbException(ex.Message)
            End Try
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Run(Function(c) c.ExecuteNonQuery())
        End Function

        ' The rows are read at once and the SQLite reader closed, so a reader the program leaves
        ' open holds no lock on the file.
        Public Function ExecuteReader() As OleDbDataReader
            Return Run(Function(c) New OleDbDataReader(c.ExecuteReader()))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private Names As New List(Of String)
        Private Rows As New List(Of Object())
        Private Row As Integer = -1

        Friend Sub New(r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim values(r.FieldCount - 1) As Object
                r.GetValues(values)
                Rows.Add(values)
            End While
            r.Close()
        End Sub

        Public Function Read() As Boolean
            Row += 1
            Return Row < Rows.Count
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return Rows(Row)(Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

End Namespace
