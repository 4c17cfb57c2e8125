<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP03010
    Inherits GALSAVIA.ScanBase

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP03010))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[10-12-10|000100] 89430-2L000WK")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[10-12-10|000001] 87123-2RLOOA")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[21-12-2010] 600")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[10-12-10|000001] 3021560020100607-008016")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000300] 87123-2RLOOA")
        Me.btnInit = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnMove = New System.Windows.Forms.Button
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cboMoveLoc = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMoveQty = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(8, 237)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(62, 22)
        Me.btnInit.TabIndex = 106
        Me.btnInit.Text = "S.Clean"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(241, 270)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 19)
        Me.Label3.Text = "Location"
        '
        'btnMove
        '
        Me.btnMove.BackColor = System.Drawing.Color.SteelBlue
        Me.btnMove.Location = New System.Drawing.Point(167, 237)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(62, 22)
        Me.btnMove.TabIndex = 104
        Me.btnMove.Text = "Move"
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(63, 8)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(114, 22)
        Me.cboLocation.TabIndex = 119
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(179, 8)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(54, 21)
        Me.btnSearch.TabIndex = 138
        Me.btnSearch.Text = "Search"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Indent = 17
        Me.treeViewList.Location = New System.Drawing.Point(10, 37)
        Me.treeViewList.Name = "treeViewList"
        TreeNode1.Text = "[10-12-10|000100] 89430-2L000WK"
        TreeNode3.Text = "[21-12-2010] 600"
        TreeNode2.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3})
        TreeNode2.Text = "[10-12-10|000001] 87123-2RLOOA"
        TreeNode4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        TreeNode5.Text = "[000300] 87123-2RLOOA"
        TreeNode4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5})
        TreeNode4.Text = "[10-12-10|000001] 3021560020100607-008016"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode4})
        Me.treeViewList.Size = New System.Drawing.Size(222, 140)
        Me.treeViewList.TabIndex = 133
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel1.Controls.Add(Me.cboMoveLoc)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtMoveQty)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Location = New System.Drawing.Point(10, 179)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(222, 54)
        '
        'cboMoveLoc
        '
        Me.cboMoveLoc.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboMoveLoc.Location = New System.Drawing.Point(95, 27)
        Me.cboMoveLoc.Name = "cboMoveLoc"
        Me.cboMoveLoc.Size = New System.Drawing.Size(124, 22)
        Me.cboMoveLoc.TabIndex = 48
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 19)
        Me.Label2.Text = "Move Location"
        '
        'txtMoveQty
        '
        Me.txtMoveQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMoveQty.Location = New System.Drawing.Point(95, 4)
        Me.txtMoveQty.Name = "txtMoveQty"
        Me.txtMoveQty.Size = New System.Drawing.Size(124, 21)
        Me.txtMoveQty.TabIndex = 15
        Me.txtMoveQty.Text = "500"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 19)
        Me.Label6.Text = "Move Qty"
        '
        'frmP03010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.treeViewList)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.cboLocation)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnMove)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmP03010"
        Me.Size = New System.Drawing.Size(241, 270)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboMoveLoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMoveQty As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
