Imports System.IO
Imports System.Xml

''' <summary>
''' The program's settings (SERVER_IP, USER_ID, COMPANY, WAREHOUSE), kept as add elements with key
''' and value in Config.xml beside the executable. A missing key reads as "".
''' </summary>
Public Class clsConfigXml
    ''' <summary>
    ''' The path is built from the running assembly's folder, not the working directory, so the file
    ''' beside the executable is used however the program is started.
    ''' </summary>
    Private ReadOnly FilePath As String = Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "Config.xml")
    Private ReadOnly Doc As New XmlDocument

    Public Sub New()
        ' A missing file gives an in-memory appSettings root only; nothing reaches disk until
        ' SetAppSetting is called with save True, and a later save writes every change made
        ' through this instance.
        If File.Exists(FilePath) Then
            Doc.Load(FilePath)
        Else
            Doc.AppendChild(Doc.CreateElement("appSettings"))
        End If
    End Sub

    Public Function GetAppSetting(ByVal key As String) As String
        Dim node As XmlElement = FindSetting(key)
        If node Is Nothing Then
            Return ""
        End If
        Return node.GetAttribute("value")
    End Function

    ''' <summary>
    ''' An existing key has its value overwritten; a new key becomes an add element appended to the
    ''' root.
    ''' </summary>
    Public Sub SetAppSetting(ByVal key As String, ByVal value As String, ByVal save As Boolean)
        Dim node As XmlElement = FindSetting(key)
        If node Is Nothing Then
            node = Doc.CreateElement("add")
            node.SetAttribute("key", key)
            Doc.DocumentElement.AppendChild(node)
        End If
        node.SetAttribute("value", value)
        If save Then
            Doc.Save(FilePath)
        End If
    End Sub

    Private Function FindSetting(ByVal key As String) As XmlElement
        ' Matches add elements at any depth under the root and returns the first with the key, so
        ' a later duplicate is neither read nor written.
        For Each node As XmlElement In Doc.DocumentElement.GetElementsByTagName("add")
            If node.GetAttribute("key") = key Then
                Return node
            End If
        Next
        Return Nothing
    End Function
End Class
