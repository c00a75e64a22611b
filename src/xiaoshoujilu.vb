''' <summary>
''' A form for looking up sales and commission records in an Access database through the Jet OLE DB
''' provider. On load, it fills two combo boxes with distinct values that later serve as filters.
''' Each query button opens its own connection and turns the two date pickers into a whole-day
''' range. It fills DataGrid1 with the matching rows, then runs a SUM over the money column with the
''' same WHERE clause and parameters, and writes the rounded total to Label3. Handlers share no
''' state beyond the form's controls, and each one closes its own connection in Finally.
''' </summary>
Public Class xiaoshoujilu

    ''' <summary>
    ''' Runs once when the form loads and binds ComboBox1 and ComboBox2 to lists the Button2 and
    ''' Button3 queries filter on. This code sits outside any Try, so a database that cannot be
    ''' opened raises out of Load, and the connection is never closed.
    ''' </summary>
    Private Sub xiaoshoujilu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim tai As zhucebiao = New zhucebiao
        Dim taiStr As String
        taiStr = tai.tai
        ' The Jet 4.0 OLE DB provider exists only as a 32-bit component, so the process must run
        ' as 32-bit to open this connection.
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        CN.Open()
        Dim cmd = New OleDb.OleDbCommand
        cmd.Connection = CN
        Dim DA = New OleDb.OleDbDataAdapter
        DA.SelectCommand = New OleDb.OleDbCommand
        DA.SelectCommand.Connection = CN
        Dim DS1 As New DataSet
        ' One adapter serves both lookups: only CommandText changes between them. Neither query
        ' has parameters, so nothing carries over from the first Fill to the second.
        DA.SelectCommand.CommandText = "select DISTINCT xiangmu from xiangmu"
        Dim ds = New DataSet
        ' Because the connection is already open, Fill leaves it open for the next query. The
        ' DataSet is disconnected, so the bound rows stay usable after the connection closes.
        DA.Fill(ds, "xiangmu")
        ' DisplayMember picks the column shown in the list. The box's Text is the shown value or
        ' typed text, and Button2 filters on exactly that string.
        ComboBox1.DataSource = ds.Tables("xiangmu")
        ComboBox1.DisplayMember = "xiangmu"
        ' The employee list comes from the ticheng table, the same table Button3 queries, so each
        ' listed value has at least one ticheng row somewhere.
        DA.SelectCommand.CommandText = "select DISTINCT yuangong from ticheng"
        Dim ds2 = New DataSet
        DA.Fill(ds2, "ticheng")
        ComboBox2.DataSource = ds2.Tables("ticheng")
        ComboBox2.DisplayMember = "yuangong"
        CN.Close()
        CN.Dispose()

    End Sub

    ''' <summary>
    ''' Totals all huizong rows in the date range, with no third filter. That gives the broadest
    ''' view that the other buttons narrow down.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ''按日期查询总消费金额
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao

            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            ' The range runs from 00:00:00 on the start day to 23:59:59 on the end day. If
            ' DateTimePicker1 is later than DateTimePicker2, no rows match and the total is 0.
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=?"
            ' The Date type sends a real date value instead of text. The "@" names are not used
            ' for matching, only the order of the two adds.
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' The Chinese column aliases become the grid's column headers, and "huizong" names the
            ' DataTable that the next line binds.
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            ' The dates go as the first two parameters, whatever the machine's regional settings,
            ' and the total query reuses them, so the grid and the total cover the same rows.
            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=?"
            ' The same command runs again with only new SQL text. Its Parameters collection still
            ' holds both dates, and the connection is still open from before Fill, so
            ' ExecuteReader can run without reopening.
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            ' SUM over zero rows returns DBNull, shown as a total of 0.
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            ' Math.Round on a Decimal rounds halves to even by default: 12.345 becomes 12.34 and
            ' 12.355 becomes 12.36. The result is converted to text implicitly for the label.
            Label3.Text = Math.Round(heji, 2)
            ' Close here and again in Finally. The second call is harmless, and Finally also
            ' covers the paths where an exception skips this line.
            CN.Close()
        Catch ex As Exception
            ' The full exception text, including the stack trace, is shown. If the sum step fails
            ' after Fill, the grid already shows the new rows while Label3 keeps the previous
            ' total.
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as Button1, plus an equality filter on xiangmu taken from ComboBox1's text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ''按类型查询消费
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=? and xiangmu=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' OleDb binds parameters by position to each ?, and the "@xiangmu" name is not used
            ' for matching. The sum query below reuses this same Parameters collection, so its
            ' three ? get the two dates and this value again. A new ? in either query needs a
            ' parameter added in matching order.
            DA.SelectCommand.Parameters.AddWithValue("@xiangmu", ComboBox1.Text)
            ' Fill runs with three parameters in the order date, date, xiangmu, matching the three
            ' placeholders left to right.
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            ' This SUM has the same three placeholders in the same order as the detail query. That
            ' keeps the total in step with the grid.
            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=? and xiangmu=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Queries ticheng instead of huizong, filtered by the yuangong chosen in ComboBox2. It selects
    ''' a shorter column list (no danjia, fangshi, dianhua or xingming), and Label3 shows the sum of
    ''' ticheng's money column.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ''按员工查询提成
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,shuliang as 数量,[money] as 金额,yuangong as 员工,chepai as 车牌号,beizhu as 备注 from ticheng where shijian>=? and shijian<=? and yuangong=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' AddWithValue infers a text parameter from the String, so the match is plain equality
            ' with the stored yuangong value.
            DA.SelectCommand.Parameters.AddWithValue("@yuangong", ComboBox2.Text)
            DA.Fill(ds, "ticheng")
            ' The table is named "ticheng" here, so this binding must use that name rather than
            ' "huizong".
            DataGrid1.DataSource = ds.Tables("ticheng")

            ' The total covers the same employee and date range as the grid, but it sums
            ' ticheng.money, not the huizong amounts used by the other buttons.
            DA.SelectCommand.CommandText = "select sum([money]) from ticheng where shijian>=? and shijian<=? and yuangong=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Filters huizong by fangshi using ComboBox3's text. Load does not fill ComboBox3, so its
    ''' choices come from the control's own items or from typing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ''按支付方式查询
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=? and fangshi=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' An empty ComboBox3 sends an empty string. In SQL, fangshi = '' matches only rows
            ' holding an empty string, never NULL, so the grid and total may be empty.
            DA.SelectCommand.Parameters.AddWithValue("@fangshi", ComboBox3.Text)
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=? and fangshi=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub
    ''按车牌号查询

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Same flow as the other huizong queries, with an exact match on chepai taken from
        ' TextBox1. Partial plate numbers match nothing, because the SQL uses = rather than LIKE.
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=? and chepai=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' The third parameter must stay after the two dates, because both the detail query and
            ' the SUM bind it to their third placeholder.
            DA.SelectCommand.Parameters.AddWithValue("@chepai", TextBox1.Text)
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            ' Because the parameters persist from Fill, this sum sees the same plate text as the
            ' grid.
            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=? and chepai=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Filters huizong rows in the date range by an exact dianhua match from TextBox2. It works the
    ''' same way as the plate search in Button5.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=? and dianhua=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' The phone text is sent as typed, so extra spaces or separators make it differ from
            ' the stored value and no rows match.
            DA.SelectCommand.Parameters.AddWithValue("@dianhua", TextBox2.Text)
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=? and dianhua=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Filters huizong by bianhao from TextBox3. bianhao is not among the selected columns, so the
    ''' value being matched does not appear in the grid.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim CN As New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim ds = New DataSet
            Dim zh As zhucebiao = New zhucebiao
            CN.Open()
            Dim cmd = New OleDb.OleDbCommand
            cmd.Connection = CN
            Dim DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDb.OleDbCommand
            DA.SelectCommand.Connection = CN
            Dim DS1 As New DataSet

            Dim strDate1, strDate2 As Date
            strDate1 = New DateTime(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            strDate2 = New DateTime(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)
            ''显示明细
            DA.SelectCommand.CommandText = "select shijian as 时间,xiangmu as 项目,danjia as 单价,shuliang as 数量,[money] as 金额,yuangong as 员工,fangshi as 结账方式,chepai as 车牌号,dianhua as 电话,xingming as 姓名,beizhu as 备注 from huizong where shijian>=? and shijian<=? and bianhao=?"
            DA.SelectCommand.Parameters.Add("@strDate1", OleDb.OleDbType.Date).Value = strDate1
            DA.SelectCommand.Parameters.Add("@strDate2", OleDb.OleDbType.Date).Value = strDate2
            ' The value is bound as text. Matching depends on how the database compares that text
            ' with the stored bianhao values.
            DA.SelectCommand.Parameters.AddWithValue("@bianhao", TextBox3.Text)
            DA.Fill(ds, "huizong")
            DataGrid1.DataSource = ds.Tables("huizong")

            ' The sum uses the same bianhao condition and parameter order as the detail query
            ' above, so the total matches the listed rows.
            DA.SelectCommand.CommandText = "select sum([money]) from huizong where shijian>=? and shijian<=? and bianhao=?"
            Dim dr As OleDb.OleDbDataReader = DA.SelectCommand.ExecuteReader
            dr.Read()
            Dim heji As Decimal = If(IsDBNull(dr.Item(0)), 0D, dr.Item(0))
            Label3.Text = Math.Round(heji, 2)
            CN.Close()

        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        Finally
            CN.Close()
        End Try
    End Sub

    ''' <summary>
    ''' After an employee is picked, focus moves to Button3, so pressing Enter or Space runs the
    ''' commission query right away.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Button3.Focus()
    End Sub

End Class
