' Hosts the application's top-level window. On load it covers itself with a docked login control,
' sets the right menu item to "Setting", creates the shared scanner object in modVariable's
' Main_Reader and starts reading. The right menu item's action is chosen by its current caption.
' Dialogs are shown modally and disposed afterwards. Activation records this form's name in
' modVariable.ActiveForm, and closing stops the scanner before ending the message loop.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports GALSAVIA.clsMessageBox
Imports GALSAVIA.modVariable

Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The login control fills the form and sits on top, hiding whatever lies beneath it until
        ' other content replaces it.
        Dim ctlLogin As New frmLogin
        Me.Controls.Add(ctlLogin)
        ctlLogin.Dock = DockStyle.Fill
        ctlLogin.BringToFront()

        ' The left menu item starts blank and disabled, and its click handler is empty.
        mnuItem1.Text = ""
        mnuItem1.Enabled = False

        mnuItem2.Text = "Setting"

        ' Main_Reader must exist before BarcodeReader_Init runs, because that method calls
        ' InitReader on it.
        Main_Reader = New clsSymbolScan
        BarcodeReader_Init()
    End Sub

    Private Sub mnuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItem2.Click
        Dim ctlSetting As frmSetting
        ' The caption is upper-cased, so the "Setting" text set at load matches the "SETTING"
        ' case. Any caption not listed does nothing.
        Select Case mnuItem2.Text.ToUpper
            Case "EXIT"
                If clsMessageBox.QuestionMsg("Program exit?") = Windows.Forms.DialogResult.Yes Then
                    Me.Close()
                End If

            Case "MAIN MENU"
                ' Replaces this form's displayed content with a new frmMainMenu, titled "Main
                ' Menu".
                clsControlManager.SetChildChangeControls(Me, New frmMainMenu, "Main Menu")

            Case "SETTING"
                ctlSetting = New frmSetting
                ctlSetting.ShowDialog()
                ' ShowDialog does not dispose the form on close, so it is disposed here.
                ctlSetting.Dispose()

        End Select

    End Sub

    Private Sub tmrSignal_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSignal.Tick

    End Sub

    Private Sub mnuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItem1.Click

    End Sub

    Private Sub mnuSubCarton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubCarton.Click
        Dim ctlCarton As New frmCarton
        ctlCarton.ShowDialog()
        ctlCarton.Dispose()
        ' The dialog took the scans; Mono raises no new Activated here when it closes.
        modVariable.ActiveForm = Me.Name
    End Sub

    Private Sub mnuSubEmpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubEmpt.Click
        Dim ctlEmptyLoc As New frmEmptyLoc
        ctlEmptyLoc.ShowDialog()
        ctlEmptyLoc.Dispose()
    End Sub

#Region "Barcode Reader"

    Private Sub BarcodeReader_Init()
        Try
            ' An existing reader is terminated first, so repeated initialisation restarts it from
            ' a stopped state.
            If Not Main_Reader Is Nothing Then
                Main_Reader.TermReader()
            End If
            ' Reading starts only when InitReader reports success. Any exception is shown through
            ' ErrorMsg rather than stopping the load.
            If Main_Reader.InitReader() Then
                Main_Reader.StartRead()
            End If

        Catch ex As Exception
            clsMessageBox.ErrorMsg(ex)
        End Try

    End Sub

    Private Sub BarcodeReader_TermReader()
        If Not Main_Reader Is Nothing Then
            Main_Reader.TermReader()
            ' The reference is cleared, so later code sees that no reader is active.
            Main_Reader = Nothing
        End If
    End Sub

#End Region

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        BarcodeReader_TermReader()
        ' ExitThread, as Application.Exit raises this Closing again without end under Mono.
        Application.ExitThread()
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Keeps the shared ActiveForm marker pointing at this form whenever it comes to the front.
        modVariable.ActiveForm = Me.Name
    End Sub
End Class
