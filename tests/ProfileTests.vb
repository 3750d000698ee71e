''' <summary>
''' Exercises the saved-profile list: adding rows from the boxes, the warnings that block an add,
''' deleting, saving to config.xml and reloading on the next start, and clicking or double-clicking
''' a row. TwoProfiles builds the shared starting state through the real buttons and returns an open
''' form that each caller disposes. XmlControlTests checks xmlControl's read, write and close
''' directly.
''' </summary>
Public Class ProfileTests
    ''' <summary>
    ''' Returns the first seven column texts in the order the assertions use: name, IP, mask,
    ''' gateway, DNS1, DNS2 and adapter.
    ''' </summary>
    Private Shared Function Row(ByVal list As ListView, ByVal index As Integer) As String()
        Return list.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(7).Select(Function(s) s.Text).ToArray()
    End Function

    ''' <summary>Adds a static profile on LAN and a DHCP profile on WLAN, as a user does.</summary>
    Private Shared Function TwoProfiles() As MAIN
        WriteAdapters()
        ' With no config file the form starts with an empty list, so the two added rows land at
        ' index 0 and 1.
        IO.File.Delete(ConfigFile)
        Dim form = StartForm()
        Dim add = Ctl(Of Button)(form, "Hadd")
        Ctl(Of ComboBox)(form, "Adapters").SelectedIndex = 0
        Fill(form, "office", "192.0.2.50", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2")
        add.PerformClick()
        Ctl(Of ComboBox)(form, "Adapters").SelectedIndex = 1
        Fill(form, "home", "198.51.100.20", "255.255.255.128", "", "198.51.100.3", "")
        ' DHCP is ticked after the boxes are filled. The stored row then shows "dhcp" with the
        ' mask and gateway blank, but it keeps the typed DNS.
        Ctl(Of CheckBox)(form, "DHCPIP").Checked = True
        add.PerformClick()
        Return form
    End Function

    <Fact>
    Sub Add_StoresStaticAndDhcpRows_AndDeleteRemovesOnlyTheFocusedRow()
        Using form = TwoProfiles()
            Dim list = Ctl(Of ListView)(form, "HList")
            Assert.Equal({"office", "192.0.2.50", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2", "LAN"}, Row(list, 0))
            Assert.Equal({"home", "dhcp", "", "", "198.51.100.3", "", "WLAN"}, Row(list, 1))
            Dim del = Ctl(Of Button)(form, "Hdel")
            ' No row is focused yet, so this click deletes nothing.
            del.PerformClick()
            Assert.Equal(2, list.Items.Count)
            list.Items(0).Focused = True
            del.PerformClick()
            Assert.Equal({"home"}, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        End Using
    End Sub

    <Fact>
    Sub Add_WarnsAndAddsNoRow_ForEachMissingField()
        WriteAdapters()
        Using form = StartForm()
            Dim list = Ctl(Of ListView)(form, "HList")
            Dim add = Sub() Ctl(Of Button)(form, "Hadd").PerformClick()
            Fill(form, "office", "192.0.2.50", "255.255.255.0", "", "198.51.100.1", "")
            ' No adapter is chosen yet, so this warning appears even though every other required
            ' field is filled. The gateway and DNS2 stay blank in each Fill and are never warned
            ' about.
            Assert.Equal({"请选择需要配置的网卡"}, Messages(add))
            Ctl(Of ComboBox)(form, "Adapters").SelectedIndex = 0
            ' Each Fill from here on blanks exactly one required field, so each add yields exactly
            ' one warning.
            Fill(form, "", "192.0.2.50", "255.255.255.0", "", "198.51.100.1", "")
            Assert.Equal({"环境名称不能为空"}, Messages(add))
            Fill(form, "office", "", "255.255.255.0", "", "198.51.100.1", "")
            Assert.Equal({"IP地址不能为空"}, Messages(add))
            Fill(form, "office", "192.0.2.50", "", "", "198.51.100.1", "")
            Assert.Equal({"子网掩码不能为空"}, Messages(add))
            Fill(form, "office", "192.0.2.50", "255.255.255.0", "", "", "")
            Assert.Equal({"DNS不能为空"}, Messages(add))
            Assert.Empty(list.Items)
        End Using
    End Sub

    <Fact>
    Sub Save_WritesEveryRow_AndTheNextStartLoadsThem_AnEmptyListSavesNoconfig()
        Dim saved As String()()
        Using form = TwoProfiles()
            ' Saves, then snapshots the rows to compare against what the next start loads.
            Ctl(Of Button)(form, "Button2").PerformClick()
            Dim list = Ctl(Of ListView)(form, "HList")
            saved = {Row(list, 0), Row(list, 1)}
        End Using
        Using form = StartForm()
            Dim list = Ctl(Of ListView)(form, "HList")
            Assert.Equal(saved, {Row(list, 0), Row(list, 1)})
            ' Saving an empty list writes a noconfig element, and a start with that file loads no
            ' rows.
            list.Items.Clear()
            Ctl(Of Button)(form, "Button2").PerformClick()
        End Using
        Assert.Contains("<noconfig />", IO.File.ReadAllText(ConfigFile))
        Using form = StartForm()
            Assert.Empty(Ctl(Of ListView)(form, "HList").Items)
        End Using
    End Sub

    <Fact>
    Sub ClickingARow_CopiesTheProfileIntoTheBoxes()
        Using form = TwoProfiles()
            Dim list = Ctl(Of ListView)(form, "HList")
            ' The office profile on LAN, while WLAN is chosen.
            ClickRow(list, 0)
            ' The boxes take the profile's own values, not LAN's live address 192.0.2.10.
            Assert.Equal({"office", "LAN"}, {Box(form, "PlaceName"), Box(form, "Adapters")})
            Assert.Equal({"192.0.2.50", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2"}, Shown(form))
            Assert.False(Ctl(Of CheckBox)(form, "DHCPIP").Checked)
            ClickRow(list, 1)
            ' A DHCP row clears the address, mask and gateway boxes instead of showing "dhcp".
            Assert.Equal({"", "", "", "WLAN"}, {Box(form, "IPAddress"), Box(form, "SubnetMark"), Box(form, "DefaultGateway"), Box(form, "Adapters")})
            Assert.True(Ctl(Of CheckBox)(form, "DHCPIP").Checked)
            Assert.False(Ctl(Of GroupBox)(form, "IPBOX").Enabled)
        End Using
    End Sub

    <Fact>
    Sub DoubleClickingARow_AppliesTheProfile_AndNamesIt()
        Using form = TwoProfiles()
            Dim list = Ctl(Of ListView)(form, "HList")
            ' A double click applies the profile at once, and the message names it.
            Assert.Equal({"设置完成,当前正使用 office 环境方案"}, Messages(Sub() ClickRow(list, 0, twice:=True)))
        End Using
        Assert.Equal({"192.0.2.50", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2", "False"}, Current("LAN"))
    End Sub
End Class

Public Class XmlControlTests
    <Fact>
    Sub Read_ReturnsTheFirstValueOfAKey_OrEmptyWhenAbsent()
        ' When the same key is written twice, read returns the first value. A missing key reads as
        ' an empty string.
        Dim x As New xmlControl("config.xml")
        x.writeString("DNS1", "198.51.100.1")
        x.writeString("DNS1", "198.51.100.2")
        x.close()
        Assert.Equal("198.51.100.1", x.read("DNS1"))
        Assert.Equal("", x.read("DNS2"))
    End Sub

    <Fact>
    Sub Close_ReturnsFalseWhenNothingIsOpen()
        Dim x As New xmlControl("config.xml")
        ' close returns False until something has been written.
        Assert.False(x.close())
        x.writeString("noconfig", "")
        Assert.True(x.close())
    End Sub
End Class
