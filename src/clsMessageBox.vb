' Thin wrappers that show warning, question and information dialogs with bracketed captions.
Imports System.Windows.Forms

Public Class clsMessageBox

    ''' <summary>
    ''' Only the exception's message is shown, not its type or stack trace.
    ''' </summary>
    Public Shared Sub ErrorMsg(ByVal ex As Exception)
        MessageBox.Show(ex.Message, "[System Error]", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
    End Sub
    ''' <summary>
    ''' An empty Title gives the caption "[Error]", while Title "Save" gives "[Save] Error".
    ''' </summary>
    Public Shared Sub ErrorMsg(ByVal msg As String, Optional ByVal Title As String = "")
        If Title.Length = 0 Then
            MessageBox.Show(msg, "[Error]", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show(msg, "[" & Title & "] Error", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    Public Shared Function QuestionMsg(ByVal msg As String) As DialogResult
        Dim re As New DialogResult
        ' The second button is the default, so pressing Enter answers No; the result is Yes or No.
        re = MessageBox.Show(msg, "[Question]", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        Return re
    End Function
    Public Shared Sub InfoMsg(ByVal msg As String)
        MessageBox.Show(msg, "[Information]", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

End Class
