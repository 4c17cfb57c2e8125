''' <summary>
''' Starts the main form only when no other instance is running, detected through a named Windows
''' mutex.
''' </summary>
Public Module modStart
    Public Sub Main()

        Try

            Dim hMutex As Integer
            Dim lAlreadyRunning As Boolean
            Dim ERROR_ALREADY_EXISTS As Integer

            Dim strApplicationName As String

            Dim bStartApp As Boolean

            lAlreadyRunning = False
            ERROR_ALREADY_EXISTS = 183
            strApplicationName = System.Reflection.Assembly.GetExecutingAssembly.GetName.Name

            'Call createMutex
            hMutex = CreateMutex(IntPtr.Zero, True, strApplicationName)

            ' GetLastError result 183 - Error AlreadyExists
            If Not (hMutex = 0) Then
                ' A nonzero handle with last error 183 means the mutex named after the assembly
                ' already existed, so another instance holds it; if CreateMutex returns 0 the flag
                ' stays False and the program starts.
                If GetLastError = ERROR_ALREADY_EXISTS Then
                    lAlreadyRunning = True
                Else
                    lAlreadyRunning = False
                End If
            End If

            If Not lAlreadyRunning Then
                bStartApp = True
            Else
                MsgBox("Program is already running", MsgBoxStyle.Exclamation, "RENVOBEX")
                Application.Exit()
                Return
            End If

            Application.Run(New frmMain)

        Catch ex As Exception
            Dim msg As String = ex.Message
            Dim strStackTrace As String = ex.StackTrace
            ' Shows the exception message as the text and the stack trace as the box title before
            ' exiting.
            MsgBox(msg, 0, strStackTrace)
            Application.Exit()
        End Try
    End Sub

End Module
