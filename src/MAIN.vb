' A Windows Forms window that edits, stores and applies named network profiles. Each profile is a
' ListView row with seven columns in a fixed order: name, IP address or "dhcp", subnet mask,
' gateway, preferred DNS, standby DNS and adapter. Hadd_Click builds these rows from the fields,
' and Button2_Click writes them to config.xml through xmlControl. readConfig reloads them at
' startup. readSet copies the focused row back into the fields, and Nwmi then reads or applies the
' adapter settings.
Imports System.Text.RegularExpressions

Public Class MAIN


    ''' <summary>
    ''' 加载窗体
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' StartUp.start receives the adapter combo box before readConfig runs, so the adapter
        ' names and the saved profile rows are both in place when the form first shows.
        Dim start As New StartUp
        start.start(Adapters)
        readConfig()
    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' 退出
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        End
    End Sub


    ''' <summary>
    ''' 使用DHCP自动获取网络信息
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DHCPIP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DHCPIP.CheckedChanged
        ' Disabling IPBOX locks the static address fields while DHCP is chosen; readSet also
        ' drives this handler when it sets DHCPIP.Checked.
        If DHCPIP.Checked = True Then
            IPBOX.Enabled = False
        Else
            IPBOX.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' 应用配置
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply.Click
        ' SetIP takes the raw field text plus the DHCP flag, and the confirmation appears once the
        ' call returns.
        Dim SIP As New Nwmi
        SIP.SetIP(IPAddress.Text, SubnetMark.Text, DefaultGateway.Text, PreferredDNS.Text, StandbyDNS.Text, Adapters.Text, DHCPIP.Checked)
        MessageBox.Show("设置完成", "设置网络信息", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' 增加配置档案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Hadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hadd.Click
        ' The array has eight slots, but only indices 0 to 6 are filled; they match the seven
        ' ListView columns. The empty defaults leave a DHCP row with blank mask and gateway
        ' columns.
        Dim str(7) As String
        str(0) = ""
        str(1) = ""
        str(2) = ""
        str(3) = ""
        str(4) = ""
        str(5) = ""
        str(6) = ""
        Dim item As ListViewItem
        ' Checks run in this order: adapter, name, then IP and mask for a static profile, then
        ' preferred DNS. The first failure shows a warning and adds no row. The gateway and
        ' standby DNS may stay empty.
        If Adapters.Text = "" Then
            MessageBox.Show("请选择需要配置的网卡", "保存环境信息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            str(6) = Adapters.Text
            If PlaceName.Text <> "" Then
                str(0) = PlaceName.Text
                If DHCPIP.Checked = True Then
                    ' "dhcp" in the IP column marks the profile as DHCP, and readSet tests for
                    ' that same text. For example, profile "Home" on adapter "eth0" becomes
                    ' ["Home","dhcp","","",dns1,dns2,"eth0"].
                    str(1) = "dhcp"
                Else

                    If IPAddress.Text <> "" Then
                        str(1) = IPAddress.Text
                    Else
                        MessageBox.Show("IP地址不能为空", "保存环境信息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub

                    End If

                    If SubnetMark.Text <> "" Then
                        str(2) = SubnetMark.Text
                    Else
                        MessageBox.Show("子网掩码不能为空", "保存环境信息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                    str(3) = DefaultGateway.Text
                End If
                If PreferredDNS.Text <> "" Then
                    str(4) = PreferredDNS.Text
                    str(5) = StandbyDNS.Text
                Else

                    MessageBox.Show("DNS不能为空", "保存环境信息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                item = New ListViewItem(str)
                HList.Items.Add(item)
            Else

                MessageBox.Show("环境名称不能为空", "保存环境信息", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If

    End Sub


    ''' <summary>
    ''' 删除配置档案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Hdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hdel.Click
        ' The focused item is removed, which may differ from the highlighted selection, and
        ' nothing happens when no item has focus.
        If HList.Items.Count > 0 AndAlso HList.FocusedItem IsNot Nothing Then
            HList.Items(HList.FocusedItem.Index).Remove()
        End If
    End Sub


    ''' <summary>
    ''' 保存配置档案
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The rows are written as seven strings each, in column order, so readConfig can rebuild
        ' the columns by position.
        Dim x As New xmlControl("config.xml")
        If HList.Items.Count > 0 Then

            For i As Integer = 0 To HList.Items.Count - 1
                x.writeString("环境名称", HList.Items.Item(i).Text)
                x.writeString("IP地址", HList.Items.Item(i).SubItems(1).Text)
                x.writeString("子网掩码", HList.Items.Item(i).SubItems(2).Text)
                x.writeString("默认网关", HList.Items.Item(i).SubItems(3).Text)
                x.writeString("DNS1", HList.Items.Item(i).SubItems(4).Text)
                x.writeString("DNS2", HList.Items.Item(i).SubItems(5).Text)
                x.writeString("网卡", HList.Items.Item(i).SubItems(6).Text)

            Next


            x.close()
        Else
            ' With no rows, a lone "noconfig" entry is written instead of profile data.
            x.writeString("noconfig", "")
            x.close()
        End If


    End Sub

    ''' <summary>
    ''' 读取配置档案
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub readConfig()
        Dim x As New xmlControl("config.xml")
        ' Each entry from readAll is treated as one row whose seven fields are joined by commas.
        ' If a field itself holds a comma, it splits into an extra column and shifts every later
        ' column.
        Dim xlist As ArrayList = x.readAll()
        HList.Items.Clear()
        If xlist.Count > 0 Then
            For i As Integer = 0 To xlist.Count - 1
                ' The comma pattern has no special regex characters, so this splits on each
                ' literal comma.
                Dim s() As String = Regex.Split(xlist.Item(i).ToString, ",")
                Dim litem As New ListViewItem(s)
                HList.Items.Add(litem)
            Next
        End If
    End Sub


    ''' <summary>
    ''' 单击列表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HList_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HList.MouseClick
        ' A single click only loads the row into the fields; nothing is applied until Apply or a
        ' double-click.
        readSet()
    End Sub


    ''' <summary>
    ''' 双击列表
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles HList.MouseDoubleClick

        ' readSet fills the fields first, so SetIP applies exactly the stored profile rather than
        ' whatever was typed before.
        readSet()
        Dim SIP As New Nwmi
        SIP.SetIP(IPAddress.Text, SubnetMark.Text, DefaultGateway.Text, PreferredDNS.Text, StandbyDNS.Text, Adapters.Text, DHCPIP.Checked)
        MessageBox.Show("设置完成,当前正使用 " & PlaceName.Text & " 环境方案", "设置网络信息", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>
    ''' 更新窗体信息
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub readSet()
        ' The row is read through FocusedItem, which the click handlers that call this method rely
        ' on being set by the click.
        If HList.Items.Count > 0 Then
            ' The adapter goes first: choosing it shows its own settings, which the profile then replaces.
            Adapters.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(6).Text
            PlaceName.Text = HList.Items.Item(HList.FocusedItem.Index).Text
            IPAddress.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(1).Text
            ' The "dhcp" value is cleared from the IP box, along with mask and gateway, so none of
            ' it leaks into a later static entry. Checking DHCPIP then disables IPBOX through its
            ' handler.
            If IPAddress.Text = "dhcp" Then
                IPAddress.Text = ""
                SubnetMark.Text = ""
                DefaultGateway.Text = ""
                DHCPIP.Checked = True
            Else
                DHCPIP.Checked = False
                SubnetMark.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(2).Text
                DefaultGateway.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(3).Text
            End If
            ' DNS columns are copied in both branches, because DHCP profiles still store explicit
            ' DNS servers.
            PreferredDNS.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(4).Text
            StandbyDNS.Text = HList.Items.Item(HList.FocusedItem.Index).SubItems(5).Text
        End If
    End Sub


    ''' <summary>
    ''' 选择的网卡有信息发生变化
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Adapters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Adapters.SelectedIndexChanged
        Dim Ainfo As New Nwmi
        ' The five fields are blanked first, so values from the previously chosen adapter don't
        ' remain if Getip fills none of them.
        IPAddress.Text = ""
        SubnetMark.Text = ""
        DefaultGateway.Text = ""
        PreferredDNS.Text = ""
        StandbyDNS.Text = ""
        ' Getip receives the controls themselves plus the DHCP checkbox, so it writes the
        ' adapter's current settings straight into the form.
        Ainfo.Getip(Adapters.Text, IPAddress, SubnetMark, DefaultGateway, PreferredDNS, StandbyDNS, DHCPIP)
    End Sub

    ''' <summary>
    ''' 打开技术支持页面
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start with a web address opens it in the default browser.
        System.Diagnostics.Process.Start("http://support.vendor.example")
    End Sub


    ''' <summary>
    ''' 打开QQ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("http://sighttp.qq.com/authd?IDKEY=YOUR_IDKEY")
    End Sub

    ''' <summary>
    ''' 打开官方网站
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.vendor.example")
    End Sub
End Class
