' Lists recharge records from the chongzhijilu table of a Jet database in DataGrid1. Button1
' filters them by the two date pickers and Button2 by the card number in TextBox1. Each handler
' opens its own connection, attaches one adapter's select command to it, fills a new DataSet and
' binds the grid to the chongzhijilu table. The date search then reruns the same command as a sum
' query and shows the rounded total in Label3. Any exception is shown in a message box, and
' Finally closes the connection whether or not the query succeeded.
Imports System.Data.OleDb
Partial Public Class yumoney

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim connection As OleDbConnection
        connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\zhyocar.mdb")
        Try
            Dim adapter As OleDbDataAdapter
            Dim dr As OleDbDataReader
            Dim ds As DataSet
            Dim dt As Date
            Dim yue As Decimal
            Dim dt2 As Date
            ' Open connection.
            connection.Open()
            ' Create DataAdapter.
            adapter = New OleDbDataAdapter
            adapter.SelectCommand = New OleDbCommand
            adapter.SelectCommand.Connection = connection
            ' Create DataSet.
            ds = New DataSet
            ' The range starts at 00:00:00 on the first day and ends at 23:59:59 on the last; both
            ' bounds are inclusive.
            dt = (New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0))
            dt2 = (New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))
            adapter.SelectCommand.CommandText = "select shijian as 时间,kahao as 卡号,xiangmu as 充值项目,[money] as 金额或次数,yu as 上次剩余 from chongzhijilu where shijian>=? and shijian<=?"
            ' Jet binds ? placeholders by position, not by name, so these Adds must stay in the
            ' same order as the ? marks in the SQL.
            adapter.SelectCommand.Parameters.Add("@dt", OleDbType.Date).Value = dt
            adapter.SelectCommand.Parameters.Add("@dt2", OleDbType.Date).Value = dt2
            ' Fill first DataSet table.
            adapter.Fill(ds, "chongzhijilu")
            DataGrid1.DataSource = ds
            DataGrid1.SetDataBinding(ds, "chongzhijilu")
            ' Only the text changes, and the command keeps both date parameters, so the total
            ' covers exactly the rows just bound to the grid.
            adapter.SelectCommand.CommandText = "select sum([money]) from chongzhijilu where shijian>=? and shijian<=?"
            ' The connection is still open because it was opened before Fill, and Fill leaves an
            ' already-open connection open.
            dr = adapter.SelectCommand.ExecuteReader()
            ' An aggregate with no GROUP BY returns one row even when nothing matches, so this
            ' Read always finds a row.
            dr.Read()
            ' With no rows in range, SUM returns DBNull, shown as a total of 0.
            yue = If(IsDBNull(dr(0)), 0D, dr(0))
            dr.Close()
            ' Math.Round rounds half to even by default, so 12.345 shows as 12.34 and 12.355 as
            ' 12.36.
            yue = Math.Round(yue, 2)
            Label3.Text = yue
            connection.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            ' Repeating Close here releases the connection after an exception too; closing an
            ' already closed connection does nothing.
            connection.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim connection As OleDbConnection
        connection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\zhyocar.mdb")
        Try
            Dim adapter As OleDbDataAdapter
            Dim ds As DataSet
            ' Open connection.
            connection.Open()
            ' Create DataAdapter.
            adapter = New OleDbDataAdapter
            adapter.SelectCommand = New OleDbCommand
            adapter.SelectCommand.Connection = connection
            ' Create DataSet.
            ds = New DataSet
            adapter.SelectCommand.CommandText = "select shijian as 时间,kahao as 卡号,xiangmu as 充值项目,[money] as 金额或次数,yu as 上次余额或次数 from chongzhijilu where kahao=?"
            ' The text box contents are passed unchanged, so any surrounding spaces become part of
            ' the card number that is compared.
            adapter.SelectCommand.Parameters.AddWithValue("@kahao", TextBox1.Text)
            ' Fill first DataSet table.
            adapter.Fill(ds, "chongzhijilu")
            DataGrid1.DataSource = ds
            DataGrid1.SetDataBinding(ds, "chongzhijilu")
            connection.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            connection.Close()
        End Try
    End Sub
End Class
