''' <summary>
''' Shows a menu of receipt types. Each button click builds a new form and passes it, with a
''' caption, to clsControlManager.SetChildChangeControls together with this control's parent.
''' </summary>
Public Class frmP01000

    Private Sub btnCkd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCkd.Click


        ' A new form instance is built on each click rather than reused. Me.Parent is passed, so
        ' this control must already sit inside a container.
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01010, "CKD Receipt")

    End Sub

    Private Sub btnMaterials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMaterials.Click

        ' The same form class, frmP01020, serves four buttons. The two-letter string given to its
        ' constructor is the only thing that differs between them.
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01020("MI"), "Materials Receipt")

    End Sub

    Private Sub btnReSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReSales.Click

        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01020("SI"), "Re sales Receipt")

    End Sub

    Private Sub btnDepartment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDepartment.Click

        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01020("DI"), "Department Receipt")

    End Sub

    Private Sub btnExternal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExternal.Click

        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01020("EI"), "External Proc Receipt")

    End Sub

    Private Sub btnWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWarehouse.Click

        ' Warehouse, like CKD, uses its own form class and passes no code.
        clsControlManager.SetChildChangeControls(Me.Parent, New frmP01060, "Warehouse Receipt")

    End Sub

End Class
