<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP01060
    Inherits GALSAVIA.ScanBase

    'Form は Dispose をオーバーライドして、コンポーネント一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コードエディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[A000|001000] 89430-2L000WK")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[A001|000600] 87123-2RLOOA")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[A001|000500] 3021560020100607-008016")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[A002|000200] 89430-2L000WK")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[A002|000300] 87123-2RLOOA")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP01060))
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnInit = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlSub = New System.Windows.Forms.Panel
        Me.cboPartNo = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkCarton = New System.Windows.Forms.CheckBox
        Me.lblState = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.txtCarton = New System.Windows.Forms.TextBox
        Me.lblPart = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pnlMain.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlSub.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.cboType)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.btnDelete)
        Me.pnlMain.Controls.Add(Me.btnAdd)
        Me.pnlMain.Controls.Add(Me.treeViewList)
        Me.pnlMain.Controls.Add(Me.cboLocation)
        Me.pnlMain.Controls.Add(Me.Label3)
        Me.pnlMain.Controls.Add(Me.btnInit)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(242, 271)
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboType.Location = New System.Drawing.Point(183, 9)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(48, 22)
        Me.cboType.TabIndex = 166
        Me.cboType.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblMsg)
        Me.Panel3.Location = New System.Drawing.Point(9, 213)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(222, 20)
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(1, 2)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(218, 16)
        Me.lblMsg.Text = "Success : 89430-2L000WK "
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDelete.Location = New System.Drawing.Point(169, 237)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(62, 22)
        Me.btnDelete.TabIndex = 135
        Me.btnDelete.Text = "Delete"
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd.Location = New System.Drawing.Point(102, 237)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(62, 22)
        Me.btnAdd.TabIndex = 134
        Me.btnAdd.Text = "Manual"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Location = New System.Drawing.Point(9, 37)
        Me.treeViewList.Name = "treeViewList"
        TreeNode1.Text = "[A000|001000] 89430-2L000WK"
        TreeNode2.Text = "[A001|000600] 87123-2RLOOA"
        TreeNode4.Text = "[A002|000200] 89430-2L000WK"
        TreeNode5.Text = "[A002|000300] 87123-2RLOOA"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5})
        TreeNode3.Text = "[A001|000500] 3021560020100607-008016"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.treeViewList.Size = New System.Drawing.Size(222, 173)
        Me.treeViewList.TabIndex = 133
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(61, 9)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(170, 22)
        Me.cboLocation.TabIndex = 132
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(7, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 19)
        Me.Label3.Text = "Location"
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(9, 237)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(62, 22)
        Me.btnInit.TabIndex = 131
        Me.btnInit.Text = "S.Clean"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(241, 271)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlSub
        '
        Me.pnlSub.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlSub.Controls.Add(Me.cboPartNo)
        Me.pnlSub.Controls.Add(Me.btnSave)
        Me.pnlSub.Controls.Add(Me.chkCarton)
        Me.pnlSub.Controls.Add(Me.lblState)
        Me.pnlSub.Controls.Add(Me.btnClose)
        Me.pnlSub.Controls.Add(Me.txtQty)
        Me.pnlSub.Controls.Add(Me.lblQty)
        Me.pnlSub.Controls.Add(Me.txtCarton)
        Me.pnlSub.Controls.Add(Me.lblPart)
        Me.pnlSub.Controls.Add(Me.PictureBox2)
        Me.pnlSub.Location = New System.Drawing.Point(244, 78)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(221, 117)
        '
        'cboPartNo
        '
        Me.cboPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboPartNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboPartNo.Location = New System.Drawing.Point(51, 33)
        Me.cboPartNo.Name = "cboPartNo"
        Me.cboPartNo.Size = New System.Drawing.Size(162, 22)
        Me.cboPartNo.TabIndex = 176
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(83, 88)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 21)
        Me.btnSave.TabIndex = 26
        Me.btnSave.Text = "Save"
        '
        'chkCarton
        '
        Me.chkCarton.BackColor = System.Drawing.Color.White
        Me.chkCarton.Location = New System.Drawing.Point(7, 89)
        Me.chkCarton.Name = "chkCarton"
        Me.chkCarton.Size = New System.Drawing.Size(70, 20)
        Me.chkCarton.TabIndex = 21
        Me.chkCarton.Text = "Carton"
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblState.ForeColor = System.Drawing.Color.White
        Me.lblState.Location = New System.Drawing.Point(54, 4)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(151, 17)
        Me.lblState.Text = "Manual"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(147, 88)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 21)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        '
        'txtQty
        '
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtQty.Location = New System.Drawing.Point(51, 61)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(162, 21)
        Me.txtQty.TabIndex = 15
        '
        'lblQty
        '
        Me.lblQty.BackColor = System.Drawing.Color.White
        Me.lblQty.Location = New System.Drawing.Point(16, 63)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(64, 19)
        Me.lblQty.Text = "Qty"
        '
        'txtCarton
        '
        Me.txtCarton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCarton.Location = New System.Drawing.Point(51, 34)
        Me.txtCarton.Name = "txtCarton"
        Me.txtCarton.Size = New System.Drawing.Size(162, 21)
        Me.txtCarton.TabIndex = 7
        '
        'lblPart
        '
        Me.lblPart.BackColor = System.Drawing.Color.White
        Me.lblPart.Location = New System.Drawing.Point(5, 36)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(60, 19)
        Me.lblPart.Text = "Part No"
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(221, 117)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'frmP01060
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlSub)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "frmP01060"
        Me.Size = New System.Drawing.Size(468, 271)
        Me.pnlMain.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlSub.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents pnlSub As System.Windows.Forms.Panel
    Friend WithEvents cboPartNo As System.Windows.Forms.ComboBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkCarton As System.Windows.Forms.CheckBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtCarton As System.Windows.Forms.TextBox
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox

End Class
