' Holds the shared session globals and builds the web service client from the configured server
' address when the module first loads. GetServerUrl and SetServerUrl read and write that address
' in the app settings, and SetServerUrl also points the updater's download location at the same
' host; because WebSerAddr and WebClient are set only once, a saved address is used only after
' restart.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports GALSAVIA.PELVAVIO_WebService


Module modVariable

    Public G_USER_ID As String = ""
    Public G_USER_NAME As String = ""
    Public G_IP As String = LocalIP()
    Public G_LANGUAGE As String = "CZ"
    Public G_COMPANY As String = ""
    Public G_WAREHOUSE As String = ""

    Public AppXml As New clsConfigXml

    Public WebSerAddr As String = "http://" & GetServerUrl() & "/Pelvavio_WebService.asmx"
    Public WebClient As New clsWebClient(WebSerAddr)

    'Symbol barcode scanner
    Public Main_Reader As clsSymbolScan = Nothing
    Public formCarton As frmCarton

    Public ActiveForm As String = ""

    Public Function LocalIP() As String

        Dim strLocalIP As String = String.Empty
        Dim arrIPAddress As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName)
        ' Keeps the last IPv4 address in the host's list; with none, the result stays empty.
        For intCount As Integer = 0 To arrIPAddress.AddressList.Length - 1
            If arrIPAddress.AddressList(intCount).AddressFamily = AddressFamily.InterNetwork Then
                strLocalIP = arrIPAddress.AddressList(intCount).ToString
            End If
        Next
        Return strLocalIP
    End Function

    Public Function GetServerUrl() As String

        Try
            Dim strUrl As String = AppXml.GetAppSetting("SERVER_IP").Trim
            If strUrl = "" Then
                ' A blank setting falls back to a fixed default host and port.
                Return "203.0.113.2:9000"

            Else
                Return strUrl
            End If

        Catch ex As Exception
            Call clsMessageBox.ErrorMsg(ex.Message, "")
            Return ""
        End Try

    End Function

    Public Function SetServerUrl(ByVal pUrl As String) As Boolean

        Try

            AppXml.SetAppSetting("SERVER_IP", pUrl, True)

            Dim UpdateFile = Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location), "SmartUpdate.xml")

            ' The updater file is optional; when it is absent only the app setting changes.
            If File.Exists(UpdateFile) Then

                Dim doc As New Xml.XmlDocument()
                doc.XmlResolver = Nothing
                doc.Load(UpdateFile)

                Dim nodes As Xml.XmlNodeList = doc.GetElementsByTagName("DownloadLocation")

                ' Rewrites the text of the first DownloadLocation element; if none exists the
                ' exception is caught and False is returned even though SERVER_IP was already
                ' saved.
                nodes(0).FirstChild.Value = "http://" & pUrl & "/AutoUpgrader_PDA"

                'save the output to a file
                doc.Save(UpdateFile)

            End If

            Return True

        Catch ex As Exception
            Call clsMessageBox.ErrorMsg(ex.Message, "")
            Return False
        End Try

    End Function

End Module
