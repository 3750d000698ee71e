''' <summary>
''' Checks what the form shows at start: which adapters are listed, whether one is preselected, and
''' which profiles load from config.xml. Each test writes the adapter file and then writes or
''' deletes the config file before the form starts.
''' </summary>
Public Class StartTests
    <Fact>
    Sub Start_ListsIpEnabledAdapters_PreselectsSoleOne_AndLoadsProfiles()
        WriteAdapters(withWlan:=False)
        ' The config holds one run of name, IP, mask, gateway, DNS1, DNS2 and adapter elements per
        ' profile, in that order. Blanks are empty elements, and a DHCP profile stores "dhcp" as
        ' its IP.
        IO.File.WriteAllText(ConfigFile, "<?xml version=""1.0"" encoding=""utf-8""?><Info>" &
            "<环境名称>a</环境名称><IP地址>192.0.2.50</IP地址><子网掩码>255.255.255.0</子网掩码><默认网关 /><DNS1>198.51.100.1</DNS1><DNS2 /><网卡>LAN</网卡>" &
            "<环境名称>b</环境名称><IP地址>dhcp</IP地址><子网掩码 /><默认网关 /><DNS1>198.51.100.9</DNS1><DNS2 /><网卡>LAN</网卡></Info>")
        Using form = StartForm()
            Dim adapters = Ctl(Of ComboBox)(form, "Adapters")
            ' BT is not IP-enabled, so LAN is the only entry. It is selected, and the boxes are
            ' filled from it.
            Assert.Equal({"LAN"}, adapters.Items.Cast(Of String)())
            Assert.Equal(0, adapters.SelectedIndex)
            Assert.Equal("192.0.2.10", Box(form, "IPAddress"))
            Dim rows = Ctl(Of ListView)(form, "HList").Items
            Assert.Equal(2, rows.Count)
            Assert.Equal({"b", "dhcp", "", "", "198.51.100.9", "", "LAN"}, rows(1).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(7).Select(Function(s) s.Text))
        End Using
    End Sub

    <Fact>
    Sub Start_WithSeveralAdaptersAndNoConfig_SelectsNoneAndShowsNoProfile()
        WriteAdapters()
        IO.File.Delete(ConfigFile)
        Using form = StartForm()
            Dim adapters = Ctl(Of ComboBox)(form, "Adapters")
            Assert.Equal({"LAN", "WLAN"}, adapters.Items.Cast(Of String)())
            Assert.Equal(-1, adapters.SelectedIndex)
            Assert.Empty(Ctl(Of ListView)(form, "HList").Items)
        End Using
    End Sub
End Class
