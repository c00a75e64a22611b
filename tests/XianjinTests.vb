Imports System.IO
Imports 至赢汽车美容管理系统

Public Class XianjinTests
    ''' <summary>
    ''' Path of the file database that Scalar queries directly, so the tests can set up and check
    ''' rows independently of the form.
    ''' </summary>
    ReadOnly jiuyou As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "sqlserver/jiuyou.db")

    <Fact>
    Public Sub OpeningProposesTheNextNumber()
        SqlServer()
        ' One form is opened and closed before the table is cleared, so the next open sees an
        ' empty table.
        Shown(New xianjinshouzhi).Close()
        Scalar(jiuyou, "delete from xianjinshouzhi")
        Dim f As xianjinshouzhi = Shown(New xianjinshouzhi)
        Assert.Equal("1", f.xuhao.Text)
        f.Close()
        Scalar(jiuyou, "insert into xianjinshouzhi(id,money,shixiang,fangxiang,jingban) values(41,10,'','借','')")
        f = Shown(New xianjinshouzhi)
        ' A single row with id 41 yields 42, not 2, so the proposed number follows the stored id
        ' rather than the row count.
        Assert.Equal("42", f.xuhao.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaveShowsTheEntryAndDeleteRemovesIt()
        SqlServer()
        Dim f As xianjinshouzhi = Shown(New xianjinshouzhi)
        f.xuhao.Text = "501"
        f.money.Text = "1234.5"
        f.shixiang.Text = "房租"
        f.fangxiang.Text = "借"
        f.jingban.Text = "张三"
        Assert.Equal({"保存成功！"}, Messages(Sub() f.Button1.PerformClick()))
        Dim row As DataRow = Table(f.DataGrid1).Rows.Cast(Of DataRow).Single()
        ' Money typed as 1234.5 is shown with a thousands separator and two decimals, and the id
        ' comes back as Long.
        Assert.Equal({501L, "1,234.50", "房租", "借", "张三"}, {row("流水号"), row("金额"), row("事项"), row("方向"), row("经办人")})
        Assert.Equal(f.DateTimePicker1.Value.Date, CDate(row("时间")).Date)
        ' After saving, money and shixiang are cleared and xuhao moves on from 501 to 502;
        ' fangxiang and jingban are not checked.
        Assert.Equal({"", "", "502"}, {f.money.Text, f.shixiang.Text, f.xuhao.Text})
        Assert.Equal(1L, Scalar(jiuyou, "select count(*) from xianjinshouzhi where id=501"))

        f.money.Text = "一千"
        ' Non-numeric money produces one message containing exception text; nothing is stored, and
        ' xuhao keeps 502.
        Assert.Contains("Exception", Assert.Single(Messages(Sub() f.Button1.PerformClick())))
        Assert.Equal(0L, Scalar(jiuyou, "select count(*) from xianjinshouzhi where id=502"))
        Assert.Equal("502", f.xuhao.Text)

        ' Delete targets the row whose id is typed in xuhao.
        f.xuhao.Text = "501"
        Assert.Equal({"删除完成"}, Messages(Sub() f.Button2.PerformClick()))
        Assert.Equal(0L, Scalar(jiuyou, "select count(*) from xianjinshouzhi where id=501"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EnterWalksTheFieldsAndNamesTheDirection()
        SqlServer()
        Dim f As xianjinshouzhi = Shown(New xianjinshouzhi)
        Dim boxes() As Control = {f.xuhao, f.money, f.shixiang, f.fangxiang, f.jingban, f.Button1}
        ' The loop stops one short because each Enter is checked against the next control, ending
        ' on Button1.
        For i As Integer = 0 To boxes.Length - 2
            Enter(boxes(i))
            Assert.Same(boxes(i + 1), f.ActiveControl)
        Next
        Assert.Equal("借", f.fangxiang.Text)
        ' Code 02 is replaced by 贷, while the unrecognised 03 below is left as typed.
        f.fangxiang.Text = "02"
        Enter(f.fangxiang)
        Assert.Equal("贷", f.fangxiang.Text)
        f.fangxiang.Text = "03"
        Enter(f.fangxiang)
        Assert.Equal("03", f.fangxiang.Text)
        f.Close()
    End Sub
End Class
