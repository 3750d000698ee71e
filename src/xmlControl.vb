' Writes a flat XML config file with root element "Info" beside the running assembly, and reads
' element values back from it. The write methods open the writer on first use and writestatus
' records that it is open; close ends the root and the document and clears the flag. read and
' readAll each open a fresh reader over the same file.
Imports System.Xml
Public Class xmlControl
    Private writestatus As Boolean = False
    Private filePath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
    ''' <summary>
    ''' xmlpath starts equal to filePath; the first open or read replaces it with the assembly
    ''' folder plus f_name, and from then on the inequality marks the path as resolved.
    ''' </summary>
    Private xmlpath As String = System.Reflection.Assembly.GetExecutingAssembly().Location
    Private xw As XmlTextWriter
    Private xr As XmlTextReader
    Private f_name As String
    Public Sub New(ByVal filename As String)
        f_name = filename
    End Sub
    '写节点
    Public Sub writeString(ByVal name As String, ByVal value As String)
        If writestatus = False Then
            open()
            xw.WriteElementString(name, value)
        Else
            xw.WriteElementString(name, value)
        End If
    End Sub
    Public Sub writeStart(ByVal name As String)
        If writestatus = False Then
            open()
            xw.WriteStartElement(name)
        Else
            xw.WriteStartElement(name)
        End If
    End Sub
    Public Sub writeEnd()
        If writestatus = True Then
            xw.WriteEndElement()
        End If
    End Sub
    '打开一个xml文件
    Public Sub open()
        If xmlpath = filePath Then
            xmlpath = IO.Path.GetDirectoryName(xmlpath) & "\" & f_name
        End If
        If writestatus = False Then
            ' XmlTextWriter creates or overwrites the file, so each open starts the config over
            ' with the declaration, a comment and the open Info root.
            xw = New XmlTextWriter(xmlpath, System.Text.Encoding.UTF8)
            xw.Formatting = Formatting.Indented
            xw.WriteStartDocument()
            xw.WriteComment("this is lansator application config file")
            xw.WriteStartElement("Info")
            writestatus = True
        End If
    End Sub
    '关闭当前xml文件
    Public Function close() As Boolean
        ' Returns False when nothing was opened; otherwise the Info root is ended here, so callers
        ' close only their own elements with writeEnd.
        If writestatus = True Then
            xw.WriteEndElement()
            xw.WriteEndDocument()
            xw.Close()
            writestatus = False
            Return True
        Else
            Return False
        End If
    End Function

    '读取节点
    Public Function read(ByVal name As String) As String
        read = ""
        If xmlpath = filePath Then
            xmlpath = IO.Path.GetDirectoryName(xmlpath) & "\" & f_name
        End If
        xr = New XmlTextReader(xmlpath)
        ' The first Read skips the leading node; the loop then returns the text of the first
        ' element with the given name, or "" when none exists. With no Try here, a missing file
        ' raises to the caller.
        xr.Read()
        While xr.Read()
            If xr.Name = name Then
                read = xr.ReadString
                Exit While
            End If
        End While
        xr.Close()
        Return read
    End Function
    '读取所有环境信息
    Public Function readAll() As ArrayList
        Dim tempstr As String
        Dim arrt As New ArrayList
        Try
            If xmlpath = filePath Then
                xmlpath = IO.Path.GetDirectoryName(xmlpath) & "\" & f_name

            End If
            xr = New XmlTextReader(xmlpath)
            xr.Read()
            While xr.Read()
                tempstr = ""
                ' A record starts at each name element; the six inner loops then move forward to
                ' the IP, mask, gateway, DNS1, DNS2 and adapter elements in that order, and one
                ' absent from a record makes its loop read on into later records or the end.
                If xr.Name = "环境名称" Then
                    tempstr += xr.ReadString + ","
                    While xr.Read()
                        If xr.Name = "IP地址" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    While xr.Read()
                        If xr.Name = "子网掩码" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    While xr.Read()
                        If xr.Name = "默认网关" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    While xr.Read()
                        If xr.Name = "DNS1" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    While xr.Read()
                        If xr.Name = "DNS2" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    While xr.Read()
                        If xr.Name = "网卡" Then
                            tempstr += xr.ReadString + ","
                            Exit While
                        End If
                    End While
                    arrt.Add(tempstr)
                End If
            End While
            xr.Close()
        Catch ex As Exception
            ' On an error the reader is closed and the records gathered so far are returned.
            xr.Close()
        End Try
        Return arrt
    End Function
End Class
