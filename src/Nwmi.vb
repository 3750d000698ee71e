' Reads and changes the IP settings of network adapters through the WMI
' Win32_NetworkAdapterConfiguration class, with WinForms controls as input and output. The
' instances are fetched into a shared field when the object is built, and each public method walks
' that same collection. Adapters are matched by caption with the bracketed prefix cut off, so the
' names Alladapater lists are the keys SetIP and Getip compare against.
Imports System.Management
Imports System.Windows.Forms
Public Class Nwmi
    Dim wmi As New ManagementClass("Win32_NetworkAdapterConfiguration")
    Dim moc As ManagementObjectCollection = wmi.GetInstances()

    Dim inPar As ManagementBaseObject
    Dim outPar As ManagementBaseObject

    Public Sub Alladapater(ByVal list As ComboBox)
        list.Items.Clear()
        Try
            For Each mo As ManagementObject In moc
                If mo("IPEnabled") = True Then
                    ' Keeps the caption text after the first "] ", so "[00000007] Example Adapter"
                    ' becomes "Example Adapter"; only IP-enabled adapters are listed.
                    Dim adapter() As String = Split(CStr(mo("caption")), "] ")
                    list.Items.Add(adapter(1))
                End If
            Next
            ' A lone adapter is preselected, and with several the user must pick. Any exception
            ' ends the loop and leaves the items added so far.
            If list.Items.Count = 1 Then
                list.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub SetIP(ByVal ipaddr As String, ByVal Nmask As String, ByVal Gateway As String, ByVal dns1 As String, ByVal dns2 As String, ByVal adapater As String, ByVal dhcpIP As Boolean)
        ' Every configuration whose trimmed caption equals the name is changed, not only the
        ' first, and IPEnabled is not checked here.
        For Each mo As ManagementObject In moc
            Dim caption() As String = Split(CStr(mo("caption")), "] ")
            If caption(1) = adapater Then
                Dim mip As New InvokeMethodOptions()
                ' cmdip is a single slot refilled before each parameter; cntg is never assigned,
                ' so it passes Nothing.
                Dim cmdip(0) As String, cntg As Array
                If dhcpIP = True Then
                    ' The DHCP branch sends a Nothing DNS search order, and the common step below
                    ' then sets the list again from dns1 and dns2.
                    inPar = mo.GetMethodParameters("SetDNSServerSearchOrder")
                    inPar("DNSServerSearchOrder") = cntg
                    outPar = mo.InvokeMethod("EnableDHCP", inPar, mip)
                    outPar = mo.InvokeMethod("SetDNSServerSearchOrder", inPar, mip)
                Else
                    inPar = mo.GetMethodParameters("EnableStatic")
                    cmdip.SetValue(ipaddr, 0)
                    inPar("ipaddress") = cmdip
                    cmdip.SetValue(Nmask, 0)
                    inPar("subnetmask") = cmdip
                    outPar = mo.InvokeMethod("EnableStatic", inPar, mip)
                    inPar = mo.GetMethodParameters("SetGateways")
                    cmdip.SetValue(Gateway, 0)
                    inPar("DefaultIPGateway") = cmdip
                    inPar("GatewayCostMetric") = cntg
                    outPar = mo.InvokeMethod("SetGateways", inPar, mip)
                End If
                inPar = mo.GetMethodParameters("SetDNSServerSearchOrder")
                ' Two slots: dns1 is the preferred server and dns2 the alternate. An empty one is
                ' left out, as WMI refuses the whole list for it.
                Dim cmdns(1) As String
                cmdns.SetValue(dns1, 0)
                cmdns.SetValue(dns2, 1)
                ' When both boxes are empty this is an empty array.
                inPar("DNSServerSearchOrder") = Array.FindAll(cmdns, Function(s) s <> "")
                outPar = mo.InvokeMethod("SetDNSServerSearchOrder", inPar, mip)
            End If
        Next
    End Sub

    Public Sub Getip(ByVal adapater As String, ByVal ipbox As TextBox, ByVal nmarkbox As TextBox, ByVal Gatewaybox As TextBox, ByVal dns1box As TextBox, ByVal dns2box As TextBox, ByVal dhcpip As CheckBox)
        Try
            For Each mo As ManagementObject In moc
                Dim caption() As String = Split(CStr(mo("caption")), "] ")
                ' Only the first matching adapter is read, because Exit For stops the loop, and
                ' each box gets the first entry of its array.
                If caption(1) = adapater Then
                    ' If the adapter has no address, cmdip is Nothing, indexing throws, and the
                    ' catch leaves the remaining boxes unchanged.
                    Dim cmdip() As String = mo("ipaddress")
                    ipbox.Text = cmdip(0)
                    cmdip = mo("ipsubnet")
                    nmarkbox.Text = cmdip(0)
                    cmdip = mo("DefaultIPGateway")
                    If cmdip Is Nothing Then
                        Gatewaybox.Text = ""
                    Else
                        Gatewaybox.Text = cmdip(0)
                    End If
                    cmdip = mo("DNSServerSearchOrder")
                    ' Without DNS servers both DNS boxes keep their old text, and dns2box is
                    ' written only when a second server exists.
                    If cmdip Is Nothing Then

                    Else
                        dns1box.Text = cmdip(0)
                        If cmdip.Length > 1 Then
                            dns2box.Text = cmdip(1)
                        End If
                    End If
                    dhcpip.Checked = mo("DHCPEnabled")
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Public Sub New()

    End Sub
End Class
