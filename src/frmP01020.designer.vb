<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP01020
    Inherits ScanBase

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP01020))
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[001000/000100] 89430-2L000WK")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000500] LOCATION-1")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000500] LOCATION-2")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000600/000600] 87123-2RLOOA")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[600] LOCATION-11")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000500/000500] 82123-223KAD")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000200] LOCATION-4")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000300] LOCATION-5")
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnChange = New System.Windows.Forms.Button
        Me.btnInit = New System.Windows.Forms.Button
        Me.cboInvoice = New System.Windows.Forms.ComboBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblMsg = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlSub = New System.Windows.Forms.Panel
        Me.chkCarton = New System.Windows.Forms.CheckBox
        Me.lblState = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.txtPartNo = New System.Windows.Forms.TextBox
        Me.lblPart = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Panel3.SuspendLayout()
        Me.pnlSub.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(242, 267)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.Color.SteelBlue
        Me.btnChange.Location = New System.Drawing.Point(84, 239)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(58, 21)
        Me.btnChange.TabIndex = 57
        Me.btnChange.Text = "Change"
        '
        'btnInit
        '
        Me.btnInit.BackColor = System.Drawing.Color.SteelBlue
        Me.btnInit.Location = New System.Drawing.Point(8, 239)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(58, 21)
        Me.btnInit.TabIndex = 56
        Me.btnInit.Text = "S.Clean"
        '
        'cboInvoice
        '
        Me.cboInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cboInvoice.Location = New System.Drawing.Point(10, 11)
        Me.cboInvoice.Name = "cboInvoice"
        Me.cboInvoice.Size = New System.Drawing.Size(171, 22)
        Me.cboInvoice.TabIndex = 54
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(148, 88)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(58, 21)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(84, 88)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 21)
        Me.btnSave.TabIndex = 16
        Me.btnSave.Text = "Save"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Indent = 17
        Me.treeViewList.Location = New System.Drawing.Point(9, 60)
        Me.treeViewList.Name = "treeViewList"
        TreeNode10.Text = "[000500] LOCATION-1"
        TreeNode11.Text = "[000500] LOCATION-2"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11})
        TreeNode3.Text = "[001000/000100] 89430-2L000WK"
        TreeNode12.Text = "[600] LOCATION-11"
        TreeNode4.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode12})
        TreeNode4.Text = "[000600/000600] 87123-2RLOOA"
        TreeNode8.Text = "[000200] LOCATION-4"
        TreeNode9.Text = "[000300] LOCATION-5"
        TreeNode5.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9})
        TreeNode5.Text = "[000500/000500] 82123-223KAD"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4, TreeNode5})
        Me.treeViewList.Size = New System.Drawing.Size(222, 149)
        Me.treeViewList.TabIndex = 65
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDelete.Location = New System.Drawing.Point(192, 239)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(39, 21)
        Me.btnDelete.TabIndex = 66
        Me.btnDelete.Text = "Del"
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.SteelBlue
        Me.btnAdd.Location = New System.Drawing.Point(148, 239)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(38, 21)
        Me.btnAdd.TabIndex = 67
        Me.btnAdd.Text = "Add"
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(4, 2)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(215, 16)
        Me.lblMsg.Text = "S : [L001|5000] SPRC440E-00811753400"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSearch.Location = New System.Drawing.Point(183, 11)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(48, 21)
        Me.btnSearch.TabIndex = 74
        Me.btnSearch.Text = "Search"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblMsg)
        Me.Panel3.Location = New System.Drawing.Point(6, 214)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(230, 20)
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(68, 35)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(163, 22)
        Me.cboLocation.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 19)
        Me.Label1.Text = "Location"
        '
        'pnlSub
        '
        Me.pnlSub.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pnlSub.Controls.Add(Me.chkCarton)
        Me.pnlSub.Controls.Add(Me.lblState)
        Me.pnlSub.Controls.Add(Me.txtQty)
        Me.pnlSub.Controls.Add(Me.lblQty)
        Me.pnlSub.Controls.Add(Me.btnClose)
        Me.pnlSub.Controls.Add(Me.btnSave)
        Me.pnlSub.Controls.Add(Me.txtPartNo)
        Me.pnlSub.Controls.Add(Me.lblPart)
        Me.pnlSub.Controls.Add(Me.PictureBox2)
        Me.pnlSub.Location = New System.Drawing.Point(248, 77)
        Me.pnlSub.Name = "pnlSub"
        Me.pnlSub.Size = New System.Drawing.Size(213, 117)
        '
        'chkCarton
        '
        Me.chkCarton.BackColor = System.Drawing.Color.White
        Me.chkCarton.Location = New System.Drawing.Point(8, 89)
        Me.chkCarton.Name = "chkCarton"
        Me.chkCarton.Size = New System.Drawing.Size(70, 20)
        Me.chkCarton.TabIndex = 22
        Me.chkCarton.Text = "Carton"
        '
        'lblState
        '
        Me.lblState.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblState.ForeColor = System.Drawing.Color.White
        Me.lblState.Location = New System.Drawing.Point(49, 4)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(124, 17)
        Me.lblState.Text = "Manual Issue"
        Me.lblState.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtQty
        '
        Me.txtQty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtQty.Location = New System.Drawing.Point(61, 61)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(145, 21)
        Me.txtQty.TabIndex = 15
        '
        'lblQty
        '
        Me.lblQty.BackColor = System.Drawing.Color.White
        Me.lblQty.Location = New System.Drawing.Point(7, 64)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(64, 19)
        Me.lblQty.Text = "Quantity"
        '
        'txtPartNo
        '
        Me.txtPartNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPartNo.Location = New System.Drawing.Point(61, 34)
        Me.txtPartNo.Name = "txtPartNo"
        Me.txtPartNo.Size = New System.Drawing.Size(145, 21)
        Me.txtPartNo.TabIndex = 7
        '
        'lblPart
        '
        Me.lblPart.BackColor = System.Drawing.Color.White
        Me.lblPart.Location = New System.Drawing.Point(7, 36)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(67, 19)
        Me.lblPart.Text = "Part No."
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(213, 117)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.cboType)
        Me.pnlMain.Controls.Add(Me.cboLocation)
        Me.pnlMain.Controls.Add(Me.cboInvoice)
        Me.pnlMain.Controls.Add(Me.btnInit)
        Me.pnlMain.Controls.Add(Me.Label9)
        Me.pnlMain.Controls.Add(Me.btnChange)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.treeViewList)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.btnDelete)
        Me.pnlMain.Controls.Add(Me.btnSearch)
        Me.pnlMain.Controls.Add(Me.btnAdd)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(242, 267)
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.Orange
        Me.cboType.Location = New System.Drawing.Point(183, 35)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(48, 22)
        Me.cboType.TabIndex = 165
        Me.cboType.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(10, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 19)
        Me.Label9.Text = "Invoice"
        '
        'frmP01020
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlSub)
        Me.Name = "frmP01020"
        Me.Size = New System.Drawing.Size(467, 270)
        Me.Panel3.ResumeLayout(False)
        Me.pnlSub.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents cboInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlSub As System.Windows.Forms.Panel
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtPartNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents chkCarton As System.Windows.Forms.CheckBox
End Class
