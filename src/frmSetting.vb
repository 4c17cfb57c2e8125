''' <summary>
''' Lets the user view and change the stored server address: loading shows the current value from
''' GetServerUrl, and saving writes a non-blank entry through SetServerUrl.
''' </summary>
Public Class frmSetting
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If Me.txtServerIP.Text.Trim = "" Then
                Call clsMessageBox.ErrorMsg("Please enter server IP!", "")
                Me.txtServerIP.Focus()
                Exit Sub
            End If
            If SetServerUrl(Me.txtServerIP.Text.Trim) Then
                ' The web client is built once from the address at startup, so a new address takes
                ' effect only after a restart.
                Call clsMessageBox.InfoMsg("Save Success" & vbCrLf & vbCrLf & "Please restart the program")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub frmSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtServerIP.Text = GetServerUrl()
    End Sub
End Class
