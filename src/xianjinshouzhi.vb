' Records cash receipts and payments in the SQL Server table xianjinshouzhi. On load, the form
' proposes the next entry number from the table's highest id. Save inserts the entered row, shows
' it in the grid, clears the amount and item fields and advances the number. Delete removes the
' row whose id is in the number box. Each handler opens its own connection from zhucebiao's str
' plus the catalog name and closes it in Finally, while Enter moves focus field by field toward
' the save button.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data

Public Class xianjinshouzhi

    ''' <summary>
    ''' A non-numeric number box makes CInt throw before anything is written, and the Catch only
    ''' shows the error.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim cn As String
        Dim codestr As New zhucebiao
        cn = codestr.str & "initial catalog = jiuyou"
        Dim myconnection As New System.Data.SqlClient.SqlConnection
        Try
            myconnection.ConnectionString = cn
            myconnection.Open()
            Dim mycmd As New System.Data.SqlClient.SqlCommand
            mycmd.Connection = myconnection
            ' CInt limits the id to the Int32 range even though the parameter is BigInt.
            mycmd.Parameters.Add("@xuhao", SqlDbType.BigInt).Value = CInt(xuhao.Text)
            mycmd.Parameters.Add("@shi", SqlDbType.SmallDateTime).Value = DateTimePicker1.Value
            ' The text is handed over unconverted; text that is not a valid amount fails at
            ' ExecuteNonQuery, so no row is saved.
            mycmd.Parameters.Add("@mon", SqlDbType.Money).Value = money.Text
            mycmd.Parameters.Add("@shixiang", SqlDbType.NVarChar).Value = shixiang.Text
            mycmd.Parameters.Add("@fangxiang", SqlDbType.NChar).Value = fangxiang.Text
            mycmd.Parameters.Add("@jingban", SqlDbType.NVarChar).Value = jingban.Text
            mycmd.CommandText = "insert into xianjinshouzhi(shijian,id,money,jingban,fangxiang,shixiang)" & _
            "values(@shi,@xuhao,@mon,@jingban,@fangxiang,@shixiang)"
            mycmd.ExecuteNonQuery()

            ' The adapter reuses the still-open connection, so this read-back must come before the
            ' Close below; the grid then shows only the row just saved.
            Dim dataadapter As New System.Data.SqlClient.SqlDataAdapter
            dataadapter.SelectCommand = New System.Data.SqlClient.SqlCommand
            dataadapter.SelectCommand.Connection = myconnection
            dataadapter.SelectCommand.Parameters.Add("@xuhao", SqlDbType.BigInt).Value = CInt(xuhao.Text)
            ' CONVERT style 1 puts thousands separators and two decimals in the amount, so 1234.5
            ' shows as 1,234.50.
            dataadapter.SelectCommand.CommandText = "select id as 流水号,shijian as 时间,CONVERT(varchar(50),money,1) as 金额,shixiang as 事项,fangxiang as 方向,jingban as 经办人 from xianjinshouzhi where id=@xuhao"
            Dim myds As New System.Data.DataSet
            dataadapter.Fill(myds, "xianjinshouzhi")
            DataGrid1.DataSource = myds.Tables.Item("xianjinshouzhi")

            ' Finally closes the connection again, and closing it a second time does nothing.
            myconnection.Close()

            shixiang.Text = ""
            money.Text = ""

            ' A saved number 17 leaves 18 in the box. Direction and handler are not cleared, so
            ' they carry over to the next entry.
            Dim nextid As Decimal = CInt(xuhao.Text) + 1
            xuhao.Text = nextid
            MessageBox.Show("保存成功！")
            xuhao.Focus()

        Catch exp As Exception
            MessageBox.Show(exp.ToString)
        Finally
            myconnection.Close()
        End Try
   
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        money.Focus()
    End Sub

    Private Sub xianjinshouzhi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As String
        Dim maxid As Decimal
        Dim codestr As New zhucebiao
        cn = codestr.str & "initial catalog = jiuyou"
        Dim myconnection As New System.Data.SqlClient.SqlConnection
        Try
            ' The starting number follows the entries already saved in the SQL Server catalog
            ' jiuyou, where saving and deleting go too.
            myconnection.ConnectionString = cn
            myconnection.Open()
            Dim mycmd As New System.Data.SqlClient.SqlCommand
            mycmd.Connection = myconnection
            mycmd.CommandText = "select MAX(id) from xianjinshouzhi"
            Dim dr As System.Data.SqlClient.SqlDataReader = mycmd.ExecuteReader
            dr.Read()
            ' On an empty table MAX returns DBNull, and assigning it to a Decimal throws, so the
            ' Catch below starts numbering at 1. A server that cannot be reached also ends there.
            maxid = dr(0)
            dr.Close()
            myconnection.Close()
            ' If the highest saved id is 41, the box shows 42.
            xuhao.Text = maxid + 1
        Catch
            maxid = 1
            xuhao.Text = maxid
        Finally
            myconnection.Close()
        End Try
        xuhao.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cn As String
        Dim codestr As New zhucebiao
        cn = codestr.str & "initial catalog = jiuyou"
        Dim myconnection As New System.Data.SqlClient.SqlConnection
        Try
            myconnection.ConnectionString = cn
            myconnection.Open()
            Dim mycmd As New System.Data.SqlClient.SqlCommand
            mycmd.Connection = myconnection
            ' The number is converted with CDec here but with CInt on save. Deleting an id that
            ' does not exist removes nothing and still reports completion.
            mycmd.Parameters.Add("@xuhao", SqlDbType.BigInt).Value = CDec(xuhao.Text)
            mycmd.CommandText = "delete xianjinshouzhi where id=@xuhao"
            mycmd.ExecuteNonQuery()
            MessageBox.Show("删除完成")
            myconnection.Close()
        Catch exp As Exception
            MessageBox.Show(exp.ToString)
        Finally
            myconnection.Close()
        End Try
    End Sub

    Private Sub xuhao_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles xuhao.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            money.Focus()
        End If
    End Sub

    Private Sub money_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles money.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            shixiang.Focus()
        End If
    End Sub

    Private Sub shixiang_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles shixiang.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            fangxiang.Focus()
        End If
    End Sub

    Private Sub fangxiang_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles fangxiang.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The typed codes 01 and 02 become 借 and 贷, and surrounding spaces are ignored. Any
            ' other text is kept as typed and saved as the direction.
            If Trim(fangxiang.Text) = "01" Then
                fangxiang.Text = "借"
            ElseIf Trim(fangxiang.Text) = "02" Then
                fangxiang.Text = "贷"
            End If
            jingban.Focus()
        End If
    End Sub

    Private Sub jingban_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles jingban.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The last field passes focus to the save button instead of saving directly.
            Button1.Focus()
        End If
    End Sub
End Class
