' Serves as the main menu, shown inside frmMain. Each button swaps the host's displayed content
' for a new screen by passing Parent, the hosting control, to
' clsControlManager.SetChildChangeControls together with a title for that screen. No state is kept
' between clicks, so every press builds a fresh screen instance. The exit handler has no Handles
' clause, so nothing in this class connects it to an event.
Imports System.Windows.Forms

Public Class frmMainMenu

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Application.Exit()
    End Sub

    Private Sub btnReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceipt.Click
        ' Parent is the host that holds this menu, so this menu itself is replaced rather than
        ' nested.
        clsControlManager.SetChildChangeControls(Parent, New frmP01000, "Receipt SubMenu")
    End Sub

    Private Sub btnIssue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIssue.Click
        clsControlManager.SetChildChangeControls(Parent, New frmP02000, "Issuet SubMenu")
    End Sub

    Private Sub btnLocationMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocationMove.Click
        clsControlManager.SetChildChangeControls(Parent, New frmP03010, "Location Move")
    End Sub

    Private Sub btnPartChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartChange.Click
        clsControlManager.SetChildChangeControls(Parent, New frmP04010, "PartNo.Change")
    End Sub

    Private Sub btnDefect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefect.Click
        clsControlManager.SetChildChangeControls(Parent, New frmP05010, "Defact Hold")
    End Sub

    Private Sub btnInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInventory.Click
        clsControlManager.SetChildChangeControls(Parent, New frmP06010, "Inventory")
    End Sub
End Class
