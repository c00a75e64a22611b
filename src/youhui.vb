Imports System.Data.OleDb

''' <summary>
''' Discount report form: lists the discounted sale lines in a date range and their total.
''' </summary>
Public Class youhui
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim mydcn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim zhuce As New zhucebiao
            Dim str As String = zhuce.str() & "initial catalog = fuzhuang"

            mydcn.Open()
            Dim myda As New OleDbDataAdapter()
            myda.SelectCommand = New OleDbCommand()
            myda.SelectCommand.Connection = mydcn
            Dim myds As New DataSet()
            Dim dr As OleDbDataReader
            Dim myyouhui As Decimal
            Dim day, jd As DateTime

            ' The range runs from 00:00:00 on the first day to 23:59:59 on the last; if the first
            ' date is after the second, nothing matches and the total is 0.
            day = New Date(DateTimePicker1.Value.Year, DateTimePicker1.Value.Month, DateTimePicker1.Value.Day, 0, 0, 0)
            jd = New Date(DateTimePicker2.Value.Year, DateTimePicker2.Value.Month, DateTimePicker2.Value.Day, 23, 59, 59)

            myda.SelectCommand.Parameters.Add("@day", SqlDbType.SmallDateTime).Value = day
            myda.SelectCommand.Parameters.Add("@jd", SqlDbType.SmallDateTime).Value = jd
            myda.SelectCommand.Parameters.Add("@zhuang", SqlDbType.NVarChar).Value = "已结帐"
            myda.SelectCommand.Parameters.Add("@shuiwu", SqlDbType.Int).Value = 1
            myda.SelectCommand.Parameters.Add("@yh", SqlDbType.Decimal).Value = 0

            Dim yh As Integer = 0
            ' Only lines with a discount above zero are listed; the aliases become the grid's
            ' column headers. OleDb binds by position, so the two ? take @day and @jd, whatever the
            ' machine's regional settings.
            myda.SelectCommand.CommandText = "select shijian AS 时间,xiangmu as 名称,danwei as 单位,guige as 规格型号,shuliang as 数量,danjia as 单价,yingshou as 金额,youhui as 优惠 from xiaoshou where shijian>=? and shijian<=? and youhui>" & yh
            myda.Fill(myds, "xiaoshou")

            Me.DataGrid1.DataSource = myds.Tables("xiaoshou")
            ' Uses the same filter as the grid query, so the total covers exactly the listed rows.
            myda.SelectCommand.CommandText = "select sum(youhui) from xiaoshou where shijian>=? and shijian<=? and youhui>" & yh
            ' Fill leaves an already-open connection open, so the reader can run on it here.
            dr = myda.SelectCommand.ExecuteReader
            dr.Read()
            ' SUM over no matching rows gives NULL, shown as 0.
            If IsDBNull(dr(0)) Then
                myyouhui = 0
            Else
                myyouhui = dr(0)
            End If
            ' Rounds to two places, e.g. 12.346 becomes 12.35, shown as "12.35 元".
            myyouhui = FormatNumber(myyouhui, 2)
            dr.Close()
            Dim zhiban As String = zhuce.name()
            Me.Label2.Text = FormatNumber(myyouhui, 2) & " 元"
            mydcn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            mydcn.Close()
        End Try
    End Sub

    Private Sub youhui_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
