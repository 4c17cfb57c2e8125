' Replaces the single docked screen inside the main form, disposing the old children, then sets
' the form title and two menu items to suit the new screen. A second helper places a control near
' the middle of its parent.
Imports System.Windows.Forms

Public Class clsControlManager

    Public Shared Sub SetChildChangeControls(ByVal ParentControl As Control, ByVal ChangeControl As Control, ByVal Title As String)
        Try
            Cursor.Current = Cursors.WaitCursor
            Application.DoEvents()

            ' Asking for the screen that is already shown returns early, so the title and menus
            ' stay as they are.
            If ParentControl.Controls.Contains(ChangeControl) Then
                Exit Sub
            End If

            If ParentControl.Controls.Count > 0 Then
                Dim con As Control
                ' A copy is walked, as removing from the collection itself skips every other child.
                For Each con In New ArrayList(ParentControl.Controls)
                    ParentControl.Controls.Remove(con)
                    con.Dispose()
                Next
            End If

            ParentControl.Controls.Add(ChangeControl)
            ChangeControl.Dock = DockStyle.Fill
            ChangeControl.BringToFront()

            ' The title is matched without regard to case; any other title leaves mnuItem1 as it
            ' was.
            With CType(ParentControl, frmMain)
                .Text = Title
                Select Case Title.ToUpper()
                    Case "LOGIN"
                        .mnuItem1.Text = ""
                        .mnuItem2.Text = ""
                        .mnuItem1.Enabled = False
                    Case "MAIN MENU"
                        .mnuItem1.Text = "Tools"
                        .mnuItem2.Text = "Exit"
                        .mnuItem1.Enabled = True
                    Case Else
                        .mnuItem2.Text = "Main Menu"
                End Select
            End With
        Catch ex As Exception
            ' Any failure is swallowed here, including a parent that is not frmMain, and the new
            ' child stays added.
            Cursor.Current = Cursors.Default
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Public Shared Sub SetFormCenterPosition(ByVal ParentControl As Control, ByVal con As Control)
        Dim WidthX As Integer = ParentControl.Width
        Dim HeightX As Integer = ParentControl.Height
        ' Left is half the parent width minus half the control width, and top is half the parent
        ' height less 100. For example, a 240x320 parent and a 200-wide control give (20, 60).
        con.Location = New System.Drawing.Point(CType(WidthX - (WidthX / 2) - (con.Width / 2), Integer), CType(HeightX - (HeightX / 2) - 100, Integer))
    End Sub

End Class
