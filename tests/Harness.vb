Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

''' <summary>
''' Drives the client inside the test process as modStart does: starts the web service stand-in on
''' its own port with a fresh database, types scans on the program's standard input, and answers
''' the modal message boxes, keeping their texts.
''' </summary>
Public Module Harness
    Public Const ServerIP As String = "127.0.0.1:9100"
    Public ReadOnly ExeDir As String = Path.GetDirectoryName(GetType(frmMain).Assembly.Location)
    Private ReadOnly ScanLines As New BlockingCollection(Of String)
    Private Service As Process

    Private Class ScanInput
        Inherits TextReader
        Public Overrides Function ReadLine() As String
            Return ScanLines.Take()
        End Function
    End Class

    ''' <summary>Restarts the stand-in with a fresh database; the first time, points the settings at it.</summary>
    Public Sub FreshService()
        If Service Is Nothing Then
            File.WriteAllText(Path.Combine(ExeDir, "Config.xml"), "<appSettings><add key=""SERVER_IP"" value=""" & ServerIP & """ /></appSettings>")
            Console.SetIn(New ScanInput)
            AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() StopService()
        Else
            StopService()
        End If
        Dim root As String = ExeDir
        Do Until Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root)
        Loop
        Dim dll As String = Path.Combine(root, "stubs", "WebService", "bin", "Debug", "net10.0", "WebService.dll")
        Service = Process.Start(New ProcessStartInfo("dotnet", String.Format("""{0}"" --port 9100 --db ""{1}"" --reset", dll, Path.Combine(Path.GetTempPath(), "galsavia-test.db"))) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Service.StandardOutput.ReadLine()
    End Sub

    Private Sub StopService()
        If Not Service.HasExited Then
            Service.Kill()
            Service.WaitForExit()
        End If
    End Sub

    ''' <summary>Runs an action; each message box it shows is answered with the next answer (Yes once they run out).</summary>
    Public Function Boxes(ByVal action As Action, ByVal ParamArray answers As DialogResult()) As List(Of String)
        Dim texts As New List(Of String)
        Dim queue As New Queue(Of DialogResult)(answers)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If box.GetType().Name = "MessageBoxForm" AndAlso box.DialogResult = DialogResult.None Then
                                               texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                                               box.DialogResult = If(queue.Count > 0, queue.Dequeue(), DialogResult.Yes)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
            Pump()
        End Using
        Return texts
    End Function

    ''' <summary>Runs an action that opens a modal dialog of type T, works on it, then closes it.</summary>
    Public Sub WithDialog(Of T As Form)(ByVal open As Action, ByVal work As Action(Of T))
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                       If dialog IsNot Nothing Then
                                           timer.Stop()
                                           work(dialog)
                                           dialog.Close()
                                       End If
                                   End Sub
            timer.Start()
            open()
        End Using
    End Sub

    Public Sub Pump(Optional ByVal milliseconds As Integer = 150)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < until
    End Sub

    ''' <summary>One line on standard input: one scan, handled on the UI thread.</summary>
    Public Function Scan(ByVal barcode As String, ByVal ParamArray answers As DialogResult()) As List(Of String)
        Return Boxes(Sub()
                         ScanLines.Add(barcode)
                         Do While ScanLines.Count > 0
                             Pump(20)
                         Loop
                         Pump(300)
                     End Sub, answers)
    End Function

    ''' <summary>Starts the main window as modStart does, on the login screen.</summary>
    Public Function StartProgram(Optional ByVal texts As List(Of String) = Nothing) As frmMain
        Dim main As New frmMain
        Dim shown As List(Of String) = Boxes(Sub()
                                                 main.Show()
                                                 main.Activate()
                                             End Sub)
        If texts IsNot Nothing Then
            texts.AddRange(shown)
        End If
        Return main
    End Function

    Public Function LoginScreen(ByVal main As frmMain) As frmLogin
        Return CType(main.Controls(0), frmLogin)
    End Function

    ''' <summary>Fills the login screen and presses Login; returns the messages it showed.</summary>
    Public Function SignIn(ByVal main As frmMain, ByVal company As String, ByVal warehouse As String, ByVal user As String, ByVal password As String) As List(Of String)
        Dim screen As frmLogin = LoginScreen(main)
        screen.cboCompany.SelectedValue = company
        If warehouse IsNot Nothing Then
            screen.cboWarehouse.SelectedValue = warehouse
        End If
        screen.txtUserId.Text = user
        screen.txtPW.Text = password
        Return Boxes(Sub() screen.btnLogin.PerformClick())
    End Function

    ''' <summary>A fresh database, the program started and logged in to C100/W100: the main menu.</summary>
    Public Function MainMenu() As frmMain
        FreshService()
        Dim program As frmMain = StartProgram()
        SignIn(program, "C100", "W100", "ADMIN", "1234")
        Return program
    End Function

    Public Function Screen(Of T As Control)(ByVal main As frmMain) As T
        Return CType(main.Controls(0), T)
    End Function
End Module
