' Wraps a Symbol barcode reader so callers receive each scanned label as text through MyScanEvent.
' InitReader must run first to create the reader, the buffer and the handler. StartRead arms one
' read, and the notify handler fetches the result, raises the event and re-arms, so scanning
' continues until StopRead or an unsuccessful read. TermReader disables and disposes the reader
' and the buffer, and failures are shown in a message box rather than thrown.
Imports Symbol
Imports Symbol.Barcode
Imports System.Windows.Forms
Public Class clsSymbolScan
    Private MyReader As Reader = Nothing
    ''' <summary>
    ''' A single text buffer of maximum label length, created by InitReader and passed to every Read
    ''' call.
    ''' </summary>
    Public MyReaderData As ReaderData = Nothing

    Private MyEventHandler As EventHandler = Nothing

    Public Event MyScanEvent(ByVal ScanData As String)

    Public Function InitReader() As Boolean
        ' When a reader already exists this returns False and does nothing, so the first reader is
        ' kept.
        If MyReader Is Nothing = False Then
            Return False
        End If

        Try
            MyReader = New Reader
            MyReaderData = New ReaderData(ReaderDataTypes.Text, ReaderDataLengths.MaximumLabel)
            MyEventHandler = New EventHandler(AddressOf MyReader_ReadNotify)
            MyReader.Actions.Enable()
        Catch ex As Exception
            MessageBox.Show("InitReader : " & vbNewLine & ex.Message)
        End Try

        Return True
    End Function
    Public Sub TermReader()
        Try
            If MyReader Is Nothing = False Then
                MyReader.Actions.Disable()
                MyReader.Dispose()
                MyReader = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("TermReader : " & vbNewLine & ex.Message)
        End Try

        Try
            If MyReaderData Is Nothing = False Then
                MyReaderData.Dispose()
                MyReaderData = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("TermReader : " & vbNewLine & ex.Message)
        End Try
    End Sub
    Public Sub StartRead()
        Try
            ' Runs unless both the reader and the buffer are Nothing.
            If Not (MyReader Is Nothing And MyReaderData Is Nothing) Then
                ' Detached first, as the notify handler calls this again after each label.
                RemoveHandler MyReader.ReadNotify, MyEventHandler
                AddHandler MyReader.ReadNotify, MyEventHandler
                MyReader.Actions.Read(MyReaderData)
            End If
        Catch ex As Exception
            MessageBox.Show("StartRead : " & vbNewLine & ex.Message)
        End Try
    End Sub
    Public Sub StopRead()
        Try
            If MyReader Is Nothing = False Then
                ' With the handler detached first, the notify handler no longer runs, so reading
                ' is not re-armed.
                RemoveHandler MyReader.ReadNotify, MyEventHandler
                MyReader.Actions.Flush()
            End If
        Catch ex As Exception
            MessageBox.Show("StopRead : " & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub MyReader_ReadNotify(ByVal o As Object, ByVal e As EventArgs)
        Dim aReaderData As ReaderData = Nothing
        Try
            aReaderData = MyReader.GetNextReaderData()
            ' Only a successful result raises the event and re-arms; any other result ends the
            ' scan loop until StartRead is called again.
            If aReaderData.Result = Results.SUCCESS Then
                HandleData(aReaderData)
                StartRead()
            End If
        Catch ex As Exception
            MessageBox.Show("MyReader_ReadNotify : " & vbNewLine & ex.Message)
        End Try
    End Sub
    Private Sub HandleData(ByVal TheReaderData As ReaderData)
        RaiseEvent MyScanEvent(TheReaderData.Text)
    End Sub
End Class
