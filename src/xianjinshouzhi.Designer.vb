<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class xianjinshouzhi
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents shixiang As System.Windows.Forms.TextBox
    Friend WithEvents money As System.Windows.Forms.TextBox
    Friend WithEvents jingban As System.Windows.Forms.TextBox
    Friend WithEvents xuhao As System.Windows.Forms.TextBox
    Friend WithEvents fangxiang As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.shixiang = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.money = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.jingban = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.xuhao = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.fangxiang = New System.Windows.Forms.TextBox
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(53, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 21)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "金 额"
        '
        'shixiang
        '
        Me.shixiang.Location = New System.Drawing.Point(469, 134)
        Me.shixiang.Name = "shixiang"
        Me.shixiang.Size = New System.Drawing.Size(214, 25)
        Me.shixiang.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(373, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 21)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "相关事项"
        '
        'money
        '
        Me.money.Location = New System.Drawing.Point(139, 134)
        Me.money.Name = "money"
        Me.money.Size = New System.Drawing.Size(213, 25)
        Me.money.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(384, 206)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "经办人"
        '
        'jingban
        '
        Me.jingban.Location = New System.Drawing.Point(469, 195)
        Me.jingban.Name = "jingban"
        Me.jingban.Size = New System.Drawing.Size(214, 25)
        Me.jingban.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(53, 206)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "借贷方向"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(384, 82)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 21)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "时 间"
        '
        'xuhao
        '
        Me.xuhao.Location = New System.Drawing.Point(139, 72)
        Me.xuhao.Name = "xuhao"
        Me.xuhao.Size = New System.Drawing.Size(213, 25)
        Me.xuhao.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(53, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 21)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "流水号"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(704, 195)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 31)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "保 存"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(139, 21)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 30)
        Me.Button2.TabIndex = 13
        Me.Button2.Text = "按记帐编号删除"
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(21, 267)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ParentRowsVisible = False
        Me.DataGrid1.PreferredColumnWidth = 100
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.Size = New System.Drawing.Size(822, 206)
        Me.DataGrid1.TabIndex = 14
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(469, 72)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(214, 25)
        Me.DateTimePicker1.TabIndex = 15
        '
        'fangxiang
        '
        Me.fangxiang.Location = New System.Drawing.Point(139, 195)
        Me.fangxiang.Name = "fangxiang"
        Me.fangxiang.Size = New System.Drawing.Size(213, 25)
        Me.fangxiang.TabIndex = 16
        Me.fangxiang.Text = "01"
        '
        'xianjinshouzhi
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(8, 18)
        Me.ClientSize = New System.Drawing.Size(874, 519)
        Me.Controls.Add(Me.fangxiang)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.xuhao)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.jingban)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.money)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.shixiang)
        Me.Controls.Add(Me.Label1)
        Me.Name = "xianjinshouzhi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "营业外现金收支管理"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
