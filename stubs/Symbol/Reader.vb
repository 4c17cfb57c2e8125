' Stand-in for the handheld's barcode scanner SDK (namespaces Symbol and Symbol.Barcode), with
' only the members clsSymbolScan calls. Each line typed on the program's standard input is one
' scan: it completes the pending read and raises ReadNotify on the thread that made the reader.
Imports System.Collections.Generic
Imports System.Threading

Namespace Symbol
    Public Enum Results
        SUCCESS
        CANCELED
    End Enum
End Namespace

Namespace Symbol.Barcode
    Public Enum ReaderDataTypes
        Text
    End Enum

    Public Enum ReaderDataLengths
        MaximumLabel = 7905
    End Enum

    Public Class ReaderData
        Implements IDisposable

        Public Result As Symbol.Results = Symbol.Results.CANCELED
        Public Text As String = ""

        Public Sub New(ByVal type As ReaderDataTypes, ByVal length As ReaderDataLengths)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class Reader
        Implements IDisposable

        ' The enabled reader that the lines of standard input reach.
        Private Shared Enabled As Reader
        Private Shared LineThread As Thread

        Private ReadOnly Context As SynchronizationContext
        Private ReadOnly Completed As New Queue(Of ReaderData)
        Private Pending As ReaderData

        Public ReadOnly Actions As ReaderActions
        Public Event ReadNotify As EventHandler

        Public Sub New()
            Context = If(SynchronizationContext.Current, New System.Windows.Forms.WindowsFormsSynchronizationContext)
            Actions = New ReaderActions(Me)
        End Sub

        Public Function GetNextReaderData() As ReaderData
            If Completed.Count > 0 Then
                Return Completed.Dequeue()
            End If
            Return New ReaderData(ReaderDataTypes.Text, ReaderDataLengths.MaximumLabel)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Disable()
        End Sub

        Friend Sub Enable()
            Enabled = Me
            If LineThread Is Nothing Then
                LineThread = New Thread(AddressOf ReadLines) With {.IsBackground = True}
                LineThread.Start()
            End If
        End Sub

        Friend Sub Disable()
            If Enabled Is Me Then
                Enabled = Nothing
            End If
        End Sub

        Friend Sub Read(ByVal data As ReaderData)
            data.Result = Symbol.Results.CANCELED
            Pending = data
        End Sub

        Friend Sub Flush()
            Pending = Nothing
        End Sub

        Private Shared Sub ReadLines()
            Dim line As String = Console.In.ReadLine()
            Do Until line Is Nothing
                Dim target As Reader = Enabled
                If target IsNot Nothing Then
                    target.Context.Post(AddressOf target.Scanned, line)
                End If
                line = Console.In.ReadLine()
            Loop
        End Sub

        ' A scan with no read pending is lost, as on the device.
        Private Sub Scanned(ByVal line As Object)
            If Pending Is Nothing Then
                Return
            End If
            Pending.Text = CStr(line)
            Pending.Result = Symbol.Results.SUCCESS
            Completed.Enqueue(Pending)
            Pending = Nothing
            RaiseEvent ReadNotify(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReaderActions
        Private ReadOnly Owner As Reader

        Friend Sub New(ByVal owner As Reader)
            Me.Owner = owner
        End Sub

        Public Sub Enable()
            Owner.Enable()
        End Sub

        Public Sub Disable()
            Owner.Disable()
        End Sub

        Public Sub Read(ByVal data As ReaderData)
            Owner.Read(data)
        End Sub

        Public Sub Flush()
            Owner.Flush()
        End Sub
    End Class
End Namespace
