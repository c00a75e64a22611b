Imports 至赢汽车美容管理系统

Public Class ChaxunTests

    Private Sub Huizong(ByVal shijian As Date, ByVal xiangmu As String, ByVal money As Decimal, ByVal fangshi As String, ByVal chepai As String, ByVal dianhua As String, ByVal bianhao As String)
        Sql("taltavia", "insert into huizong(shijian,xiangmu,danjia,shuliang,money,yuangong,fangshi,chepai,dianhua,xingming,beizhu,bianhao) values(?,?,?,1,?,'李明',?,?,?,'王伟','',?)",
            shijian, xiangmu, money, money, fangshi, chepai, dianhua, bianhao)
    End Sub

    Private Function Range(Of T As Form)(ByVal f As T, ByVal first As Date, ByVal last As Date) As T
        Dim pickers = f.Controls.OfType(Of DateTimePicker).OrderBy(Function(p) p.Name).ToArray()
        pickers(0).Value = first
        pickers(1).Value = last
        f.Controls.OfType(Of Button).First().Focus() ' as a click on a button moves the focus
        Return f
    End Function

    <Fact>
    Public Sub OpeningListsProjectsAndEmployeesOnce()
        Sql("taltavia", "insert into xiangmu(xiangmu) values('精洗'),('精洗'),('镀膜')")
        Sql("taltavia", "insert into ticheng(shijian,xiangmu,shuliang,money,yuangong) values(?,'精洗',1,5,'赵六'),(?,'镀膜',1,8,'赵六')", Now, Now)
        Dim f As xiaoshoujilu = Shown(New xiaoshoujilu)
        Dim xiangmu = f.ComboBox1.Items.Cast(Of DataRowView).Select(Function(r) r("xiangmu")).ToList()
        Assert.Equal(1, xiangmu.Where(Function(x) x = "精洗").Count())
        Assert.Contains("镀膜", xiangmu)
        Assert.Equal(1, f.ComboBox2.Items.Cast(Of DataRowView).Where(Function(r) r("yuangong") = "赵六").Count())
        f.Close()
    End Sub

    <Fact>
    Public Sub SalesInTheRangeFromItsFirstToItsLastDay()
        Huizong(#3/1/2011 12:00:01 AM#, "洗车", 30, "现金", "浙A1", "1", "B1")
        Huizong(#3/31/2011 11:59:59 PM#, "打蜡", 80.5D, "现金", "浙A1", "1", "B1")
        Huizong(#4/1/2011#, "洗车", 1000, "现金", "浙A1", "1", "B1")
        Huizong(#2/28/2011 11:00:00 PM#, "洗车", 1000, "现金", "浙A1", "1", "B1")
        Dim f As xiaoshoujilu = Range(Shown(New xiaoshoujilu), #3/1/2011#, #3/31/2011#)
        DayFirst(Sub() Assert.Empty(Messages(Sub() f.Button1.PerformClick())))
        Assert.Equal({"洗车", "打蜡"}, Column(f.DataGrid1, "项目"))
        Assert.Equal("110.5", f.Label3.Text)
        Range(f, #3/1/2010#, #3/31/2010#)
        Assert.Empty(Messages(Sub() f.Button1.PerformClick()))
        Assert.Equal("0", f.Label3.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub EachFilterButtonNarrowsTheSales()
        Huizong(#5/10/2012#, "洗车", 30, "现金", "浙A11111", "13900000011", "B11")
        Huizong(#5/11/2012#, "打蜡", 80, "储值卡", "浙A22222", "13900000012", "B12")
        Dim f As xiaoshoujilu = Range(Shown(New xiaoshoujilu), #5/1/2012#, #5/31/2012#)
        f.ComboBox1.Text = "打蜡"
        f.ComboBox3.Text = "现金"
        f.TextBox1.Text = "浙A22222"
        f.TextBox2.Text = "13900000011"
        f.TextBox3.Text = "B12"
        Dim buttons() As Button = {f.Button2, f.Button4, f.Button5, f.Button6, f.Button7}
        Dim expected() As String = {"打蜡", "洗车", "打蜡", "洗车", "打蜡"}
        For i As Integer = 0 To buttons.Length - 1
            Dim b As Button = buttons(i)
            Assert.Empty(Messages(Sub() b.PerformClick()))
            Assert.Equal({expected(i)}, Column(f.DataGrid1, "项目"))
            Assert.Equal(If(expected(i) = "洗车", "30", "80"), f.Label3.Text)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub EmployeeCommissionsInTheRange()
        Sql("taltavia", "insert into ticheng(shijian,xiangmu,shuliang,money,yuangong,chepai,beizhu) values(?,'洗车',1,5.5,'孙七','浙A3',''),(?,'打蜡',1,12,'孙七','浙A3',''),(?,'洗车',1,7,'周八','浙A4',''),(?,'洗车',1,99,'孙七','浙A3','')",
            #6/2/2013#, #6/3/2013#, #6/3/2013#, #7/1/2013#)
        Dim f As xiaoshoujilu = Range(Shown(New xiaoshoujilu), #6/1/2013#, #6/30/2013#)
        f.ComboBox2.Text = "孙七"
        Assert.Empty(Messages(Sub() f.Button3.PerformClick()))
        Assert.Equal({"洗车", "打蜡"}, Column(f.DataGrid1, "项目"))
        Assert.Equal("17.5", f.Label3.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub RechargesInTheRangeAndByCard()
        Sql("zhyocar", "insert into chongzhijilu(shijian,kahao,xiangmu,money,yu) values(?,'C1','储值',500,0),(?,'C2','洗车',10,2),(?,'C1','储值',300,500)",
            #8/1/2014 12:00:01 AM#, #8/31/2014 11:59:59 PM#, #9/1/2014#)
        Dim f As yumoney = Range(Shown(New yumoney), #8/1/2014#, #8/31/2014#)
        Assert.Empty(Messages(Sub() f.Button1.PerformClick()))
        Assert.Equal({"C1", "C2"}, Column(f.DataGrid1, "卡号"))
        Assert.Equal("510", f.Label3.Text)
        f.TextBox1.Text = "C1"
        Assert.Empty(Messages(Sub() f.Button2.PerformClick()))
        Assert.Equal({500D, 300D}, Column(f.DataGrid1, "金额或次数"))
        Range(f, #8/1/2013#, #8/31/2013#)
        Assert.Empty(Messages(Sub() f.Button1.PerformClick()))
        Assert.Equal("0", f.Label3.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PurchaseReturnsInTheRange()
        Sql("taltavia", "insert into caigou(bianhao,shijian,xiangmu,danwei,shuliang,jinjia,money) values('P1',?,'车蜡','瓶',-2,30,-60),('P2',?,'车蜡','瓶',5,30,150)", #10/5/2015#, #10/6/2015#)
        Dim f As caigoutuihuo = Range(Shown(New caigoutuihuo), #10/1/2015#, #10/31/2015#)
        Assert.Empty(Messages(Sub() f.Button1.PerformClick()))
        Assert.Equal({"P1"}, Column(f.DataGrid1, "商品编号"))
        Assert.Equal("总金额 ：-60.00", f.Label1.Text)
        Range(f, #11/1/2015#, #11/30/2015#)
        Assert.Empty(Messages(Sub() f.Button1.PerformClick()))
        Assert.Equal("总金额 ：0.00", f.Label1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DiscountedSalesInTheRange()
        Sql("taltavia", "insert into xiaoshou(shijian,xiangmu,danwei,guige,shuliang,danjia,yingshou,youhui) values(?,'精洗','次','',1,100,90,10),(?,'镀膜','次','',1,500,500,0),(?,'打蜡','次','',1,1300,1275.5,24.5)",
            #12/1/2016 8:00:00 AM#, #12/2/2016#, #12/31/2016 11:00:00 PM#)
        Dim f As youhui = Range(Shown(New youhui), #12/1/2016#, #12/31/2016#)
        DayFirst(Sub() Assert.Empty(Messages(Sub() f.Button1.PerformClick())))
        Assert.Equal({"精洗", "打蜡"}, Column(f.DataGrid1, "名称"))
        Assert.Equal("34.50 元", f.Label2.Text)
        f.Close()
    End Sub
End Class
