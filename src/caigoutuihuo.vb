' Windows form that, on a button click, lists the rows of the caigou table dated within the two
' picked days whose quantity is below zero, shows them in a grid, and sums their money column into
' a label. Both queries run on one open connection and one command, so they share the same date
' bounds and parameters.
Partial Public Class caigoutuihuo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '进行时间参数设置
        Dim dateBegin As Date
        Dim dateEnd As Date
        Dim Adapter As System.Data.OleDb.OleDbDataAdapter
        Dim reader As System.Data.OleDb.OleDbDataReader
        Dim ds As DataSet
        Dim cUse As Decimal
        Dim sConn As New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim zhuce As New zhucebiao
            Dim cn As String
            cn = zhuce.str & "initial catalog = fuzhuang"
            sConn.Open()
            Adapter = New System.Data.OleDb.OleDbDataAdapter
            Adapter.SelectCommand = New System.Data.OleDb.OleDbCommand
            Adapter.SelectCommand.Connection = sConn
            ds = New DataSet
            ' The picked time of day is dropped, so the range runs from 00:00:00 on the start
            ' date to 23:59:59 on the end date.
            dateBegin = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            dateEnd = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            Dim count As Integer = 0
            '建立参数

            Adapter.SelectCommand.CommandText = "select bianhao as 商品编号,shijian AS 时间,xiangmu as 品名,danwei as 单位,shuliang as 数量,jinjia as 单价,[money] as 金额 from caigou where shijian>=? and shijian<=? and shuliang <?"
            ' OleDb binds the ? placeholders by position, not by name, so these three parameters
            ' must stay in the order begin, end, count.
            Adapter.SelectCommand.Parameters.Add("@begin", System.Data.OleDb.OleDbType.Date).Value = dateBegin
            Adapter.SelectCommand.Parameters.Add("@end", System.Data.OleDb.OleDbType.Date).Value = dateEnd
            ' With count at 0, the filter shuliang < ? keeps only rows with a negative quantity.
            Adapter.SelectCommand.Parameters.Add("@count", System.Data.OleDb.OleDbType.Integer).Value = count
            Adapter.Fill(ds, "caigou")
            DataGrid1.DataSource = ds
            ' Binds the grid to the caigou table that Fill just created inside the DataSet.
            DataGrid1.SetDataBinding(ds, "caigou")
            ' Only the SQL text changes, so the three parameters added above still apply to the
            ' sum.
            Adapter.SelectCommand.CommandText = "select sum([money]) from caigou where shijian>=? and shijian<=? and shuliang<?"

            reader = Adapter.SelectCommand.ExecuteReader
            reader.Read()
            ' SUM returns NULL when no rows match, so the total shows as 0 instead of failing the
            ' conversion.
            If IsDBNull(reader(0)) Then
                cUse = 0
            Else
                cUse = reader(0)
            End If
            reader.Close()
            ' FormatNumber with 2 gives two decimals, so 1234.5 is shown as 1,234.50 under the
            ' current culture.
            Label1.Text = "总金额 ：" & FormatNumber(cUse, 2)
            sConn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            ' This runs after an error too. Calling Close on a connection that is already closed
            ' does not throw.
            sConn.Close()
        End Try
    End Sub
End Class
