' Stand-in for System.Data.OleDb with the Jet engine: Mono does not implement OLE DB and there is no
' Jet here, so the OleDb types that the program calls run its Jet SQL on SQLite files through
' Mono.Data.Sqlite. Only the members the program calls are here.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' Data Source names a Windows path; its drive letter is a folder of that letter in the home
    ''' folder, so d:\dradetro\Data\taltavia.mdb is ~/d/dradetro/Data/taltavia.mdb. A missing file
    ''' fails on Open, as Jet does. The file is kept in WAL mode, so that a reader left open does
    ''' not lock out writers, as with Jet.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable
        Friend sqlite As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Data Source=(\w):\\([^;]*)", RegexOptions.IgnoreCase)
            Dim path As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), m.Groups(1).Value, m.Groups(2).Value.Replace("\", "/"))
            sqlite = New SqliteConnection("Data Source=" & path & ";FailIfMissing=True;Journal Mode=Wal")
        End Sub
        Public Sub Open()
            sqlite.Open()
        End Sub
        Public Sub Close()
            sqlite.Close()
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            sqlite.Dispose()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)
        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
        Public Overloads Function Add(ByVal name As String, ByVal type As OleDbType) As OleDbParameter
            Return AddWithValue(name, Nothing)
        End Function
    End Class

    ''' <summary>
    ''' Jet's #date# literals (read month first, whatever the machine's regional settings) and Date
    ''' parameters both become one sortable text, the form in which dates are stored, so that &gt;=
    ''' and &lt;= compare as Jet does. Each ? takes the next
    ''' parameter by position, whatever its name; parameters beyond the markers are left out.
    ''' </summary>
    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "#([^#]*)#", Function(m) "'" & Riqi(Date.Parse(m.Groups(1).Value, CultureInfo.InvariantCulture)) & "'")
            Dim cmd As New SqliteCommand(sql, Connection.sqlite)
            For i As Integer = 0 To Math.Min(sql.Split("?"c).Length - 1, Parameters.Count) - 1
                Dim v As Object = Parameters(i).Value
                If TypeOf v Is Date Then v = Riqi(v)
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd
        End Function
        Private Shared Function Riqi(ByVal d As Date) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        End Function
        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader With {.reader = ToSqlite().ExecuteReader()}
        End Function
        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbDataReader
        Friend reader As SqliteDataReader
        Public Function Read() As Boolean
            Return reader.Read()
        End Function
        Default Public ReadOnly Property Item(ByVal i As Integer) As Object
            Get
                Return reader.GetValue(i)
            End Get
        End Property
        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public Property SelectCommand As OleDbCommand
        Public Function Fill(ByVal ds As DataSet, ByVal table As String) As Integer
            Return New SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(ds, table)
        End Function
    End Class
End Namespace
