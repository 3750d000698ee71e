' Fills a combo box with adapter names through its own Nwmi instance.
Imports System.Management
Public Class StartUp
    Dim ns As New Nwmi
    Public Sub start(ByVal adapter As ComboBox)
        ns.Alladapater(adapter)
    End Sub
    Public Sub getadapter()
    End Sub

End Class
