<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.rtxt阿里巴巴 = New System.Windows.Forms.RichTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.web阿里客户 = New System.Windows.Forms.WebBrowser
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt内容 = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.状态 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.进程名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.已采集 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.路径 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbo引擎 = New System.Windows.Forms.ComboBox
        Me.btn提交 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbo会员等级 = New System.Windows.Forms.ComboBox
        Me.txt线程 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txt起始页 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbo经营模式 = New System.Windows.Forms.ComboBox
        Me.cbo市 = New System.Windows.Forms.ComboBox
        Me.cbo省 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btn停止 = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.序 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.单位名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.法人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.联系人 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.职位 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.电话 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.手机 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.传真 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.地址 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.邮箱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.邮编 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.主页 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.主营产品 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.公司简介 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.来路 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.web阿里巴巴 = New System.Windows.Forms.WebBrowser
        Me.rtxt阿里客户 = New System.Windows.Forms.RichTextBox
        Me.list客户地址 = New System.Windows.Forms.ListBox
        Me.btn全启动 = New System.Windows.Forms.Button
        Me.btn导出 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txt网址 = New System.Windows.Forms.TextBox
        Me.btn进入 = New System.Windows.Forms.Button
        Me.rtxt阿里客户1 = New System.Windows.Forms.RichTextBox
        Me.rtxt阿里客户2 = New System.Windows.Forms.RichTextBox
        Me.btn释放内存 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lbl数量 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rtxt阿里巴巴
        '
        Me.rtxt阿里巴巴.Location = New System.Drawing.Point(711, 496)
        Me.rtxt阿里巴巴.Name = "rtxt阿里巴巴"
        Me.rtxt阿里巴巴.Size = New System.Drawing.Size(293, 188)
        Me.rtxt阿里巴巴.TabIndex = 3
        Me.rtxt阿里巴巴.Text = "RichTextBox1"
        Me.rtxt阿里巴巴.WordWrap = False
        '
        'web阿里客户
        '
        Me.web阿里客户.Location = New System.Drawing.Point(242, 300)
        Me.web阿里客户.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web阿里客户.Name = "web阿里客户"
        Me.web阿里客户.Size = New System.Drawing.Size(463, 190)
        Me.web阿里客户.TabIndex = 7
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox2.Controls.Add(Me.txt内容)
        Me.GroupBox2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(17, 82)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(214, 57)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "第二步：搜索内容"
        '
        'txt内容
        '
        Me.txt内容.Location = New System.Drawing.Point(5, 20)
        Me.txt内容.Name = "txt内容"
        Me.txt内容.Size = New System.Drawing.Size(204, 21)
        Me.txt内容.TabIndex = 0
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.状态, Me.进程名称, Me.已采集, Me.路径})
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.Location = New System.Drawing.Point(12, 496)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 4
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(224, 196)
        Me.DataGridView1.TabIndex = 10
        '
        '状态
        '
        Me.状态.HeaderText = "状态"
        Me.状态.Name = "状态"
        Me.状态.Width = 36
        '
        '进程名称
        '
        Me.进程名称.HeaderText = "进程名称"
        Me.进程名称.Name = "进程名称"
        Me.进程名称.Width = 110
        '
        '已采集
        '
        Me.已采集.HeaderText = "已采集"
        Me.已采集.Name = "已采集"
        Me.已采集.Width = 70
        '
        '路径
        '
        Me.路径.HeaderText = "路径"
        Me.路径.Name = "路径"
        Me.路径.Width = 160
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(12, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(224, 683)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox1.Controls.Add(Me.cbo引擎)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(17, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(214, 57)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "第一步：选择引擎"
        '
        'cbo引擎
        '
        Me.cbo引擎.FormattingEnabled = True
        Me.cbo引擎.Location = New System.Drawing.Point(5, 20)
        Me.cbo引擎.Name = "cbo引擎"
        Me.cbo引擎.Size = New System.Drawing.Size(204, 20)
        Me.cbo引擎.TabIndex = 0
        '
        'btn提交
        '
        Me.btn提交.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn提交.Location = New System.Drawing.Point(17, 423)
        Me.btn提交.Name = "btn提交"
        Me.btn提交.Size = New System.Drawing.Size(214, 27)
        Me.btn提交.TabIndex = 14
        Me.btn提交.Text = "提交搜索(Enter)"
        Me.btn提交.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.cbo会员等级)
        Me.GroupBox3.Controls.Add(Me.txt线程)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txt起始页)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cbo经营模式)
        Me.GroupBox3.Controls.Add(Me.cbo市)
        Me.GroupBox3.Controls.Add(Me.cbo省)
        Me.GroupBox3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Red
        Me.GroupBox3.Location = New System.Drawing.Point(16, 156)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(214, 261)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "第三步：搜索设置"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(7, 177)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "会员等级："
        '
        'cbo会员等级
        '
        Me.cbo会员等级.FormattingEnabled = True
        Me.cbo会员等级.Location = New System.Drawing.Point(83, 173)
        Me.cbo会员等级.Name = "cbo会员等级"
        Me.cbo会员等级.Size = New System.Drawing.Size(125, 20)
        Me.cbo会员等级.TabIndex = 11
        '
        'txt线程
        '
        Me.txt线程.Location = New System.Drawing.Point(83, 222)
        Me.txt线程.Name = "txt线程"
        Me.txt线程.Size = New System.Drawing.Size(56, 21)
        Me.txt线程.TabIndex = 10
        Me.txt线程.Text = "2"
        Me.txt线程.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(6, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 12)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "超线程数："
        '
        'txt起始页
        '
        Me.txt起始页.Location = New System.Drawing.Point(83, 198)
        Me.txt起始页.Name = "txt起始页"
        Me.txt起始页.Size = New System.Drawing.Size(56, 21)
        Me.txt起始页.TabIndex = 8
        Me.txt起始页.Text = "1"
        Me.txt起始页.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt起始页.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(6, 201)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 12)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "起始页码："
        Me.Label5.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(7, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "经营模式："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(7, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "所在城市："
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(7, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "所在省份："
        '
        'cbo经营模式
        '
        Me.cbo经营模式.FormattingEnabled = True
        Me.cbo经营模式.Location = New System.Drawing.Point(83, 124)
        Me.cbo经营模式.Name = "cbo经营模式"
        Me.cbo经营模式.Size = New System.Drawing.Size(125, 20)
        Me.cbo经营模式.TabIndex = 3
        '
        'cbo市
        '
        Me.cbo市.FormattingEnabled = True
        Me.cbo市.Location = New System.Drawing.Point(83, 75)
        Me.cbo市.Name = "cbo市"
        Me.cbo市.Size = New System.Drawing.Size(125, 20)
        Me.cbo市.TabIndex = 2
        '
        'cbo省
        '
        Me.cbo省.FormattingEnabled = True
        Me.cbo省.Location = New System.Drawing.Point(83, 26)
        Me.cbo省.Name = "cbo省"
        Me.cbo省.Size = New System.Drawing.Size(125, 20)
        Me.cbo省.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(15, 478)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 12)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "超线程列表："
        '
        'btn停止
        '
        Me.btn停止.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn停止.Location = New System.Drawing.Point(17, 511)
        Me.btn停止.Name = "btn停止"
        Me.btn停止.Size = New System.Drawing.Size(214, 27)
        Me.btn停止.TabIndex = 18
        Me.btn停止.Text = "暂          停"
        Me.btn停止.UseVisualStyleBackColor = True
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.序, Me.单位名称, Me.法人, Me.联系人, Me.职位, Me.电话, Me.手机, Me.传真, Me.地址, Me.邮箱, Me.邮编, Me.主页, Me.主营产品, Me.公司简介, Me.来路})
        Me.DataGridView2.GridColor = System.Drawing.Color.White
        Me.DataGridView2.Location = New System.Drawing.Point(242, 9)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidth = 4
        Me.DataGridView2.RowTemplate.Height = 23
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(771, 481)
        Me.DataGridView2.TabIndex = 19
        '
        '序
        '
        Me.序.HeaderText = "序"
        Me.序.Name = "序"
        Me.序.Width = 40
        '
        '单位名称
        '
        Me.单位名称.HeaderText = "单位名称"
        Me.单位名称.Name = "单位名称"
        Me.单位名称.Width = 140
        '
        '法人
        '
        Me.法人.HeaderText = "法人"
        Me.法人.Name = "法人"
        Me.法人.Width = 80
        '
        '联系人
        '
        Me.联系人.HeaderText = "联系人"
        Me.联系人.Name = "联系人"
        Me.联系人.Width = 80
        '
        '职位
        '
        Me.职位.HeaderText = "职位"
        Me.职位.Name = "职位"
        Me.职位.Width = 60
        '
        '电话
        '
        Me.电话.HeaderText = "电话"
        Me.电话.Name = "电话"
        Me.电话.Width = 80
        '
        '手机
        '
        Me.手机.HeaderText = "手机"
        Me.手机.Name = "手机"
        Me.手机.Width = 80
        '
        '传真
        '
        Me.传真.HeaderText = "传真"
        Me.传真.Name = "传真"
        Me.传真.Width = 80
        '
        '地址
        '
        Me.地址.HeaderText = "地址"
        Me.地址.Name = "地址"
        Me.地址.Width = 160
        '
        '邮箱
        '
        Me.邮箱.HeaderText = "邮箱"
        Me.邮箱.Name = "邮箱"
        '
        '邮编
        '
        Me.邮编.HeaderText = "邮编"
        Me.邮编.Name = "邮编"
        Me.邮编.Width = 80
        '
        '主页
        '
        Me.主页.HeaderText = "主页"
        Me.主页.Name = "主页"
        Me.主页.Width = 140
        '
        '主营产品
        '
        Me.主营产品.HeaderText = "主营产品"
        Me.主营产品.Name = "主营产品"
        Me.主营产品.Width = 160
        '
        '公司简介
        '
        Me.公司简介.HeaderText = "公司简介"
        Me.公司简介.Name = "公司简介"
        Me.公司简介.Width = 180
        '
        '来路
        '
        Me.来路.HeaderText = "来路"
        Me.来路.Name = "来路"
        Me.来路.ReadOnly = True
        Me.来路.Width = 80
        '
        'web阿里巴巴
        '
        Me.web阿里巴巴.Location = New System.Drawing.Point(242, 496)
        Me.web阿里巴巴.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web阿里巴巴.Name = "web阿里巴巴"
        Me.web阿里巴巴.Size = New System.Drawing.Size(771, 188)
        Me.web阿里巴巴.TabIndex = 21
        '
        'rtxt阿里客户
        '
        Me.rtxt阿里客户.Location = New System.Drawing.Point(711, 300)
        Me.rtxt阿里客户.Name = "rtxt阿里客户"
        Me.rtxt阿里客户.Size = New System.Drawing.Size(33, 190)
        Me.rtxt阿里客户.TabIndex = 20
        Me.rtxt阿里客户.Text = "RichTextBox1"
        Me.rtxt阿里客户.WordWrap = False
        '
        'list客户地址
        '
        Me.list客户地址.FormattingEnabled = True
        Me.list客户地址.ItemHeight = 12
        Me.list客户地址.Location = New System.Drawing.Point(873, 9)
        Me.list客户地址.Name = "list客户地址"
        Me.list客户地址.Size = New System.Drawing.Size(315, 676)
        Me.list客户地址.TabIndex = 22
        Me.list客户地址.Visible = False
        '
        'btn全启动
        '
        Me.btn全启动.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn全启动.Location = New System.Drawing.Point(17, 467)
        Me.btn全启动.Name = "btn全启动"
        Me.btn全启动.Size = New System.Drawing.Size(214, 27)
        Me.btn全启动.TabIndex = 23
        Me.btn全启动.Text = "启          动"
        Me.btn全启动.UseVisualStyleBackColor = True
        '
        'btn导出
        '
        Me.btn导出.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn导出.Location = New System.Drawing.Point(17, 555)
        Me.btn导出.Name = "btn导出"
        Me.btn导出.Size = New System.Drawing.Size(214, 27)
        Me.btn导出.TabIndex = 24
        Me.btn导出.Text = "导出数据(Export)"
        Me.btn导出.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(255, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 12)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "网址:"
        '
        'txt网址
        '
        Me.txt网址.Location = New System.Drawing.Point(294, 9)
        Me.txt网址.Name = "txt网址"
        Me.txt网址.Size = New System.Drawing.Size(673, 21)
        Me.txt网址.TabIndex = 26
        '
        'btn进入
        '
        Me.btn进入.Location = New System.Drawing.Point(966, 8)
        Me.btn进入.Name = "btn进入"
        Me.btn进入.Size = New System.Drawing.Size(47, 23)
        Me.btn进入.TabIndex = 27
        Me.btn进入.Text = "进入"
        Me.btn进入.UseVisualStyleBackColor = True
        '
        'rtxt阿里客户1
        '
        Me.rtxt阿里客户1.Location = New System.Drawing.Point(750, 300)
        Me.rtxt阿里客户1.Name = "rtxt阿里客户1"
        Me.rtxt阿里客户1.Size = New System.Drawing.Size(33, 190)
        Me.rtxt阿里客户1.TabIndex = 28
        Me.rtxt阿里客户1.Text = "RichTextBox1"
        Me.rtxt阿里客户1.WordWrap = False
        '
        'rtxt阿里客户2
        '
        Me.rtxt阿里客户2.Location = New System.Drawing.Point(789, 300)
        Me.rtxt阿里客户2.Name = "rtxt阿里客户2"
        Me.rtxt阿里客户2.Size = New System.Drawing.Size(33, 190)
        Me.rtxt阿里客户2.TabIndex = 29
        Me.rtxt阿里客户2.Text = "RichTextBox1"
        Me.rtxt阿里客户2.WordWrap = False
        '
        'btn释放内存
        '
        Me.btn释放内存.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn释放内存.Location = New System.Drawing.Point(134, 665)
        Me.btn释放内存.Name = "btn释放内存"
        Me.btn释放内存.Size = New System.Drawing.Size(102, 27)
        Me.btn释放内存.TabIndex = 30
        Me.btn释放内存.Text = "释放内存"
        Me.btn释放内存.UseVisualStyleBackColor = True
        Me.btn释放内存.Visible = False
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.Location = New System.Drawing.Point(17, 599)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(214, 27)
        Me.Button1.TabIndex = 31
        Me.Button1.Text = "软  件  注  册"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbl数量
        '
        Me.lbl数量.AutoSize = True
        Me.lbl数量.Location = New System.Drawing.Point(57, 672)
        Me.lbl数量.Name = "lbl数量"
        Me.lbl数量.Size = New System.Drawing.Size(47, 12)
        Me.lbl数量.TabIndex = 32
        Me.lbl数量.Text = "       "
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(57, 640)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(131, 12)
        Me.LinkLabel1.TabIndex = 33
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://soft.downloads.example"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1188, 696)
        Me.Controls.Add(Me.list客户地址)
        Me.Controls.Add(Me.web阿里巴巴)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lbl数量)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn释放内存)
        Me.Controls.Add(Me.btn进入)
        Me.Controls.Add(Me.txt网址)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btn导出)
        Me.Controls.Add(Me.btn全启动)
        Me.Controls.Add(Me.rtxt阿里客户)
        Me.Controls.Add(Me.btn停止)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btn提交)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.web阿里客户)
        Me.Controls.Add(Me.rtxt阿里巴巴)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rtxt阿里客户2)
        Me.Controls.Add(Me.rtxt阿里客户1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "领航者客户搜索大师(超线程) www.vendor.example 客服QQ:12345678 "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rtxt阿里巴巴 As System.Windows.Forms.RichTextBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents web阿里客户 As System.Windows.Forms.WebBrowser
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt内容 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbo引擎 As System.Windows.Forms.ComboBox
    Friend WithEvents btn提交 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbo经营模式 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo市 As System.Windows.Forms.ComboBox
    Friend WithEvents cbo省 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn停止 As System.Windows.Forms.Button
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents txt起始页 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents web阿里巴巴 As System.Windows.Forms.WebBrowser
    Friend WithEvents rtxt阿里客户 As System.Windows.Forms.RichTextBox
    Friend WithEvents 状态 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 进程名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 已采集 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 路径 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 序 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 单位名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 法人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 联系人 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 职位 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 电话 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 手机 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 传真 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 地址 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 邮箱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 邮编 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 主页 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 主营产品 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 公司简介 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 来路 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents list客户地址 As System.Windows.Forms.ListBox
    Friend WithEvents btn全启动 As System.Windows.Forms.Button
    Friend WithEvents btn导出 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt网址 As System.Windows.Forms.TextBox
    Friend WithEvents btn进入 As System.Windows.Forms.Button
    Friend WithEvents rtxt阿里客户1 As System.Windows.Forms.RichTextBox
    Friend WithEvents rtxt阿里客户2 As System.Windows.Forms.RichTextBox
    Friend WithEvents btn释放内存 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl数量 As System.Windows.Forms.Label
    Friend WithEvents txt线程 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbo会员等级 As System.Windows.Forms.ComboBox

End Class
