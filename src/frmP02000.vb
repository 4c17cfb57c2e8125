''' <summary>
''' Turns this form into a menu of issue screens: each button builds a new form and hands it, with a
''' caption, to clsControlManager.SetChildChangeControls to show inside this form's parent. Four
''' buttons open frmP02020 and pass a two-letter code ("MO", "SO", "DO", "EO") that picks the issue
''' type. The warehouse button opens frmP02060 instead, with no code.
''' </summary>
Public Class frmP02000

    ''' <summary>
    ''' A new frmP02020 instance is made on every click.
    ''' </summary>
    Private Sub btnMaterials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterials.Click
        ' Go to Issue Screen
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP02020("MO"), "Materials Issue")
    End Sub

    Private Sub btnReSales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResales.Click
        ' Go to Issue Screen
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP02020("SO"), "Re sales Issue")
    End Sub

    Private Sub btnDepartment_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDepartment.Click
        ' Go to Issue Screen
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP02020("DO"), "Department Issue")
    End Sub

    Private Sub btnExternal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExternal.Click
        ' Go to Issue Screen
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP02020("EO"), "External Proc Issue")
    End Sub

    ''' <summary>
    ''' frmP02060 takes no code argument.
    ''' </summary>
    Private Sub btnWarehouse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click
        ' Go to Issue Screen
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP02060(), "Warehouse Issue")
    End Sub
End Class
