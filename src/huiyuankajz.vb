' Runs the checkout of prepaid package uses for a member card. An Enter in the card-number box or
' the phone box looks up the card in huiyuanka, shows the holder, rejects an expired card, and
' lists the card's taocan rows in the grid and its services in ComboBox1. Button2 then records one
' use of the selected service in xiaofei, lowers that package's remaining count by one, and prints
' a receipt. The lookups leave the validity date in jzriq and the holder's details in na, Label18
' and Label22, which Button2 reads, so a lookup must come before a checkout. Button2 fills the
' p-prefixed fields before calling Print, and the PrintPage handler draws from them.
Imports System.Data.OleDb
Partial Public Class huiyuankajz
    Inherits System.Windows.Forms.Form

    Dim xiaofeimoney As Decimal
    Dim strr As String
    Dim prka As String
    Dim prjin As String
    ''' <summary>
    ''' pdanwei, pdizhi, pdianhua, pxiangmu, pkahao and pshengyu carry receipt data from
    ''' Button2_Click to the PrintPage handler, and keep their previous values wherever a checkout
    ''' does not overwrite them.
    ''' </summary>
    Dim pdanwei As String
    Dim pdizhi As String
    Dim pdianhua As String
    Dim pxiangmu As String
    Dim pkahao As String
    Dim pshengyu As String
    Dim prbu As Decimal
    Dim chushi As Decimal
    Dim zhiban As String
    Dim zongjin As Decimal
    Dim yumoney As Decimal
    Dim yu As New oldmoney
    Dim prxiang As String
    Dim prshu As String
    Dim zongm As Integer = 1
    Dim prjifen As String
    Dim hyyouhui As String
    Dim bili As Integer
    Dim zhek As Integer
    Dim jifen As Decimal
    Dim fhjf As Decimal
    Dim jzfh As Decimal
    Dim jkjf As Decimal
    Dim jkzk As Decimal
    Dim ykjf As Decimal
    Dim ykzk As Decimal
    Dim tkjf As Decimal
    Dim tkzk As Decimal
    Dim oldcishu As Integer
    Dim yhfangshi As String
    Dim xinyouhui As String
    ''' <summary>
    ''' Holder name from the latest lookup, written to the nam column at checkout. A lookup that
    ''' finds no row leaves it unchanged, and before any lookup it is Nothing and stored as an empty
    ''' string.
    ''' </summary>
    Dim na As String
    Dim dian As String
    Dim cishu As Integer
    Dim prdanwei As String
    ''' <summary>
    ''' Validity date of the last card looked up. Both lookup handlers set it even when they then
    ''' reject the card, and Button2_Click checks it again.
    ''' </summary>
    Dim jzriq As Date
    Dim dala, fengyou, dumo, xiaodu As Integer

    Public Sub New()
        MyBase.New()

        '该调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化

    End Sub

    ''' <summary>
    ''' Turns the input method off while the card box has focus, so card numbers are typed as plain
    ''' characters.
    ''' </summary>
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.ImeMode = Windows.Forms.ImeMode.Off
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        ' Only Enter starts the lookup; other keys type normally.
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The database path is written out separately in each handler, so moving the database
            ' means changing every connection string in this form.
            Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
            Try
                jifen = 0
                cishu = 0
                con.Open()
                Dim ocm As New OleDbCommand
                ocm.Connection = con
                Dim oda As New OleDbDataAdapter
                oda.SelectCommand = New OleDbCommand
                oda.SelectCommand.Connection = con
                Dim ds As New DataSet

                ocm.CommandText = "select youhui,shengri,leixing,[name],fkdate,cardkey,zhuangtai,zhengjian,jzriqi,dianhua from huiyuanka where cardkey=?"
                ocm.Parameters.Clear()
                ocm.Parameters.AddWithValue("?", TextBox2.Text)
                Dim odr As OleDbDataReader = ocm.ExecuteReader
                Dim fkdate As Date
                Dim jzriqi As Date
                Dim shengri, leixing As String
                Dim jcka As Decimal
                Dim dianhua As String
                Dim cardkey As String
                Dim zhuangtai As String
                Dim zhengjian As String
                ' If no row matches, the loop body never runs and the locals keep their defaults:
                ' Nothing for strings and the minimum Date for jzriqi. The expiry check below
                ' therefore treats an unknown card as expired. If several rows match, the last one
                ' read wins.
                Do While odr.Read
                    jcka = odr.Item(0)  '优惠比例
                    shengri = odr.Item(1)
                    leixing = odr.Item(2)
                    na = odr.Item(3)
                    fkdate = odr.Item(4)
                    cardkey = odr.Item(5)
                    zhuangtai = odr.Item(6)
                    zhengjian = odr.Item(7)
                    jzriqi = odr.Item(8)
                    dianhua = odr.Item(9)
                Loop
                odr.Close()
                ' The labels are set before the expiry check, so an expired card still shows its
                ' holder and phone.
                Label22.Text = dianhua
                yhfangshi = leixing
                zhek = 0
                Label15.Text = na
                Label16.Text = "生日：" & shengri
                jzriq = jzriqi
                Label18.Text = zhengjian
                Dim jzriqian As Date = Now
                ' Exit Sub inside Try still runs Finally, so the connection is closed, while the
                ' grid and service list keep the previous card's rows.
                If jzriqian > jzriqi Then MessageBox.Show("此卡已经超过有效期") : Exit Sub

                ' The aliases give the grid Chinese headers for card number, service and usable
                ' count.
                oda.SelectCommand.CommandText = "select kahao as 卡号,xiangmu as 项目,cishu as 可消费次数 from taocan where kahao=?"
                oda.SelectCommand.Parameters.Clear()
                oda.SelectCommand.Parameters.AddWithValue("?", TextBox2.Text)
                oda.Fill(ds, "taocan")
                DataGridView1.DataSource = ds.Tables("taocan")

                ' DISTINCT lists each service once even if the card has several package rows for
                ' it. With such duplicates, Button2_Click reads one matching count, and its update
                ' writes the result to every matching row.
                oda.SelectCommand.CommandText = "select DISTINCT xiangmu from taocan where kahao=?"
                oda.SelectCommand.Parameters.Clear()
                oda.SelectCommand.Parameters.AddWithValue("?", TextBox2.Text)
                Dim das As New DataSet
                oda.Fill(das, "taocan")
                ComboBox1.DataSource = das.Tables("taocan")
                ComboBox1.DisplayMember = "xiangmu"

                ' Closing here and again in Finally does no harm, since Close may be called on an
                ' already closed OleDbConnection.
                con.Close()
                ' Focus moves to the checkout button so the clerk can run the checkout next.
                Button2.Focus()
            Catch ex As Exception
                ' Any exception from opening, reading or filling ends here with the same
                ' card-not-found message plus the exception text.
                MessageBox.Show("此卡不存在或优惠方式未定义！" & ex.ToString)
            Finally
                con.Close()
            End Try
        End If
    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Me.Close()
    End Sub

    Private Sub huiyuankajz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' jzriq is the validity date of the card that the last lookup found; after an expired or
        ' unknown card it is past, so no use is recorded on the card number left in the box.
        If Now > jzriq Then MessageBox.Show("此卡已经超过有效期") : Exit Sub
        Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
        Try
            Dim zhc As New zhucebiao
            con.Open()
            Dim ocm As New OleDbCommand
            ocm.Connection = con
            Dim oda As New OleDbDataAdapter
            oda.SelectCommand = New OleDbCommand
            oda.SelectCommand.Connection = con
            Dim ds As New DataSet

            ' The clerk name comes from a newly created zhucebiao; when it is Nothing, the insert
            ' stores an empty string.
            zhiban = zhc.name
            prdanwei = ""
            ' The text "0" is written to money, points and the last three columns, so a package
            ' use records zero money and points.
            Dim ling As String = "0"
            ' Every use is recorded with this fixed type, whatever leixing the card lookup found.
            Dim leixing As String = "储值卡"

            ' The count is read before anything is written, so a card box that is empty, a service
            ' with no package row (the read throws) or one with no uses left records nothing.
            ocm.CommandText = "select cishu from taocan where kahao=? and xiangmu=?"
            ocm.Parameters.Clear()
            ocm.Parameters.AddWithValue("?", TextBox2.Text)
            ocm.Parameters.AddWithValue("?", ComboBox1.Text)
            Dim odr As OleDbDataReader = ocm.ExecuteReader
            odr.Read()
            Dim kexiaofei As Integer = odr.Item(0)
            odr.Close()
            ' Exit Sub runs Finally, closing the connection before anything is inserted.
            If kexiaofei < 1 Then MessageBox.Show("此项目套餐次数已用完！") : Exit Sub
            ' OleDb binds ? placeholders by position, not by name, so the parameters below must
            ' stay in the same order as this column list.
            ocm.CommandText = "insert into xiaofei(shijian,fangshi,cardkey,xiangmu,[money],zhiban,jifen,nam,bumen,dianhua,cv,bey,sy)values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            ocm.Parameters.Clear()
            ' The time is bound with an explicit Date type rather than one inferred from the
            ' value.
            ocm.Parameters.Add("?", OleDbType.Date).Value = Now
            ocm.Parameters.AddWithValue("?", leixing)
            ocm.Parameters.AddWithValue("?", TextBox2.Text)
            ocm.Parameters.AddWithValue("?", Trim(ComboBox1.Text))
            ocm.Parameters.AddWithValue("?", ling)
            ocm.Parameters.AddWithValue("?", If(zhiban, ""))
            ocm.Parameters.AddWithValue("?", ling)
            ocm.Parameters.AddWithValue("?", If(na, ""))
            ' Label18 and Label22 still hold the last lookup's values and fill bumen and dianhua.
            ocm.Parameters.AddWithValue("?", Label18.Text)
            ocm.Parameters.AddWithValue("?", Label22.Text)
            ocm.Parameters.AddWithValue("?", ling)
            ocm.Parameters.AddWithValue("?", ling)
            ocm.Parameters.AddWithValue("?", ling)
            ocm.ExecuteNonQuery()
            ' The count is lowered by reading it and writing it back, not by an update expression.
            ' For example, 5 is written back as "4".
            Dim shengyu As String = kexiaofei - 1
            ocm.CommandText = "update taocan set cishu=? where kahao=? and xiangmu=?"
            ocm.Parameters.Clear()
            ocm.Parameters.AddWithValue("?", shengyu)
            ocm.Parameters.AddWithValue("?", TextBox2.Text)
            ocm.Parameters.AddWithValue("?", ComboBox1.Text)
            ocm.ExecuteNonQuery()


            MessageBox.Show("结帐成功!套餐次数已经减 1 ！")
            ' The grid is reloaded from the database so it shows the lowered count.
            oda.SelectCommand.CommandText = "select kahao as 卡号,xiangmu as 项目,cishu as 可消费次数 from taocan where kahao=?"
            oda.SelectCommand.Parameters.Clear()
            oda.SelectCommand.Parameters.AddWithValue("?", TextBox2.Text)
            oda.Fill(ds, "taocan")
            DataGridView1.DataSource = ds.Tables("taocan")
            ' Shop name, address and phone come from ziliao; if there are several rows, the last
            ' one read is used.
            ocm.CommandText = "select danwei,dizhi,dianhua from ziliao"
            ocm.Parameters.Clear()
            Dim odrZiliao As OleDbDataReader = ocm.ExecuteReader
            Do While odrZiliao.Read
                pdanwei = odrZiliao.Item(0)
                pdizhi = odrZiliao.Item(1)
                pdianhua = odrZiliao.Item(2)
            Loop
            odrZiliao.Close()
            ' The service and card number are copied before the card box is cleared, because the
            ' receipt is drawn after that.
            pxiangmu = ComboBox1.Text
            pkahao = TextBox2.Text
            con.Close()
            con.Dispose()
            TextBox2.Text = ""

            pshengyu = shengyu
            ' Print raises PrintPage, which reads the p fields set above.
            PrintDocument1.Print()
            TextBox2.Focus()
        Catch ex As Exception
            ' This Catch also receives failures from the update, the grid refresh and the call to
            ' Print, all of which run after the usage row has been inserted.
            MessageBox.Show(ex.ToString)
            Me.yumoney = 0
            Me.zongm = 1
            TextBox2.Focus()
        Finally
            con.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Draws a single-page receipt, since HasMorePages is never set. Rows are offset from
    ''' rowTop = 50: time at 60, service at 80, remaining uses at 110, card number at 140, separator
    ''' at 160, shop phone at 180, and closing line at 210.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim printFont1 As New Font("arial", 9)
            Dim printFont2 As New Font("arial", 9)

            Dim rowTop As Integer = 50
            Dim leftMargin As Integer = 20

            ' The title is drawn above rowTop, at y 15, from the shop name read at checkout.
            e.Graphics.DrawString(pdanwei & "结帐单", printFont1, Brushes.Black, leftMargin, 15)
            e.Graphics.DrawString("=============================================", printFont1, Brushes.Black, 25, rowTop)
            ' The time is taken when the page is drawn, so it can differ slightly from the time
            ' stored in xiaofei.
            e.Graphics.DrawString("时间：" & Now.ToString, printFont2, Brushes.Black, leftMargin, rowTop + 10)
            e.Graphics.DrawString("消费项目" & Space(9) & pxiangmu, printFont2, Brushes.Black, leftMargin, rowTop + 30)
            e.Graphics.DrawString("剩余次数" & Space(9) & pshengyu, printFont2, Brushes.Black, leftMargin, rowTop + 60)
            e.Graphics.DrawString("卡 号 " & Space(9) & pkahao, printFont2, Brushes.Black, leftMargin, rowTop + 90)
            e.Graphics.DrawString("=============================================", printFont1, Brushes.Black, 25, rowTop + 110)
            e.Graphics.DrawString(pdianhua, printFont1, Brushes.Black, leftMargin, rowTop + 130)
            e.Graphics.DrawString("  欢迎下次光临", printFont1, Brushes.Black, 30, rowTop + 160)
            printFont1.Dispose()
            printFont2.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the input method off for the phone box, as for the card box.
    ''' </summary>
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        TextBox1.ImeMode = Windows.Forms.ImeMode.Off
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Dim con As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=d:\dradetro\Data\taltavia.mdb")
            Try
                jifen = 0
                cishu = 0
                con.Open()
                Dim ocm As New OleDbCommand
                ocm.Connection = con
                Dim oda As New OleDbDataAdapter
                oda.SelectCommand = New OleDbCommand
                oda.SelectCommand.Connection = con
                Dim ds As New DataSet
                ' Same lookup as the card box, but matched on the phone column.
                ocm.CommandText = "select youhui,shengri,leixing,[name],fkdate,cardkey,zhuangtai,zhengjian,jzriqi,dianhua from huiyuanka where dianhua=?"
                ocm.Parameters.Clear()
                ocm.Parameters.AddWithValue("?", TextBox1.Text)
                Dim odr As OleDbDataReader = ocm.ExecuteReader
                Dim fkdate As Date
                Dim jzriqi As Date
                Dim shengri, leixing As String
                Dim jcka As Decimal
                Dim dianhua As String
                Dim cardkey As String
                Dim zhuangtai As String
                Dim zhengjian As String
                Do While odr.Read
                    jcka = odr.Item(0)  '优惠比例
                    shengri = odr.Item(1)
                    leixing = odr.Item(2)
                    na = odr.Item(3)
                    fkdate = odr.Item(4)
                    cardkey = odr.Item(5)
                    zhuangtai = odr.Item(6)
                    zhengjian = odr.Item(7)
                    jzriqi = odr.Item(8)
                    dianhua = odr.Item(9)
                Loop
                odr.Close()
                Label22.Text = dianhua
                yhfangshi = leixing
                zhek = 0
                Label15.Text = na
                Label16.Text = "生日：" & shengri
                jzriq = jzriqi
                Label18.Text = zhengjian
                ' The found card number goes into TextBox2 so Button2_Click charges that card;
                ' with no match, the box becomes empty.
                TextBox2.Text = cardkey
                Dim jzriqian As Date = Now
                If jzriqian > jzriqi Then MessageBox.Show("此卡已经超过有效期") : Exit Sub

                oda.SelectCommand.CommandText = "select kahao as 卡号,xiangmu as 项目,cishu as 可消费次数 from taocan where kahao=?"
                oda.SelectCommand.Parameters.Clear()
                ' The package queries use the found card number rather than the phone text.
                oda.SelectCommand.Parameters.AddWithValue("?", cardkey)
                oda.Fill(ds, "taocan")
                DataGridView1.DataSource = ds.Tables("taocan")

                oda.SelectCommand.CommandText = "select DISTINCT xiangmu from taocan where kahao=?"
                oda.SelectCommand.Parameters.Clear()
                oda.SelectCommand.Parameters.AddWithValue("?", cardkey)
                Dim das As New DataSet
                oda.Fill(das, "taocan")
                ComboBox1.DataSource = das.Tables("taocan")
                ComboBox1.DisplayMember = "xiangmu"

                con.Close()
                Button2.Focus()
            Catch ex As Exception
                MessageBox.Show("此卡不存在或优惠方式未定义！" & ex.ToString)
            Finally
                con.Close()
            End Try
        End If
    End Sub
End Class
