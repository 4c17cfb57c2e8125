<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmP06010
    Inherits ScanBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmP06010))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[001000] 89430-2L000WK")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000600] 87123-2RLOOA")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000500] 3021560020100607-008016")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("[000300] 87123-2RLOOA")
        Me.pnlSub = New System.Windows.Forms.Panel
        Me.cboPartNo = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkCarton = New System.Windows.Forms.CheckBox
        Me.lblState = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.lblPart = New System.Windows.Forms.Label
        Me.txtCarton = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.btnConfirm = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblMsg = New System.Windows.Forms.Label
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.btnDelete = New System.Windows.Forms.Button
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnSearch = New System.Windows.Forms.Button
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.dtpActDate = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.treeViewList = New System.Windows.Forms.TreeView
        Me.btnManual = New System.Windows.Forms.Button
        Me.btnReset = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlSub.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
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
        Me.pnlSub.Controls.Add(Me.lblPart)
        Me.pnlSub.Controls.Add(Me.txtCarton)
        Me.pnlSub.Controls.Add(Me.PictureBox2)
        Me.pnlSub.Location = New System.Drawing.Point(247, 81)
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
        Me.cboPartNo.Text = "ADFA1231231231231110"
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
        'lblPart
        '
        Me.lblPart.BackColor = System.Drawing.Color.White
        Me.lblPart.Location = New System.Drawing.Point(5, 36)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(60, 19)
        Me.lblPart.Text = "Part No"
        '
        'txtCarton
        '
        Me.txtCarton.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCarton.Location = New System.Drawing.Point(51, 33)
        Me.txtCarton.Name = "txtCarton"
        Me.txtCarton.Size = New System.Drawing.Size(162, 21)
        Me.txtCarton.TabIndex = 7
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
        'btnConfirm
        '
        Me.btnConfirm.BackColor = System.Drawing.Color.SteelBlue
        Me.btnConfirm.Location = New System.Drawing.Point(67, 238)
        Me.btnConfirm.Name = "btnConfirm"
        Me.btnConfirm.Size = New System.Drawing.Size(62, 22)
        Me.btnConfirm.TabIndex = 16
        Me.btnConfirm.Text = "Confirm"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.lblMsg)
        Me.Panel3.Location = New System.Drawing.Point(9, 216)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(222, 20)
        '
        'lblMsg
        '
        Me.lblMsg.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(1, 3)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(218, 16)
        Me.lblMsg.Text = "Success : 89430-2L000WK "
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnDelete)
        Me.pnlMain.Controls.Add(Me.cboLocation)
        Me.pnlMain.Controls.Add(Me.Label4)
        Me.pnlMain.Controls.Add(Me.btnConfirm)
        Me.pnlMain.Controls.Add(Me.btnSearch)
        Me.pnlMain.Controls.Add(Me.cboType)
        Me.pnlMain.Controls.Add(Me.Panel3)
        Me.pnlMain.Controls.Add(Me.dtpActDate)
        Me.pnlMain.Controls.Add(Me.Label5)
        Me.pnlMain.Controls.Add(Me.treeViewList)
        Me.pnlMain.Controls.Add(Me.btnManual)
        Me.pnlMain.Controls.Add(Me.btnReset)
        Me.pnlMain.Controls.Add(Me.PictureBox1)
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(241, 270)
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.SteelBlue
        Me.btnDelete.Location = New System.Drawing.Point(185, 238)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(44, 22)
        Me.btnDelete.TabIndex = 177
        Me.btnDelete.Text = "Del"
        '
        'cboLocation
        '
        Me.cboLocation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cboLocation.Location = New System.Drawing.Point(62, 34)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(111, 22)
        Me.cboLocation.TabIndex = 175
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(7, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 19)
        Me.Label4.Text = "Location"
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSearch.Location = New System.Drawing.Point(179, 10)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(53, 46)
        Me.btnSearch.TabIndex = 161
        Me.btnSearch.Text = "Search"
        '
        'cboType
        '
        Me.cboType.BackColor = System.Drawing.Color.Orange
        Me.cboType.Location = New System.Drawing.Point(179, 8)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(49, 22)
        Me.cboType.TabIndex = 164
        Me.cboType.Visible = False
        '
        'dtpActDate
        '
        Me.dtpActDate.CustomFormat = "dd-MM-yyyy"
        Me.dtpActDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpActDate.Location = New System.Drawing.Point(62, 10)
        Me.dtpActDate.Name = "dtpActDate"
        Me.dtpActDate.Size = New System.Drawing.Size(111, 22)
        Me.dtpActDate.TabIndex = 163
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(9, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 19)
        Me.Label5.Text = "Date"
        '
        'treeViewList
        '
        Me.treeViewList.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.treeViewList.ForeColor = System.Drawing.Color.Black
        Me.treeViewList.Location = New System.Drawing.Point(10, 59)
        Me.treeViewList.Name = "treeViewList"
        TreeNode1.Text = "[001000] 89430-2L000WK"
        TreeNode2.Text = "[000600] 87123-2RLOOA"
        TreeNode4.Text = "[000300] 87123-2RLOOA"
        TreeNode3.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode4})
        TreeNode3.Text = "[000500] 3021560020100607-008016"
        Me.treeViewList.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3})
        Me.treeViewList.Size = New System.Drawing.Size(222, 155)
        Me.treeViewList.TabIndex = 162
        '
        'btnManual
        '
        Me.btnManual.BackColor = System.Drawing.Color.SteelBlue
        Me.btnManual.Location = New System.Drawing.Point(135, 238)
        Me.btnManual.Name = "btnManual"
        Me.btnManual.Size = New System.Drawing.Size(44, 22)
        Me.btnManual.TabIndex = 160
        Me.btnManual.Text = "Add"
        '
        'btnReset
        '
        Me.btnReset.BackColor = System.Drawing.Color.SteelBlue
        Me.btnReset.Location = New System.Drawing.Point(9, 238)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(52, 22)
        Me.btnReset.TabIndex = 158
        Me.btnReset.Text = "Reset"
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
        'frmP06010
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlSub)
        Me.Name = "frmP06010"
        Me.Size = New System.Drawing.Size(471, 270)
        Me.pnlSub.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSub As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnConfirm As System.Windows.Forms.Button
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents txtCarton As System.Windows.Forms.TextBox
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents dtpActDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents treeViewList As System.Windows.Forms.TreeView
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents chkCarton As System.Windows.Forms.CheckBox
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cboPartNo As System.Windows.Forms.ComboBox

End Class
