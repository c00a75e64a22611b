Imports Microsoft.Win32
Imports 至赢汽车美容管理系统

Public Class ChuangtiTests

    <Fact>
    Public Sub MainMenuOpensEachWindowAndExitCloses()
        SqlServer()
        Dim main As zhuchuangti = Shown(New zhuchuangti)
        Dim items() As MenuItem = {main.MenuItem1, main.MenuItem2, main.MenuItem3, main.MenuItem4, main.MenuItem5, main.MenuItem6, main.MenuItem7}
        Dim types() As Type = {GetType(huiyuankajz), GetType(xiaoshoujilu), GetType(xianjinshouzhi), GetType(yumoney), GetType(caigoutuihuo), GetType(youhui), GetType(yuebao)}
        For i As Integer = 0 To items.Length - 1
            Dim item As MenuItem = items(i)
            Dim type As Type = types(i)
            Assert.Empty(Messages(Sub() item.PerformClick()))
            Dim opened As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) f.GetType() Is type)
            Assert.True(opened.Visible)
            opened.Close()
        Next
        main.MenuItem8.PerformClick()
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpShowsTheGuideAndCloses()
        Dim help As yuebao = Shown(New yuebao)
        Assert.Contains("储值卡消费", help.RichTextBox1.Text)
        Assert.Contains("优惠报表", help.RichTextBox1.Text)
        help.Button1.PerformClick()
        Assert.True(help.IsDisposed)
        help = Shown(New yuebao)
        Assert.Equal(Shortcut.F4, help.MenuItem1.Shortcut)
        help.MenuItem1.PerformClick()
        Assert.True(help.IsDisposed)
    End Sub

    <Fact>
    Public Sub SettingsRoundTripAndUnwrittenReadsZero()
        Dim zhc As New zhucebiao
        zhc.setfangshi("储值卡")
        Assert.Equal("储值卡", zhc.fangshi())
        Assert.Equal("0", zhc.baojing())
        Assert.Equal("0", zhc.tai())
    End Sub

    <Fact>
    Public Sub DiscountFollowsThePointThresholds()
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey("huiyuan\\jibie", True)
        Dim old() As Object = {key.GetValue("tongka"), key.GetValue("yinka"), key.GetValue("jinka"), key.GetValue("baijinka")}
        key.SetValue("tongka", "100") : key.SetValue("yinka", "1000") : key.SetValue("jinka", "5000") : key.SetValue("baijinka", "10000")
        Try
            Dim zk As New zhekou
            Dim cases() As Object = {50, 100, "", 100, 95, "普通卡", 3000, 90, "银卡", 5000, 85, "金卡", 20000, 80, "白金卡"}
            For i As Integer = 0 To cases.Length - 1 Step 3
                Assert.Equal(CDec(cases(i + 1)), zk.bili(cases(i)))
                Assert.Equal(cases(i + 2), zk.leixing(cases(i)))
            Next
        Finally
            key.SetValue("tongka", old(0)) : key.SetValue("yinka", old(1)) : key.SetValue("jinka", old(2)) : key.SetValue("baijinka", old(3))
            key.Close()
        End Try
    End Sub
End Class
