Imports 至赢汽车美容管理系统

Public Class HuiyuankaTests

    ''' <summary>
    ''' Seeds one huiyuanka row and two taocan rows for kahao, with 5 uses of 洗车 and then 2 of 打蜡;
    ''' later tests rely on that insert order. youhui defaults to 0.9, and passing DBNull.Value
    ''' leaves it empty. jzriqi decides whether the card is treated as expired.
    ''' </summary>
    Private Sub Card(ByVal kahao As String, ByVal dianhua As String, ByVal jzriqi As Date, Optional ByVal youhui As Object = 0.9)
        Sql("taltavia", "insert into huiyuanka(youhui,shengri,leixing,name,fkdate,cardkey,zhuangtai,zhengjian,jzriqi,dianhua) values(?,?,?,?,?,?,?,?,?,?)",
            youhui, "5月1日", "储值卡", "王伟", Now.AddYears(-1), kahao, "正常", "110101199001011234", jzriqi, dianhua)
        Sql("taltavia", "insert into taocan(kahao,xiangmu,cishu) values(?,?,?)", kahao, "洗车", 5)
        Sql("taltavia", "insert into taocan(kahao,xiangmu,cishu) values(?,?,?)", kahao, "打蜡", 2)
    End Sub

    ''' <summary>
    ''' Checks the state after a successful lookup: the member labels, a grid listing the packages
    ''' in insert order, and ComboBox1 holding one item per package.
    ''' </summary>
    Private Sub AssertFilled(ByVal f As huiyuankajz, ByVal dianhua As String)
        Assert.Equal("王伟", f.Label15.Text)
        Assert.Equal("生日：5月1日", f.Label16.Text)
        Assert.Equal("110101199001011234", f.Label18.Text)
        Assert.Equal(dianhua, f.Label22.Text)
        Dim grid As DataTable = f.DataGridView1.DataSource
        Assert.Equal({"洗车", "打蜡"}, grid.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("项目"))).ToArray())
        ' The count arrives boxed as Long, so the expected value must be 5L; a boxed Integer 5
        ' would not compare equal.
        Assert.Equal(5L, grid.Rows(0)("可消费次数"))
        Assert.Equal(2, f.ComboBox1.Items.Count)
    End Sub

    <Fact>
    Public Sub CardNumberShowsTheMemberAndPackages()
        Card("K2001", "13900000001", Now.AddYears(1))
        Dim f As huiyuankajz = Shown(New huiyuankajz)
        f.TextBox2.Text = "K2001"
        ' A known, valid card must fill the form without raising any message.
        Assert.Empty(Messages(Sub() Enter(f.TextBox2)))
        AssertFilled(f, "13900000001")
        f.Close()
    End Sub

    <Fact>
    Public Sub PhoneShowsTheSameAndFillsTheCardNumber()
        Card("K2002", "13900000002", Now.AddYears(1))
        Dim f As huiyuankajz = Shown(New huiyuankajz)
        f.TextBox1.Text = "13900000002"
        ' A lookup by phone in TextBox1 must fill the same fields and also write the matching card
        ' number back into TextBox2.
        Assert.Empty(Messages(Sub() Enter(f.TextBox1)))
        AssertFilled(f, "13900000002")
        Assert.Equal("K2002", f.TextBox2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExpiredAndUndefinedCardsAreRefused()
        ' K2003 expired yesterday, while K2004 is still valid but has a null youhui.
        Card("K2003", "13900000003", Now.AddDays(-1))
        Card("K2004", "13900000004", Now.AddYears(1), DBNull.Value)
        Dim f As huiyuankajz = Shown(New huiyuankajz)
        f.TextBox2.Text = "K2003"
        Assert.Equal({"此卡已经超过有效期"}, Messages(Sub() Enter(f.TextBox2)))
        ' A refused card leaves the grid unbound.
        Assert.Null(f.DataGridView1.DataSource)
        f.TextBox2.Text = "K2004"
        Dim texts As List(Of String) = Messages(Sub() Enter(f.TextBox2))
        ' With a null youhui, the message carries the cast exception text after a fixed prefix, so
        ' only the prefix is pinned.
        Assert.StartsWith("此卡不存在或优惠方式未定义！System.InvalidCastException", Assert.Single(texts))
        f.Close()
    End Sub

    <Fact>
    Public Sub OneUseIsRecordedCountedDownAndPrinted()
        Card("K2005", "13900000005", Now.AddYears(1))
        Sql("taltavia", "insert into ziliao(danwei,dizhi,dianhua) values(?,?,?)", "洁车坊", "中山路1号", "0571-88888888")
        Dim f As huiyuankajz = Shown(New huiyuankajz)
        Dim printed As New List(Of String)
        ' Adds one entry per printed page, so Assert.Single below proves exactly one page was
        ' printed.
        AddHandler f.PrintDocument1.PrintPage, Sub() printed.Add(f.PrintDocument1.PrinterSettings.PrinterName)
        f.TextBox2.Text = "K2005"
        Messages(Sub() Enter(f.TextBox2))
        ' Index 1 is 打蜡, which starts with 2 uses because it was the second package inserted.
        f.ComboBox1.SelectedIndex = 1
        DayFirst(Sub() Assert.Equal({"结帐成功!套餐次数已经减 1 ！"}, Messages(Sub() f.Button2.PerformClick())))
        Dim grid As DataTable = f.DataGridView1.DataSource
        ' The refreshed grid shows 打蜡 counted down from 2 to 1.
        Assert.Equal(1L, grid.Select("项目='打蜡'").Single()("可消费次数"))
        ' Exactly one xiaofei row for today; date() with 'localtime' compares only the day part of
        ' shijian.
        Assert.Equal(1L, Scalar(Data & "/taltavia.mdb", "select count(*) from xiaofei where cardkey='K2005' and xiangmu='打蜡' and fangshi='储值卡' and date(shijian)=date('now','localtime')"))
        Assert.Single(printed)
        ' A successful checkout clears the card number.
        Assert.Equal("", f.TextBox2.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub NothingIsRecordedWithoutAUseLeftOrAValidCard()
        Card("K2006", "13900000006", Now.AddYears(1))
        Card("K2007", "13900000007", Now.AddDays(-1))
        ' Leaves K2006 with no 打蜡 uses, so index 1 below hits the used-up case.
        Sql("taltavia", "update taocan set cishu=0 where kahao='K2006' and xiangmu='打蜡'")
        Dim f As huiyuankajz = Shown(New huiyuankajz)
        f.TextBox2.Text = "K2006"
        Messages(Sub() Enter(f.TextBox2))
        f.ComboBox1.SelectedIndex = 1
        Assert.Equal({"此项目套餐次数已用完！"}, Messages(Sub() f.Button2.PerformClick()))
        f.TextBox2.Text = ""
        ' With an empty card number the click still shows exactly one message; its text is not
        ' pinned.
        Assert.Single(Messages(Sub() f.Button2.PerformClick()))
        f.TextBox2.Text = "K2007"
        Messages(Sub() Enter(f.TextBox2))
        ' Index 0 is 洗车 on the expired card K2007.
        f.ComboBox1.SelectedIndex = 0
        Assert.Equal({"此卡已经超过有效期"}, Messages(Sub() f.Button2.PerformClick()))
        Dim db As String = Data & "/taltavia.mdb"
        ' None of the three refused clicks, including the one with an empty cardkey, may write a
        ' xiaofei row.
        Assert.Equal(0L, Scalar(db, "select count(*) from xiaofei where cardkey in ('K2006','K2007','')"))
        Assert.Equal(0L, Scalar(db, "select cishu from taocan where kahao='K2006' and xiangmu='打蜡'"))
        ' The refused checkouts leave both package counts untouched.
        Assert.Equal(5L, Scalar(db, "select cishu from taocan where kahao='K2007' and xiangmu='洗车'"))
        f.Close()
    End Sub
End Class
