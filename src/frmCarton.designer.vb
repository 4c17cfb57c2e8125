<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarton
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarton))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[M][A001|001000] 89430-2L000WK")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[M][A001|001000] 89430-2L000WK")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[M][A001|001000] 89430-2L000WK")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[12-01-2010][000300] 87123-2RLOOA")
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txtCartonbox = New System.Windows.Forms.TextBox
        Me.btnDisassem = New System.Windows.Forms.Button
        Me.btnInit = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = " "
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Close"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 268)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 19)
        Me.Label1.Text = "Carton Box disassemble"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(8, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(225, 31)
        '
        'txtCartonbox
        '
        Me.txtCartonbox.BackColor = System.Drawing.Color.Yellow
        Me.txtCartonbox.Location = New System.Drawing.Point(8, 44)
        Me.txtCartonbox.Name = "txtCartonbox"
        Me.txtCartonbox.Size = New System.Drawing.Size(167, 21)
        Me.txtCartonbox.TabIndex = 16
        Me.txtCartonbox.Text = "1231231231231231231231-"
        '
        'btnDisassem
        '
        Me.btnDisassem.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDisassem.Location = New System.Drawing.Point(156, 235)
        Me.btnDisassem.Name = "btnDisassem"
        Me.btnDisassem.Size = New System.Drawing.Size(77, 22)
        Me.btnDisassem.TabIndex = 130
        Me.btnDisassem.Text = "Disassemble"
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(9, 235)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(52, 22)
        Me.btnInit.TabIndex = 129
        Me.btnInit.Text = "S.Clean"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSearch.Location = New System.Drawing.Point(181, 44)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(52, 21)
        Me.btnSearch.TabIndex = 134
        Me.btnSearch.Text = "Search"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Location = New System.Drawing.Point(8, 72)
        Me.treeViewList.Name = "treeViewList"
        TreeNode1.Text = "[M][A001|001000] 89430-2L000WK"
        TreeNode2.Text = "[M][A001|001000] 89430-2L000WK"
        TreeNode3.Text = "[12-01-2010][000300] 87123-2RLOOA"
        TreeNode4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        TreeNode4.Text = "[M][A001|001000] 89430-2L000WK"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Me.treeViewList.ShowRootLines = False
        Me.treeViewList.Size = New System.Drawing.Size(225, 157)
        Me.treeViewList.TabIndex = 163
        '
        'frmCarton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.ControlBox = False
        Me.Controls.Add(Me.treeViewList)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnDisassem)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.txtCartonbox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmCarton"
        Me.Text = "Disassemble"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtCartonbox As System.Windows.Forms.TextBox
    Friend WithEvents btnDisassem As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
End Class
