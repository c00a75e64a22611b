Partial Public Class zhuchuangti
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem("储值卡消费")
        Me.MenuItem2 = New System.Windows.Forms.MenuItem("消费结账查询")
        Me.MenuItem3 = New System.Windows.Forms.MenuItem("营业外现金收支")
        Me.MenuItem4 = New System.Windows.Forms.MenuItem("充值记录查询")
        Me.MenuItem5 = New System.Windows.Forms.MenuItem("采购退货查询")
        Me.MenuItem6 = New System.Windows.Forms.MenuItem("优惠报表")
        Me.MenuItem7 = New System.Windows.Forms.MenuItem("软件帮助")
        Me.MenuItem8 = New System.Windows.Forms.MenuItem("退出")
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2, Me.MenuItem3, Me.MenuItem4, Me.MenuItem5, Me.MenuItem6, Me.MenuItem7, Me.MenuItem8})
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 18)
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Menu = Me.MainMenu1
        Me.Name = "zhuchuangti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "汽车美容管理"
    End Sub

End Class
