''' <summary>
''' Drives the main form the way a user does, using the adapter data that WriteAdapters puts beside
''' the program. After the form is disposed, it reads the result back through a new Nwmi with
''' Current. Each test writes the adapter file again first, so settings applied by an earlier test
''' do not carry over. Messages closes and captures each message box that Apply opens.
''' </summary>
Public Class AdapterTests
    <Fact>
    Sub ChoosingAnAdapter_ShowsItsSettings_AndDropsThePreviousOnes()
        WriteAdapters()
        Using form = StartForm()
            Dim adapters = Ctl(Of ComboBox)(form, "Adapters")
            adapters.SelectedIndex = 0
            ' LAN holds two addresses and two masks, and only the first of each is shown.
            Assert.Equal({"192.0.2.10", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2"}, Shown(form))
            Assert.False(Ctl(Of CheckBox)(form, "DHCPIP").Checked)
            ' WLAN has no gateway and a single DNS server.
            adapters.SelectedIndex = 1
            ' The empty gateway and second DNS box show that LAN's values were cleared rather than
            ' left in place.
            Assert.Equal({"198.51.100.20", "255.255.255.128", "", "198.51.100.3", ""}, Shown(form))
            Assert.True(Ctl(Of CheckBox)(form, "DHCPIP").Checked)
        End Using
    End Sub

    <Fact>
    Sub TickingDhcp_DisablesTheStaticGroup_UntickingEnablesIt()
        WriteAdapters()
        Using form = StartForm()
            Dim dhcp = Ctl(Of CheckBox)(form, "DHCPIP")
            dhcp.Checked = True
            Assert.False(Ctl(Of GroupBox)(form, "IPBOX").Enabled)
            dhcp.Checked = False
            Assert.True(Ctl(Of GroupBox)(form, "IPBOX").Enabled)
        End Using
    End Sub

    <Fact>
    Sub ApplyStatic_ChangesOnlyTheChosenAdapter()
        WriteAdapters()
        Using form = StartForm()
            Ctl(Of ComboBox)(form, "Adapters").SelectedIndex = 1
            Ctl(Of CheckBox)(form, "DHCPIP").Checked = False
            ' The profile name is left blank, yet Apply still succeeds with only the completion
            ' message.
            Fill(form, "", "192.0.2.77", "255.255.255.192", "192.0.2.65", "198.51.100.7", "198.51.100.8")
            Assert.Equal({"设置完成"}, Messages(Sub() Ctl(Of Button)(form, "Apply").PerformClick()))
        End Using
        ' These values come from the file that the invoked WMI methods wrote. LAN's unchanged
        ' values show that Apply touched only the chosen instance.
        Assert.Equal({"192.0.2.77", "255.255.255.192", "192.0.2.65", "198.51.100.7", "198.51.100.8", "False"}, Current("WLAN"))
        Assert.Equal({"192.0.2.10", "255.255.255.0", "192.0.2.1", "198.51.100.1", "198.51.100.2", "False"}, Current("LAN"))
    End Sub

    <Fact>
    Sub ApplyDhcp_TurnsDhcpOn_AndSetsTheGivenDns()
        WriteAdapters()
        Using form = StartForm()
            Ctl(Of ComboBox)(form, "Adapters").SelectedIndex = 0
            Ctl(Of CheckBox)(form, "DHCPIP").Checked = True
            Ctl(Of TextBox)(form, "PreferredDNS").Text = "198.51.100.9"
            Ctl(Of TextBox)(form, "StandbyDNS").Text = "" ' left out of the list: WMI refuses an empty entry
            Assert.Equal({"设置完成"}, Messages(Sub() Ctl(Of Button)(form, "Apply").PerformClick()))
        End Using
        Dim lan = Current("LAN")
        ' Only the DNS entries and the DHCP tick are checked. Enabling DHCP leaves the stored
        ' address, mask and gateway as they were.
        Assert.Equal({"198.51.100.9", "", "True"}, lan.Skip(3))
    End Sub
End Class
