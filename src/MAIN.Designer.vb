<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MAIN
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.IPBOX = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StandbyDNS = New System.Windows.Forms.TextBox()
        Me.PreferredDNS = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DefaultGateway = New System.Windows.Forms.TextBox()
        Me.SubnetMark = New System.Windows.Forms.TextBox()
        Me.IPAddress = New System.Windows.Forms.TextBox()
        Me.Apply = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PlaceName = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Hdel = New System.Windows.Forms.Button()
        Me.Hadd = New System.Windows.Forms.Button()
        Me.HList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Adapters = New System.Windows.Forms.ComboBox()
        Me.DHCPIP = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.IPBOX.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(144, 293)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "退出"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'IPBOX
        '
        Me.IPBOX.Controls.Add(Me.Label5)
        Me.IPBOX.Controls.Add(Me.Label3)
        Me.IPBOX.Controls.Add(Me.Label4)
        Me.IPBOX.Controls.Add(Me.Label2)
        Me.IPBOX.Controls.Add(Me.StandbyDNS)
        Me.IPBOX.Controls.Add(Me.PreferredDNS)
        Me.IPBOX.Controls.Add(Me.Label1)
        Me.IPBOX.Controls.Add(Me.DefaultGateway)
        Me.IPBOX.Controls.Add(Me.SubnetMark)
        Me.IPBOX.Controls.Add(Me.IPAddress)
        Me.IPBOX.Location = New System.Drawing.Point(12, 73)
        Me.IPBOX.Name = "IPBOX"
        Me.IPBOX.Size = New System.Drawing.Size(233, 205)
        Me.IPBOX.TabIndex = 1
        Me.IPBOX.TabStop = False
        Me.IPBOX.Text = "使用下面的IP地址"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 12)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "备用DNS服务器："
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "默认网关："
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 133)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 12)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "首选DNS服务器："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "子网掩码："
        '
        'StandbyDNS
        '
        Me.StandbyDNS.Location = New System.Drawing.Point(102, 157)
        Me.StandbyDNS.Name = "StandbyDNS"
        Me.StandbyDNS.Size = New System.Drawing.Size(116, 21)
        Me.StandbyDNS.TabIndex = 8
        '
        'PreferredDNS
        '
        Me.PreferredDNS.Location = New System.Drawing.Point(102, 130)
        Me.PreferredDNS.Name = "PreferredDNS"
        Me.PreferredDNS.Size = New System.Drawing.Size(116, 21)
        Me.PreferredDNS.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "IP地址："
        '
        'DefaultGateway
        '
        Me.DefaultGateway.Location = New System.Drawing.Point(80, 87)
        Me.DefaultGateway.Name = "DefaultGateway"
        Me.DefaultGateway.Size = New System.Drawing.Size(138, 21)
        Me.DefaultGateway.TabIndex = 5
        '
        'SubnetMark
        '
        Me.SubnetMark.Location = New System.Drawing.Point(80, 54)
        Me.SubnetMark.Name = "SubnetMark"
        Me.SubnetMark.Size = New System.Drawing.Size(138, 21)
        Me.SubnetMark.TabIndex = 4
        '
        'IPAddress
        '
        Me.IPAddress.Location = New System.Drawing.Point(80, 24)
        Me.IPAddress.Name = "IPAddress"
        Me.IPAddress.Size = New System.Drawing.Size(138, 21)
        Me.IPAddress.TabIndex = 3
        '
        'Apply
        '
        Me.Apply.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Apply.Location = New System.Drawing.Point(37, 293)
        Me.Apply.Name = "Apply"
        Me.Apply.Size = New System.Drawing.Size(101, 23)
        Me.Apply.TabIndex = 9
        Me.Apply.Text = "应用"
        Me.Apply.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.PlaceName)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Hdel)
        Me.GroupBox3.Controls.Add(Me.Hadd)
        Me.GroupBox3.Controls.Add(Me.HList)
        Me.GroupBox3.Location = New System.Drawing.Point(251, 51)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(380, 265)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "快速设置"
        '
        'Button2
        '
        Me.Button2.AutoEllipsis = True
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(323, 206)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 23)
        Me.Button2.TabIndex = 13
        Me.Button2.TabStop = False
        Me.Button2.Text = "保存"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 235)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(209, 12)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "提示:单击选择方案,双击快速应用方案"
        '
        'PlaceName
        '
        Me.PlaceName.Location = New System.Drawing.Point(76, 206)
        Me.PlaceName.Name = "PlaceName"
        Me.PlaceName.Size = New System.Drawing.Size(121, 21)
        Me.PlaceName.TabIndex = 10
        Me.PlaceName.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 211)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "环境名称："
        '
        'Hdel
        '
        Me.Hdel.AutoEllipsis = True
        Me.Hdel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Hdel.Location = New System.Drawing.Point(266, 206)
        Me.Hdel.Name = "Hdel"
        Me.Hdel.Size = New System.Drawing.Size(51, 23)
        Me.Hdel.TabIndex = 9
        Me.Hdel.TabStop = False
        Me.Hdel.Text = "删除"
        Me.Hdel.UseVisualStyleBackColor = True
        '
        'Hadd
        '
        Me.Hadd.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Hadd.Location = New System.Drawing.Point(209, 206)
        Me.Hadd.Name = "Hadd"
        Me.Hadd.Size = New System.Drawing.Size(51, 23)
        Me.Hadd.TabIndex = 6
        Me.Hadd.TabStop = False
        Me.Hadd.Text = "增加"
        Me.Hadd.UseVisualStyleBackColor = True
        '
        'HList
        '
        Me.HList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7})
        Me.HList.FullRowSelect = True
        Me.HList.GridLines = True
        Me.HList.Location = New System.Drawing.Point(10, 20)
        Me.HList.Name = "HList"
        Me.HList.Size = New System.Drawing.Size(364, 180)
        Me.HList.TabIndex = 4
        Me.HList.UseCompatibleStateImageBehavior = False
        Me.HList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "环境名称"
        Me.ColumnHeader1.Width = 76
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "IP地址"
        Me.ColumnHeader2.Width = 109
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "子网掩码"
        Me.ColumnHeader3.Width = 123
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "网关"
        Me.ColumnHeader4.Width = 106
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "DNS1"
        Me.ColumnHeader5.Width = 127
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "DNS2"
        Me.ColumnHeader6.Width = 140
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "网卡"
        Me.ColumnHeader7.Width = 117
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "网卡名称："
        '
        'Adapters
        '
        Me.Adapters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Adapters.FormattingEnabled = True
        Me.Adapters.Location = New System.Drawing.Point(72, 11)
        Me.Adapters.Name = "Adapters"
        Me.Adapters.Size = New System.Drawing.Size(254, 20)
        Me.Adapters.TabIndex = 0
        '
        'DHCPIP
        '
        Me.DHCPIP.AutoSize = True
        Me.DHCPIP.Location = New System.Drawing.Point(12, 51)
        Me.DHCPIP.Name = "DHCPIP"
        Me.DHCPIP.Size = New System.Drawing.Size(144, 16)
        Me.DHCPIP.TabIndex = 2
        Me.DHCPIP.Text = "从DHCP服务器自动获取"
        Me.DHCPIP.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(501, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(130, 47)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(376, 36)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(125, 12)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "获取新版本或技术支持"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(376, 14)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(119, 12)
        Me.LinkLabel2.TabIndex = 17
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "业务联系QQ:12345678"
        '
        'MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 329)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Adapters)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Apply)
        Me.Controls.Add(Me.IPBOX)
        Me.Controls.Add(Me.DHCPIP)
        Me.MaximizeBox = False
        Me.Name = "MAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "简易 Easily config network Ver 1.1 "
        Me.IPBOX.ResumeLayout(False)
        Me.IPBOX.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents IPBOX As System.Windows.Forms.GroupBox
    Friend WithEvents Apply As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents HList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DefaultGateway As System.Windows.Forms.TextBox
    Friend WithEvents SubnetMark As System.Windows.Forms.TextBox
    Friend WithEvents IPAddress As System.Windows.Forms.TextBox
    Friend WithEvents StandbyDNS As System.Windows.Forms.TextBox
    Friend WithEvents PreferredDNS As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Hadd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Adapters As System.Windows.Forms.ComboBox
    Friend WithEvents Hdel As System.Windows.Forms.Button
    Friend WithEvents DHCPIP As System.Windows.Forms.CheckBox
    Friend WithEvents PlaceName As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel

End Class
