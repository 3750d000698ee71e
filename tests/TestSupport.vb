Imports System.Reflection

''' <summary>
''' Writes the data files beside the program (the WMI stand-in's adapters and config.xml), starts
''' the form as the program does, and closes the message boxes that a click opens.
''' </summary>
Module TestSupport
    Public ReadOnly ProgramDir As String = IO.Path.GetDirectoryName(GetType(MAIN).Assembly.Location)
    Public ReadOnly ConfigFile As String = IO.Path.Combine(ProgramDir, "config.xml")

    ''' <summary>LAN: static, with a gateway and two DNS servers. WLAN: DHCP, no gateway, one DNS server. BT: not IP-enabled.</summary>
    Sub WriteAdapters(Optional ByVal withWlan As Boolean = True)
        Dim data = <Win32_NetworkAdapterConfiguration>
                       <Instance>
                           <Caption>[00000001] LAN</Caption><IPEnabled>true</IPEnabled><DHCPEnabled>false</DHCPEnabled>
                           <IPAddress><Value>192.0.2.10</Value><Value>192.0.2.11</Value></IPAddress>
                           <IPSubnet><Value>255.255.255.0</Value><Value>255.255.0.0</Value></IPSubnet>
                           <DefaultIPGateway><Value>192.0.2.1</Value></DefaultIPGateway>
                           <DNSServerSearchOrder><Value>198.51.100.1</Value><Value>198.51.100.2</Value></DNSServerSearchOrder>
                       </Instance>
                       <Instance>
                           <Caption>[00000002] BT</Caption><IPEnabled>false</IPEnabled><DHCPEnabled>true</DHCPEnabled>
                       </Instance>
                   </Win32_NetworkAdapterConfiguration>
        If withWlan Then
            data.Add(<Instance>
                         <Caption>[00000003] WLAN</Caption><IPEnabled>true</IPEnabled><DHCPEnabled>true</DHCPEnabled>
                         <IPAddress><Value>198.51.100.20</Value></IPAddress>
                         <IPSubnet><Value>255.255.255.128</Value></IPSubnet>
                         <DNSServerSearchOrder><Value>198.51.100.3</Value></DNSServerSearchOrder>
                     </Instance>)
        End If
        data.Save(IO.Path.Combine(ProgramDir, "Win32_NetworkAdapterConfiguration.xml"))
    End Sub

    Function StartForm() As MAIN
        Dim form As New MAIN
        form.Show()
        Return form
    End Function

    Function Ctl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return DirectCast(form.Controls.Find(name, True)(0), T)
    End Function

    Function Box(ByVal form As Form, ByVal name As String) As String
        Return Ctl(Of Control)(form, name).Text
    End Function

    Sub Fill(ByVal form As Form, ByVal name As String, ByVal ip As String, ByVal mask As String, ByVal gateway As String, ByVal dns1 As String, ByVal dns2 As String)
        Ctl(Of TextBox)(form, "PlaceName").Text = name
        Ctl(Of TextBox)(form, "IPAddress").Text = ip
        Ctl(Of TextBox)(form, "SubnetMark").Text = mask
        Ctl(Of TextBox)(form, "DefaultGateway").Text = gateway
        Ctl(Of TextBox)(form, "PreferredDNS").Text = dns1
        Ctl(Of TextBox)(form, "StandbyDNS").Text = dns2
    End Sub

    ''' <summary>The boxes IP, mask, gateway, DNS1 and DNS2.</summary>
    Function Shown(ByVal form As Form) As String()
        Return {Box(form, "IPAddress"), Box(form, "SubnetMark"), Box(form, "DefaultGateway"), Box(form, "PreferredDNS"), Box(form, "StandbyDNS")}
    End Function

    ''' <summary>Runs the action and returns the text of each message box it shows, closing each.</summary>
    Function Messages(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim closer As New Timer With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not TypeOf f Is MAIN).ToList()
                                        ' Mono's message box keeps its text in this field.
                                        seen.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog))
                                        dialog.Close()
                                    Next
                                End Sub
        closer.Start()
        action()
        closer.Stop()
        Return seen
    End Function

    ''' <summary>Focuses a row of the profile list and clicks it once or twice, as the mouse does.</summary>
    Sub ClickRow(ByVal list As ListView, ByVal index As Integer, Optional ByVal twice As Boolean = False)
        list.Items(index).Focused = True
        Dim handler As MethodInfo = GetType(Control).GetMethod(If(twice, "OnMouseDoubleClick", "OnMouseClick"), BindingFlags.Instance Or BindingFlags.NonPublic)
        handler.Invoke(list, {New MouseEventArgs(MouseButtons.Left, If(twice, 2, 1), 0, 0, 0)})
    End Sub

    ''' <summary>What a new Nwmi reads for the adapter: IP, mask, gateway, DNS1, DNS2 and the DHCP tick.</summary>
    Function Current(ByVal adapter As String) As String()
        Dim boxes = Enumerable.Range(0, 5).Select(Function(i) New TextBox).ToArray()
        Dim dhcp As New CheckBox
        Call New Nwmi().Getip(adapter, boxes(0), boxes(1), boxes(2), boxes(3), boxes(4), dhcp)
        Return boxes.Select(Function(b) b.Text).Concat({dhcp.Checked.ToString()}).ToArray()
    End Function
End Module
