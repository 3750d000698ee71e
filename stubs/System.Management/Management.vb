' Stand-in for Windows' WMI (System.Management), which these machines lack. The instances of a
' class come from "<class path>.xml" beside this assembly, one <Instance> element each with one
' child element a property; a multi-valued property holds one <Value> element a value. The
' methods that Nwmi calls change an instance and write the file back.

''' <summary>A WMI class, found by its path (e.g. "Win32_NetworkAdapterConfiguration").</summary>
Public Class ManagementClass
    Private ReadOnly file As String

    Public Sub New(ByVal path As String)
        file = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(ManagementClass).Assembly.Location), path & ".xml")
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Dim doc As XDocument = XDocument.Load(file)
        Return New ManagementObjectCollection(doc.Root.Elements("Instance").Select(Function(e) New ManagementObject(e, file)).ToList())
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable
    Private ReadOnly objects As List(Of ManagementObject)

    Friend Sub New(ByVal objects As List(Of ManagementObject))
        Me.objects = objects
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return objects.GetEnumerator()
    End Function
End Class

''' <summary>Properties by name, matched without regard to case, as WMI does.</summary>
Public Class ManagementBaseObject
    Protected ReadOnly data As XElement

    Friend Sub New(ByVal data As XElement)
        Me.data = data
    End Sub

    ' A String() comes back from <Value> children, "true"/"false" as Boolean, Nothing when absent.
    ' A set value is stored as a copy, so a caller may reuse its array; an empty array as absent.
    Default Public Property Item(ByVal propertyName As String) As Object
        Get
            Dim e As XElement = Find(propertyName)
            If e Is Nothing Then Return Nothing
            If e.HasElements Then Return e.Elements("Value").Select(Function(v) v.Value).ToArray()
            Dim flag As Boolean
            If Boolean.TryParse(e.Value, flag) Then Return flag
            Return e.Value
        End Get
        Set(ByVal value As Object)
            Dim e As XElement = Find(propertyName)
            If e IsNot Nothing Then e.Remove()
            If value Is Nothing OrElse (TypeOf value Is Array AndAlso CType(value, Array).Length = 0) Then Return
            If TypeOf value Is Array Then
                data.Add(New XElement(propertyName, CType(value, Array).Cast(Of Object)().Select(Function(v) New XElement("Value", v))))
            Else
                data.Add(New XElement(propertyName, value))
            End If
        End Set
    End Property

    Private Function Find(ByVal propertyName As String) As XElement
        Return data.Elements().FirstOrDefault(Function(e) String.Equals(e.Name.LocalName, propertyName, StringComparison.OrdinalIgnoreCase))
    End Function
End Class

''' <summary>One instance of the class, with the adapter configuration methods.</summary>
Public Class ManagementObject
    Inherits ManagementBaseObject
    Private ReadOnly file As String

    Friend Sub New(ByVal data As XElement, ByVal file As String)
        MyBase.New(data)
        Me.file = file
    End Sub

    Public Function GetMethodParameters(ByVal methodName As String) As ManagementBaseObject
        Return New ManagementBaseObject(New XElement(methodName))
    End Function

    Public Function InvokeMethod(ByVal methodName As String, ByVal inParameters As ManagementBaseObject, ByVal options As InvokeMethodOptions) As ManagementBaseObject
        Dim code As Integer = 0
        Select Case methodName
            Case "EnableStatic"
                Me("IPAddress") = inParameters("IPAddress")
                Me("IPSubnet") = inParameters("SubnetMask")
                Me("DHCPEnabled") = False
            Case "SetGateways"
                Me("DefaultIPGateway") = inParameters("DefaultIPGateway")
            Case "EnableDHCP"
                Me("DHCPEnabled") = True
            Case "SetDNSServerSearchOrder"
                ' As WMI does, a list with an entry that is no IP address is refused (70) and changes nothing.
                Dim servers() As String = inParameters("DNSServerSearchOrder")
                If servers IsNot Nothing AndAlso Not servers.All(Function(s) Net.IPAddress.TryParse(s, Nothing)) Then
                    code = 70
                Else
                    Me("DNSServerSearchOrder") = servers
                End If
        End Select
        data.Document.Save(file)
        Dim result As New ManagementBaseObject(New XElement(methodName))
        result("ReturnValue") = code
        Return result
    End Function
End Class

Public Class InvokeMethodOptions
End Class
