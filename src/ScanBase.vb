Imports System.Windows.Forms

''' <summary>
''' Base for screens that take barcode scans. Subclasses override ScanEvent to receive the scanned
''' text.
''' </summary>
Public Class ScanBase

    ''' <summary>
    ''' The screen subscribes only if Main_Reader already exists when it is built. A reader created
    ''' later is not picked up.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        'reference the global variable for the reader instance
        If Not Main_Reader Is Nothing Then
            'register the barcode event
            AddHandler Main_Reader.MyScanEvent, AddressOf Me.ScanEvent
        End If
    End Sub


    'This event is overridden in the inherited classes
    Overridable Sub ScanEvent(ByVal ScanData As String)

    End Sub


    'Release the scanner events when exiting the window
    Sub DisposeScanReader()

        ' Errors are swallowed, for example when Main_Reader is Nothing.
        Try

            'release the barcode events
            RemoveHandler Main_Reader.MyScanEvent, AddressOf Me.ScanEvent
        Catch ex As Exception

        End Try
    End Sub

End Class
