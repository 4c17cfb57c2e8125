<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP01010
    Inherits ScanBase

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not components Is Nothing Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP01010))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("3021560020100607-008016")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000500] 88311-2R200")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[001500] 89391-1P000")
        Me.Label3 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnInit = New System.Windows.Forms.Button
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.txtCarton = New System.Windows.Forms.TextBox
        Me.lblCartonBoxID = New System.Windows.Forms.Label
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.btnDelete = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(6, 13)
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
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(9, 237)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(62, 22)
        Me.btnInit.TabIndex = 79
        Me.btnInit.Text = "S.Clean"
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(69, 9)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(164, 22)
        Me.cboLocation.TabIndex = 93
        '
        'txtCarton
        '
        Me.txtCarton.Location = New System.Drawing.Point(69, 34)
        Me.txtCarton.MaxLength = 0
        Me.txtCarton.Name = "txtCarton"
        Me.txtCarton.Size = New System.Drawing.Size(164, 21)
        Me.txtCarton.TabIndex = 80
        '
        'lblCartonBoxID
        '
        Me.lblCartonBoxID.BackColor = System.Drawing.Color.White
        Me.lblCartonBoxID.Location = New System.Drawing.Point(6, 36)
        Me.lblCartonBoxID.Name = "lblCartonBoxID"
        Me.lblCartonBoxID.Size = New System.Drawing.Size(68, 19)
        Me.lblCartonBoxID.Text = "Carton Box"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Indent = 17
        Me.treeViewList.Location = New System.Drawing.Point(7, 61)
        Me.treeViewList.Name = "treeViewList"
        TreeNode2.Text = "[000500] 88311-2R200"
        TreeNode3.Text = "[001500] 89391-1P000"
        TreeNode1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3})
        TreeNode1.Text = "3021560020100607-008016"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.treeViewList.Size = New System.Drawing.Size(226, 170)
        Me.treeViewList.TabIndex = 103
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDelete.Location = New System.Drawing.Point(171, 237)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 22)
        Me.btnDelete.TabIndex = 104
        Me.btnDelete.Text = "Delete"
        '
        'frmP01010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.treeViewList)
        Me.Controls.Add(Me.cboLocation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCarton)
        Me.Controls.Add(Me.lblCartonBoxID)
        Me.Controls.Add(Me.btnInit)
        Me.Controls.Add(Me.PictureBox1)
        Me.Name = "frmP01010"
        Me.Size = New System.Drawing.Size(240, 270)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents txtCarton As System.Windows.Forms.TextBox
    Friend WithEvents lblCartonBoxID As System.Windows.Forms.Label
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents btnDelete As System.Windows.Forms.Button

End Class
