Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Mono.Data.Sqlite
Imports 至赢汽车美容管理系统

''' <summary>
''' What the tests share: rows put into the program's own databases (under the fresh HOME that
''' tests/run.sh sets up), the text of each MessageBox that an action shows, and the SQL Server
''' stand-in on a free port.
''' </summary>
Module Bangzhu
    Public ReadOnly Data As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "d/dradetro/Data")

    Public Sub Sql(ByVal db As String, ByVal sql As String, ParamArray values As Object())
        Using cn As New SqliteConnection("Data Source=" & Path.Combine(Data, db & ".mdb") & ";Journal Mode=Wal")
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v As Object In values
                    If TypeOf v Is Date Then v = CDate(v).ToString("yyyy-MM-dd HH:mm:ss")
                    cmd.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Scalar(ByVal db As String, ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & db & ";Journal Mode=Wal")
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs the action, closing each MessageBox it shows; returns their texts.</summary>
    Public Function Messages(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       seen.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        action()
        Application.DoEvents()
        t.Stop()
        Return seen
    End Function

    ''' <summary>Runs the action as on a machine whose regional format puts the day first.</summary>
    Public Sub DayFirst(ByVal action As Action)
        Dim old As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            action()
        Finally
            Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub

    Public Function Shown(Of T As Form)(ByVal f As T) As T
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Sub Enter(ByVal box As Control)
        box.GetType().GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(Chr(13))})
    End Sub

    Public Function Table(ByVal grid As DataGrid) As DataTable
        If TypeOf grid.DataSource Is DataSet Then Return CType(grid.DataSource, DataSet).Tables(grid.DataMember)
        Return grid.DataSource
    End Function

    Public Function Column(ByVal grid As DataGrid, ByVal name As String) As Object()
        Return Table(grid).Rows.Cast(Of DataRow).Select(Function(r) r(name)).ToArray()
    End Function

    Private server As Thread

    ''' <summary>Starts the SQL Server stand-in once, on a free port that the setting then names.</summary>
    Public Sub SqlServer()
        If server IsNot Nothing Then Return
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("LYDJD\\gwb", True)
        key.SetValue("good", "data source=127.0.0.1," & CType(listener.LocalEndpoint, IPEndPoint).Port & ";user id=sa;password=sa;")
        key.Close()
        Dim src As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../src"))
        server = New Thread(Sub() tds.TdsServer.Serve(listener, src)) With {.IsBackground = True}
        server.Start()
    End Sub
End Module
