Imports System.Data.OleDb
Partial Public Class yumoney

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Connection6 As OleDbConnection
        Connection6 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\zhyocar.mdb")
        Try
            Dim DataAdapter6 As OleDbDataAdapter
            Dim dr119 As OleDbDataReader
            Dim ds6 As DataSet
            Dim dt As Date
            Dim yue As Decimal
            Dim dt2 As Date
            ' Open connection.
            Connection6.Open()
            ' Create DataAdapter.
            DataAdapter6 = New OleDbDataAdapter
            DataAdapter6.SelectCommand = New OleDbCommand
            DataAdapter6.SelectCommand.Connection = Connection6
            ' Create DataSet.
            ds6 = New DataSet
            ' The range starts at 00:00:00 on the first day and ends at 23:59:59 on the last; both
            ' bounds are inclusive.
            dt = (New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0))
            dt2 = (New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59))
            DataAdapter6.SelectCommand.CommandText = "select shijian as 时间,kahao as 卡号,xiangmu as 充值项目,[money] as 金额或次数,yu as 上次剩余 from chongzhijilu where shijian>=? and shijian<=?"
            ' OleDb binds ? by position, not by name, so dt must be added before dt2.
            DataAdapter6.SelectCommand.Parameters.Add("@dt", OleDbType.Date).Value = dt
            DataAdapter6.SelectCommand.Parameters.Add("@dt2", OleDbType.Date).Value = dt2
            ' Fill first DataSet table.
            DataAdapter6.Fill(ds6, "chongzhijilu")
            DataGrid1.DataSource = ds6
            DataGrid1.SetDataBinding(ds6, "chongzhijilu")
            ' The same command is reused so that both date parameters still apply to the total.
            DataAdapter6.SelectCommand.CommandText = "select sum([money]) from chongzhijilu where shijian>=? and shijian<=?"
            dr119 = DataAdapter6.SelectCommand.ExecuteReader()
            dr119.Read()
            ' With no rows in range, SUM returns DBNull, shown as a total of 0.
            yue = If(IsDBNull(dr119(0)), 0D, dr119(0))
            dr119.Close()
            ' Decimal rounding defaults to round-half-even: 2.345 becomes 2.34, and 2.355 becomes
            ' 2.36.
            yue = Math.Round(yue, 2)
            Label3.Text = yue
            Connection6.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            Connection6.Close()
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Connection3 As OleDbConnection
        Connection3 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\zhyocar.mdb")
        Try
            Dim DataAdapter3 As OleDbDataAdapter
            Dim ds3 As DataSet
            ' Open connection.
            Connection3.Open()
            ' Create DataAdapter.
            DataAdapter3 = New OleDbDataAdapter
            DataAdapter3.SelectCommand = New OleDbCommand
            DataAdapter3.SelectCommand.Connection = Connection3
            ' Create DataSet.
            ds3 = New DataSet
            DataAdapter3.SelectCommand.CommandText = "select shijian as 时间,kahao as 卡号,xiangmu as 充值项目,[money] as 金额或次数,yu as 上次余额或次数 from chongzhijilu where kahao=?"
            ' The typed text must equal kahao exactly. Only the parameter's position binds it to
            ' the ?.
            DataAdapter3.SelectCommand.Parameters.AddWithValue("@kahao", TextBox1.Text)
            ' Fill first DataSet table.
            DataAdapter3.Fill(ds3, "chongzhijilu")
            DataGrid1.DataSource = ds3
            DataGrid1.SetDataBinding(ds3, "chongzhijilu")
            Connection3.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Connection3.Close()
        End Try
    End Sub
End Class
