Imports System.IO

<Collection("UI")>
Public Class StartTests
    <Fact>
    Public Sub StartOpensTheLoginScreen()
        FreshService()
        Using main As frmMain = StartProgram()
            ' At start the login screen is main's first control, and here mnuItem2 opens the
            ' settings rather than leading back.
            Assert.IsType(Of frmLogin)(main.Controls(0))
            Assert.Equal("Setting", main.mnuItem2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SecondCopyIsRefused()
        FreshService()
        ' The first copy runs as a separate process under mono, so it holds the lock file
        ' independently of this test process.
        Dim first As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ExeDir, "GALSAVIA.exe") & """") With {.UseShellExecute = False})
        Try
            Dim lockFile As String = Path.Combine(Path.GetTempPath(), "GALSAVIA.mutex")
            Dim waited As Integer = 0
            ' Polls every 100 ms, giving up after about 20 s, until the lock file exists and
            ' another process holds a lock on it. Only then is a second start in this process
            ' expected to be refused.
            Do Until waited > 200 OrElse (File.Exists(lockFile) AndAlso Locked(lockFile))
                Threading.Thread.Sleep(100)
                waited += 1
            Loop
            Assert.Equal({"Program is already running"}, Boxes(Sub() modStart.Main()))
        Finally
            ' Kill runs in Finally so the first copy never outlives the test, even when the
            ' assertion fails.
            first.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether another process holds a byte-range lock on the first byte of the file. Opening
    ''' with FileShare.ReadWrite keeps the open itself from failing just because the other copy has
    ''' the file open.
    ''' </summary>
    Private Function Locked(ByVal lockFile As String) As Boolean
        Using stream As New FileStream(lockFile, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            Try
                ' Taking the lock and freeing it at once leaves the file as it was found. An
                ' IOException means someone else holds the lock.
                stream.Lock(0, 1)
                stream.Unlock(0, 1)
                Return False
            Catch ex As IOException
                Return True
            End Try
        End Using
    End Function

    <Fact>
    Public Sub SettingsSaveTheServerAddress()
        FreshService()
        ' An old download address is written first, so the test can see Save replace the server
        ' while keeping the /AutoUpgrader_PDA path.
        File.WriteAllText(Path.Combine(ExeDir, "SmartUpdate.xml"), "<Update><DownloadLocation>http://old/AutoUpgrader_PDA</DownloadLocation></Update>")
        Using main As frmMain = StartProgram()
            Dim shown As String = Nothing
            Dim empty As List(Of String) = Nothing
            Dim saved As List(Of String) = Nothing
            ' The settings dialog is modal, so every step and its messages are captured inside
            ' WithDialog and checked only after it closes.
            WithDialog(Of frmSetting)(Sub() main.mnuItem2.PerformClick(),
                                      Sub(setting)
                                          shown = setting.txtServerIP.Text
                                          setting.txtServerIP.Text = ""
                                          empty = Boxes(Sub() setting.btnSave.PerformClick())
                                          setting.txtServerIP.Text = "127.0.0.1:9001"
                                          saved = Boxes(Sub() setting.btnSave.PerformClick())
                                      End Sub)
            Try
                Assert.Equal(ServerIP, shown)
                Assert.Equal({"Please enter server IP!"}, empty)
                Assert.StartsWith("Save Success", saved(0))
                ' A fresh clsConfigXml reads the saved file back, showing the value reached disk.
                ' A missing key reads back as an empty string.
                Assert.Equal("127.0.0.1:9001", New clsConfigXml().GetAppSetting("SERVER_IP"))
                Assert.Equal("", New clsConfigXml().GetAppSetting("NO_SUCH_KEY"))
                Assert.Contains("http://127.0.0.1:9001/AutoUpgrader_PDA", File.ReadAllText(Path.Combine(ExeDir, "SmartUpdate.xml")))
            Finally
                ' SERVER_IP is put back in Finally, since every later test talks to that server.
                AppXml.SetAppSetting("SERVER_IP", ServerIP, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgram()
        FreshService()
        Dim main As frmMain = StartProgram()
        ' btnEnd on the login screen closes the program. Pump lets the close run, and either
        ' disposed or hidden counts as closed.
        LoginScreen(main).btnEnd.PerformClick()
        Pump()
        Assert.True(main.IsDisposed OrElse Not main.Visible)
    End Sub

    <Fact>
    Public Sub LoginScreenSaysWhenNoServerAnswers()
        FreshService()
        Dim client As clsWebClient = WebClient
        ' The shared WebClient points at a port with no service, so start-up collects a connect
        ' failure and the warehouse list stays empty.
        WebClient = New clsWebClient("http://127.0.0.1:9/Pelvavio_WebService.asmx")
        Try
            Dim texts As New List(Of String)
            Using main As frmMain = StartProgram(texts)
                Assert.Contains("Can not connect Server.", texts)
                Assert.Equal({"Please select warehouse"}, Boxes(Sub() LoginScreen(main).btnLogin.PerformClick()))
            End Using
            ' The second half uses a local listener that lets sessions open and fails every other
            ' call. The test then sees the server's fault text shown as the message.
            Using server As New Net.HttpListener
                server.Prefixes.Add("http://127.0.0.1:9102/")
                server.Start()
                ' A background thread, so a blocked GetContext can't keep the test run alive.
                Dim answer As New Threading.Thread(Sub() FailAfterOpen(server)) With {.IsBackground = True}
                answer.Start()
                WebClient = New clsWebClient("http://127.0.0.1:9102/Pelvavio_WebService.asmx")
                texts.Clear()
                StartProgram(texts).Dispose()
                Assert.Contains("Deadlock on the server", texts)
            End Using
        Finally
            WebClient = client
        End Try
    End Sub

    ''' <summary>A server that opens sessions as the service does and fails every other call with a SOAP fault.</summary>
    Private Sub FailAfterOpen(ByVal server As Net.HttpListener)
        Try
            Do
                Dim context As Net.HttpListenerContext = server.GetContext()
                ' Only the request body tells which call arrived, and an OpenWebService call gets
                ' a normal answer.
                Dim opening As Boolean = New IO.StreamReader(context.Request.InputStream).ReadToEnd().Contains("<OpenWebService")
                Dim body As String = If(opening, "<OpenWebServiceResponse xmlns=""http://tempuri.org/""><OpenWebServiceResult>1</OpenWebServiceResult></OpenWebServiceResponse>",
                                        "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>Deadlock on the server</faultstring></soap:Fault>")
                Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes("<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/""><soap:Body>" & body & "</soap:Body></soap:Envelope>")
                ' Status 500 with a soap:Fault body is how SOAP 1.1 over HTTP reports a fault, and
                ' the client then shows the faultstring.
                context.Response.StatusCode = If(opening, 200, 500)
                context.Response.ContentType = "text/xml; charset=utf-8"
                context.Response.OutputStream.Write(bytes, 0, bytes.Length)
                context.Response.Close()
            Loop
        Catch ex As Net.HttpListenerException
            ' The test is over and has closed the server.
        End Try
    End Sub
End Class
