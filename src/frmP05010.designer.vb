<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP05010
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP05010))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[10-12-10|001000] 89430-2L000WK")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[21-12-10|000600] 87123-2RLOOA")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[20-01-10|000500] 3021560020100607-008016")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000300] 87123-2RLOOA")
        Me.btnHold = New System.Windows.Forms.Button
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.btnInit = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'btnHold
        '
        Me.btnHold.BackColor = System.Drawing.Color.SteelBlue
        Me.btnHold.Location = New System.Drawing.Point(101, 238)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Size = New System.Drawing.Size(62, 22)
        Me.btnHold.TabIndex = 133
        Me.btnHold.Text = "Hold"
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(63, 10)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(113, 22)
        Me.cboLocation.TabIndex = 132
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(9, 238)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(62, 22)
        Me.btnInit.TabIndex = 130
        Me.btnInit.Text = "S.Clean"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 19)
        Me.Label3.Text = "Location"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 270)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(182, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(50, 21)
        Me.btnSearch.TabIndex = 137
        Me.btnSearch.Text = "Search"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.SteelBlue
        Me.btnCancel.Location = New System.Drawing.Point(169, 238)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(62, 22)
        Me.btnCancel.TabIndex = 140
        Me.btnCancel.Text = "Cancel"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Location = New System.Drawing.Point(9, 37)
        Me.treeViewList.Name = "treeViewList"
        TreeNode1.Text = "[10-12-10|001000] 89430-2L000WK"
        TreeNode5.Text = "[21-12-10|000600] 87123-2RLOOA"
        TreeNode4.Text = "[000300] 87123-2RLOOA"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        TreeNode3.Text = "[20-01-10|000500] 3021560020100607-008016"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode5, TreeNode3})
        Me.treeViewList.Size = New System.Drawing.Size(222, 195)
        Me.treeViewList.TabIndex = 142
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboType.Location = New System.Drawing.Point(139, 10)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(38, 22)
        Me.cboType.TabIndex = 169
        Me.cboType.Visible = False
        '
        'frmP05010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.treeViewList)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.btnHold)
        Me.Controls.Add(Me.cboLocation)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmP05010"
        Me.Size = New System.Drawing.Size(240, 270)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHold As System.Windows.Forms.Button
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents cboType As System.Windows.Forms.ComboBox

End Class
