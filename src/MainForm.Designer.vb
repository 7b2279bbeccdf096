Partial Class MainForm
   Inherits System.Windows.Forms.Form
   
   ''' <summary>
   ''' Designer variable used to keep track of non-visual components.
   ''' </summary>
   Private components As System.ComponentModel.IContainer
   
   ''' <summary>
   ''' Disposes resources used by the form.
   ''' </summary>
   ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      If disposing Then
         If components IsNot Nothing Then
            components.Dispose()
         End If
      End If
      MyBase.Dispose(disposing)
   End Sub
   
   
   Private Sub InitializeComponent()
         Me.btnUp = New System.Windows.Forms.Button()
         Me.btnDown = New System.Windows.Forms.Button()
         Me.btnRemove = New System.Windows.Forms.Button()
         Me.btnAdd = New System.Windows.Forms.Button()
         Me.label5 = New System.Windows.Forms.Label()
         Me.panel1 = New System.Windows.Forms.Panel()
         Me.btnJoin = New System.Windows.Forms.Button()
         Me.groupBox1 = New System.Windows.Forms.GroupBox()
         Me.label9 = New System.Windows.Forms.Label()
         Me.btnFeed = New System.Windows.Forms.Button()
         Me.txFeed = New System.Windows.Forms.TextBox()
         Me.lblPos = New System.Windows.Forms.Label()
         Me.lblSize = New System.Windows.Forms.Label()
         Me.label2 = New System.Windows.Forms.Label()
         Me.label4 = New System.Windows.Forms.Label()
         Me.label1 = New System.Windows.Forms.Label()
         Me.groupBox3 = New System.Windows.Forms.GroupBox()
         Me.rdPrefix = New System.Windows.Forms.RadioButton()
         Me.rdOverwrite = New System.Windows.Forms.RadioButton()
         Me.txPrefix = New System.Windows.Forms.TextBox()
         Me.label11 = New System.Windows.Forms.Label()
         Me.label12 = New System.Windows.Forms.Label()
         Me.btnMove = New System.Windows.Forms.Button()
         Me.label13 = New System.Windows.Forms.Label()
         Me.label14 = New System.Windows.Forms.Label()
         Me.txMoveY = New System.Windows.Forms.TextBox()
         Me.txMoveX = New System.Windows.Forms.TextBox()
         Me.groupBox6 = New System.Windows.Forms.GroupBox()
         Me.btnTile = New System.Windows.Forms.Button()
         Me.label8 = New System.Windows.Forms.Label()
         Me.label6 = New System.Windows.Forms.Label()
         Me.label15 = New System.Windows.Forms.Label()
         Me.txTileY = New System.Windows.Forms.TextBox()
         Me.txTileX = New System.Windows.Forms.TextBox()
         Me.lstHidden = New System.Windows.Forms.ListBox()
         Me.openFileDialog = New System.Windows.Forms.OpenFileDialog()
         Me.saveFileDialog = New System.Windows.Forms.SaveFileDialog()
         Me.lstGcode = New System.Windows.Forms.CheckedListBox()
         Me.pictureBox1 = New System.Windows.Forms.PictureBox()
         Me.groupBox2 = New System.Windows.Forms.GroupBox()
         Me.groupBox4 = New System.Windows.Forms.GroupBox()
         Me.rdRPrefix = New System.Windows.Forms.RadioButton()
         Me.rdROverwrite = New System.Windows.Forms.RadioButton()
         Me.txRPrefix = New System.Windows.Forms.TextBox()
         Me.btnRotate = New System.Windows.Forms.Button()
         Me.panel1.SuspendLayout
         Me.groupBox1.SuspendLayout
         Me.groupBox3.SuspendLayout
         Me.groupBox6.SuspendLayout
         CType(Me.pictureBox1,System.ComponentModel.ISupportInitialize).BeginInit
         Me.groupBox2.SuspendLayout
         Me.groupBox4.SuspendLayout
         Me.SuspendLayout
         '
         'btnUp
         '
         Me.btnUp.Enabled = false
         Me.btnUp.Location = New System.Drawing.Point(3, 3)
         Me.btnUp.Name = "btnUp"
         Me.btnUp.Size = New System.Drawing.Size(50, 24)
         Me.btnUp.TabIndex = 6
         Me.btnUp.Text = "UP"
         Me.btnUp.UseVisualStyleBackColor = true
         AddHandler Me.btnUp.Click, AddressOf Me.BtnUpClick
         '
         'btnDown
         '
         Me.btnDown.Enabled = false
         Me.btnDown.Location = New System.Drawing.Point(3, 33)
         Me.btnDown.Name = "btnDown"
         Me.btnDown.Size = New System.Drawing.Size(50, 24)
         Me.btnDown.TabIndex = 6
         Me.btnDown.Text = "DOWN"
         Me.btnDown.UseVisualStyleBackColor = true
         AddHandler Me.btnDown.Click, AddressOf Me.BtnDownClick
         '
         'btnRemove
         '
         Me.btnRemove.Enabled = false
         Me.btnRemove.Location = New System.Drawing.Point(87, 33)
         Me.btnRemove.Name = "btnRemove"
         Me.btnRemove.Size = New System.Drawing.Size(66, 24)
         Me.btnRemove.TabIndex = 6
         Me.btnRemove.Text = "REMOVE"
         Me.btnRemove.UseVisualStyleBackColor = true
         AddHandler Me.btnRemove.Click, AddressOf Me.BtnRemoveClick
         '
         'btnAdd
         '
         Me.btnAdd.Location = New System.Drawing.Point(87, 3)
         Me.btnAdd.Name = "btnAdd"
         Me.btnAdd.Size = New System.Drawing.Size(66, 24)
         Me.btnAdd.TabIndex = 6
         Me.btnAdd.Text = "ADD"
         Me.btnAdd.UseVisualStyleBackColor = true
         AddHandler Me.btnAdd.Click, AddressOf Me.BtnAddClick
         '
         'label5
         '
         Me.label5.AutoSize = true
         Me.label5.Location = New System.Drawing.Point(12, 0)
         Me.label5.Name = "label5"
         Me.label5.Size = New System.Drawing.Size(91, 12)
         Me.label5.TabIndex = 7
         Me.label5.Text = "G-Code File List"
         '
         'panel1
         '
         Me.panel1.Controls.Add(Me.btnUp)
         Me.panel1.Controls.Add(Me.btnDown)
         Me.panel1.Controls.Add(Me.btnRemove)
         Me.panel1.Controls.Add(Me.btnAdd)
         Me.panel1.Location = New System.Drawing.Point(9, 197)
         Me.panel1.Name = "panel1"
         Me.panel1.Size = New System.Drawing.Size(156, 64)
         Me.panel1.TabIndex = 8
         '
         'btnJoin
         '
         Me.btnJoin.Location = New System.Drawing.Point(6, 16)
         Me.btnJoin.Name = "btnJoin"
         Me.btnJoin.Size = New System.Drawing.Size(66, 24)
         Me.btnJoin.TabIndex = 6
         Me.btnJoin.Text = "Join"
         Me.btnJoin.UseVisualStyleBackColor = true
         AddHandler Me.btnJoin.Click, AddressOf Me.BtnJoinClick
         '
         'groupBox1
         '
         Me.groupBox1.Controls.Add(Me.label9)
         Me.groupBox1.Controls.Add(Me.btnFeed)
         Me.groupBox1.Controls.Add(Me.txFeed)
         Me.groupBox1.Controls.Add(Me.lblPos)
         Me.groupBox1.Controls.Add(Me.lblSize)
         Me.groupBox1.Controls.Add(Me.label2)
         Me.groupBox1.Controls.Add(Me.label4)
         Me.groupBox1.Controls.Add(Me.label1)
         Me.groupBox1.Location = New System.Drawing.Point(12, 276)
         Me.groupBox1.Name = "groupBox1"
         Me.groupBox1.Size = New System.Drawing.Size(388, 86)
         Me.groupBox1.TabIndex = 9
         Me.groupBox1.TabStop = false
         Me.groupBox1.Text = "Properties"
         '
         'label9
         '
         Me.label9.AutoSize = true
         Me.label9.Location = New System.Drawing.Point(13, 58)
         Me.label9.Name = "label9"
         Me.label9.Size = New System.Drawing.Size(64, 12)
         Me.label9.TabIndex = 18
         Me.label9.Text = "Feed Rate :"
         '
         'btnFeed
         '
         Me.btnFeed.Location = New System.Drawing.Point(159, 51)
         Me.btnFeed.Name = "btnFeed"
         Me.btnFeed.Size = New System.Drawing.Size(65, 26)
         Me.btnFeed.TabIndex = 17
         Me.btnFeed.Text = "Update"
         Me.btnFeed.UseVisualStyleBackColor = true
         AddHandler Me.btnFeed.Click, AddressOf Me.BtnFeedClick
         '
         'txFeed
         '
         Me.txFeed.Location = New System.Drawing.Point(77, 55)
         Me.txFeed.Name = "txFeed"
         Me.txFeed.Size = New System.Drawing.Size(73, 19)
         Me.txFeed.TabIndex = 16
         Me.txFeed.Text = "0"
         Me.txFeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'lblPos
         '
         Me.lblPos.AutoSize = true
         Me.lblPos.Location = New System.Drawing.Point(72, 16)
         Me.lblPos.Name = "lblPos"
         Me.lblPos.Size = New System.Drawing.Size(55, 12)
         Me.lblPos.TabIndex = 15
         Me.lblPos.Text = "(0,0)-(0.0)"
         '
         'lblSize
         '
         Me.lblSize.AutoSize = true
         Me.lblSize.Location = New System.Drawing.Point(72, 37)
         Me.lblSize.Name = "lblSize"
         Me.lblSize.Size = New System.Drawing.Size(75, 12)
         Me.lblSize.TabIndex = 15
         Me.lblSize.Text = "0 mm x 0 mm"
         '
         'label2
         '
         Me.label2.AutoSize = true
         Me.label2.Location = New System.Drawing.Point(13, 28)
         Me.label2.Name = "label2"
         Me.label2.Size = New System.Drawing.Size(0, 12)
         Me.label2.TabIndex = 13
         '
         'label4
         '
         Me.label4.AutoSize = true
         Me.label4.Location = New System.Drawing.Point(13, 16)
         Me.label4.Name = "label4"
         Me.label4.Size = New System.Drawing.Size(56, 12)
         Me.label4.TabIndex = 13
         Me.label4.Text = "Position : "
         '
         'label1
         '
         Me.label1.AutoSize = true
         Me.label1.Location = New System.Drawing.Point(13, 37)
         Me.label1.Name = "label1"
         Me.label1.Size = New System.Drawing.Size(32, 12)
         Me.label1.TabIndex = 13
         Me.label1.Text = "Size :"
         '
         'groupBox3
         '
         Me.groupBox3.Controls.Add(Me.rdPrefix)
         Me.groupBox3.Controls.Add(Me.rdOverwrite)
         Me.groupBox3.Controls.Add(Me.txPrefix)
         Me.groupBox3.Controls.Add(Me.label11)
         Me.groupBox3.Controls.Add(Me.label12)
         Me.groupBox3.Controls.Add(Me.btnMove)
         Me.groupBox3.Controls.Add(Me.label13)
         Me.groupBox3.Controls.Add(Me.label14)
         Me.groupBox3.Controls.Add(Me.txMoveY)
         Me.groupBox3.Controls.Add(Me.txMoveX)
         Me.groupBox3.Location = New System.Drawing.Point(171, 0)
         Me.groupBox3.Name = "groupBox3"
         Me.groupBox3.Size = New System.Drawing.Size(229, 95)
         Me.groupBox3.TabIndex = 9
         Me.groupBox3.TabStop = false
         Me.groupBox3.Text = "Move"
         '
         'rdPrefix
         '
         Me.rdPrefix.AutoSize = true
         Me.rdPrefix.Checked = true
         Me.rdPrefix.Location = New System.Drawing.Point(91, 68)
         Me.rdPrefix.Name = "rdPrefix"
         Me.rdPrefix.Size = New System.Drawing.Size(77, 16)
         Me.rdPrefix.TabIndex = 17
         Me.rdPrefix.TabStop = true
         Me.rdPrefix.Text = "Add Prefix"
         Me.rdPrefix.UseVisualStyleBackColor = true
         '
         'rdOverwrite
         '
         Me.rdOverwrite.AutoSize = true
         Me.rdOverwrite.Location = New System.Drawing.Point(13, 68)
         Me.rdOverwrite.Name = "rdOverwrite"
         Me.rdOverwrite.Size = New System.Drawing.Size(72, 16)
         Me.rdOverwrite.TabIndex = 17
         Me.rdOverwrite.Text = "Overwrite"
         Me.rdOverwrite.UseVisualStyleBackColor = true
         '
         'txPrefix
         '
         Me.txPrefix.Location = New System.Drawing.Point(174, 66)
         Me.txPrefix.Name = "txPrefix"
         Me.txPrefix.Size = New System.Drawing.Size(48, 19)
         Me.txPrefix.TabIndex = 16
         Me.txPrefix.Text = "M_"
         '
         'label11
         '
         Me.label11.AutoSize = true
         Me.label11.Location = New System.Drawing.Point(94, 41)
         Me.label11.Name = "label11"
         Me.label11.Size = New System.Drawing.Size(23, 12)
         Me.label11.TabIndex = 12
         Me.label11.Text = "mm"
         '
         'label12
         '
         Me.label12.AutoSize = true
         Me.label12.Location = New System.Drawing.Point(94, 16)
         Me.label12.Name = "label12"
         Me.label12.Size = New System.Drawing.Size(23, 12)
         Me.label12.TabIndex = 14
         Me.label12.Text = "mm"
         '
         'btnMove
         '
         Me.btnMove.Location = New System.Drawing.Point(157, 13)
         Me.btnMove.Name = "btnMove"
         Me.btnMove.Size = New System.Drawing.Size(65, 19)
         Me.btnMove.TabIndex = 6
         Me.btnMove.Text = "Move"
         Me.btnMove.UseVisualStyleBackColor = true
         AddHandler Me.btnMove.Click, AddressOf Me.BtnMoveClick
         '
         'label13
         '
         Me.label13.AutoSize = true
         Me.label13.Location = New System.Drawing.Point(13, 41)
         Me.label13.Name = "label13"
         Me.label13.Size = New System.Drawing.Size(12, 12)
         Me.label13.TabIndex = 15
         Me.label13.Text = "Y"
         '
         'label14
         '
         Me.label14.AutoSize = true
         Me.label14.Location = New System.Drawing.Point(13, 16)
         Me.label14.Name = "label14"
         Me.label14.Size = New System.Drawing.Size(12, 12)
         Me.label14.TabIndex = 13
         Me.label14.Text = "X"
         '
         'txMoveY
         '
         Me.txMoveY.Location = New System.Drawing.Point(31, 38)
         Me.txMoveY.Name = "txMoveY"
         Me.txMoveY.Size = New System.Drawing.Size(59, 19)
         Me.txMoveY.TabIndex = 10
         Me.txMoveY.Text = "0"
         Me.txMoveY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txMoveX
         '
         Me.txMoveX.Location = New System.Drawing.Point(31, 13)
         Me.txMoveX.Name = "txMoveX"
         Me.txMoveX.Size = New System.Drawing.Size(59, 19)
         Me.txMoveX.TabIndex = 11
         Me.txMoveX.Text = "0"
         Me.txMoveX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'groupBox6
         '
         Me.groupBox6.Controls.Add(Me.btnTile)
         Me.groupBox6.Controls.Add(Me.label8)
         Me.groupBox6.Controls.Add(Me.label6)
         Me.groupBox6.Controls.Add(Me.label15)
         Me.groupBox6.Controls.Add(Me.txTileY)
         Me.groupBox6.Controls.Add(Me.txTileX)
         Me.groupBox6.Location = New System.Drawing.Point(171, 229)
         Me.groupBox6.Name = "groupBox6"
         Me.groupBox6.Size = New System.Drawing.Size(229, 42)
         Me.groupBox6.TabIndex = 9
         Me.groupBox6.TabStop = false
         Me.groupBox6.Text = "Tile"
         '
         'btnTile
         '
         Me.btnTile.Location = New System.Drawing.Point(157, 10)
         Me.btnTile.Name = "btnTile"
         Me.btnTile.Size = New System.Drawing.Size(65, 24)
         Me.btnTile.TabIndex = 6
         Me.btnTile.Text = "Generate"
         Me.btnTile.UseVisualStyleBackColor = true
         AddHandler Me.btnTile.Click, AddressOf Me.BtnTileClick
         '
         'label8
         '
         Me.label8.AutoSize = true
         Me.label8.Location = New System.Drawing.Point(82, 16)
         Me.label8.Name = "label8"
         Me.label8.Size = New System.Drawing.Size(12, 12)
         Me.label8.TabIndex = 15
         Me.label8.Text = "Y"
         '
         'label6
         '
         Me.label6.AutoSize = true
         Me.label6.Location = New System.Drawing.Point(65, 16)
         Me.label6.Name = "label6"
         Me.label6.Size = New System.Drawing.Size(11, 12)
         Me.label6.TabIndex = 13
         Me.label6.Text = "x"
         '
         'label15
         '
         Me.label15.AutoSize = true
         Me.label15.Location = New System.Drawing.Point(13, 16)
         Me.label15.Name = "label15"
         Me.label15.Size = New System.Drawing.Size(12, 12)
         Me.label15.TabIndex = 13
         Me.label15.Text = "X"
         '
         'txTileY
         '
         Me.txTileY.Location = New System.Drawing.Point(100, 13)
         Me.txTileY.Name = "txTileY"
         Me.txTileY.Size = New System.Drawing.Size(28, 19)
         Me.txTileY.TabIndex = 11
         Me.txTileY.Text = "1"
         Me.txTileY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'txTileX
         '
         Me.txTileX.Location = New System.Drawing.Point(31, 13)
         Me.txTileX.Name = "txTileX"
         Me.txTileX.Size = New System.Drawing.Size(28, 19)
         Me.txTileX.TabIndex = 11
         Me.txTileX.Text = "1"
         Me.txTileX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
         '
         'lstHidden
         '
         Me.lstHidden.FormattingEnabled = true
         Me.lstHidden.ItemHeight = 12
         Me.lstHidden.Location = New System.Drawing.Point(28, 75)
         Me.lstHidden.Name = "lstHidden"
         Me.lstHidden.Size = New System.Drawing.Size(111, 124)
         Me.lstHidden.TabIndex = 5
         Me.lstHidden.Visible = false
         '
         'openFileDialog
         '
         Me.openFileDialog.FileName = "openFileDialog1"
         '
         'lstGcode
         '
         Me.lstGcode.AllowDrop = true
         Me.lstGcode.CheckOnClick = true
         Me.lstGcode.FormattingEnabled = true
         Me.lstGcode.Location = New System.Drawing.Point(9, 15)
         Me.lstGcode.Name = "lstGcode"
         Me.lstGcode.Size = New System.Drawing.Size(156, 172)
         Me.lstGcode.TabIndex = 10
         AddHandler Me.lstGcode.SelectedIndexChanged, AddressOf Me.LstGcodeSelectedIndexChanged
         AddHandler Me.lstGcode.DragDrop, AddressOf Me.LstGcodeDragDrop
         AddHandler Me.lstGcode.DragEnter, AddressOf Me.LstGcodeDragEnter
         '
         'pictureBox1
         '
         Me.pictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
         Me.pictureBox1.Location = New System.Drawing.Point(444, 78)
         Me.pictureBox1.Name = "pictureBox1"
         Me.pictureBox1.Size = New System.Drawing.Size(106, 146)
         Me.pictureBox1.TabIndex = 11
         Me.pictureBox1.TabStop = false
         Me.pictureBox1.Visible = false
         '
         'groupBox2
         '
         Me.groupBox2.Controls.Add(Me.btnJoin)
         Me.groupBox2.Location = New System.Drawing.Point(171, 177)
         Me.groupBox2.Name = "groupBox2"
         Me.groupBox2.Size = New System.Drawing.Size(229, 46)
         Me.groupBox2.TabIndex = 9
         Me.groupBox2.TabStop = false
         Me.groupBox2.Text = "Join"
         '
         'groupBox4
         '
         Me.groupBox4.Controls.Add(Me.rdRPrefix)
         Me.groupBox4.Controls.Add(Me.rdROverwrite)
         Me.groupBox4.Controls.Add(Me.txRPrefix)
         Me.groupBox4.Controls.Add(Me.btnRotate)
         Me.groupBox4.Location = New System.Drawing.Point(171, 101)
         Me.groupBox4.Name = "groupBox4"
         Me.groupBox4.Size = New System.Drawing.Size(229, 70)
         Me.groupBox4.TabIndex = 9
         Me.groupBox4.TabStop = false
         Me.groupBox4.Text = "Rotate"
         '
         'rdRPrefix
         '
         Me.rdRPrefix.AutoSize = true
         Me.rdRPrefix.Checked = true
         Me.rdRPrefix.Location = New System.Drawing.Point(91, 18)
         Me.rdRPrefix.Name = "rdRPrefix"
         Me.rdRPrefix.Size = New System.Drawing.Size(77, 16)
         Me.rdRPrefix.TabIndex = 17
         Me.rdRPrefix.TabStop = true
         Me.rdRPrefix.Text = "Add Prefix"
         Me.rdRPrefix.UseVisualStyleBackColor = true
         '
         'rdROverwrite
         '
         Me.rdROverwrite.AutoSize = true
         Me.rdROverwrite.Location = New System.Drawing.Point(13, 18)
         Me.rdROverwrite.Name = "rdROverwrite"
         Me.rdROverwrite.Size = New System.Drawing.Size(72, 16)
         Me.rdROverwrite.TabIndex = 17
         Me.rdROverwrite.Text = "Overwrite"
         Me.rdROverwrite.UseVisualStyleBackColor = true
         '
         'txRPrefix
         '
         Me.txRPrefix.Location = New System.Drawing.Point(174, 15)
         Me.txRPrefix.Name = "txRPrefix"
         Me.txRPrefix.Size = New System.Drawing.Size(48, 19)
         Me.txRPrefix.TabIndex = 16
         Me.txRPrefix.Text = "R_"
         '
         'btnRotate
         '
         Me.btnRotate.Location = New System.Drawing.Point(157, 40)
         Me.btnRotate.Name = "btnRotate"
         Me.btnRotate.Size = New System.Drawing.Size(65, 22)
         Me.btnRotate.TabIndex = 6
         Me.btnRotate.Text = "Rotate"
         Me.btnRotate.UseVisualStyleBackColor = true
         AddHandler Me.btnRotate.Click, AddressOf Me.BtnRotateClick
         '
         'MainForm
         '
         Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
         Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
         Me.ClientSize = New System.Drawing.Size(408, 374)
         Me.Controls.Add(Me.pictureBox1)
         Me.Controls.Add(Me.lstGcode)
         Me.Controls.Add(Me.groupBox2)
         Me.Controls.Add(Me.groupBox6)
         Me.Controls.Add(Me.groupBox4)
         Me.Controls.Add(Me.groupBox3)
         Me.Controls.Add(Me.groupBox1)
         Me.Controls.Add(Me.panel1)
         Me.Controls.Add(Me.label5)
         Me.Controls.Add(Me.lstHidden)
         Me.MaximizeBox = false
         Me.MaximumSize = New System.Drawing.Size(424, 413)
         Me.MinimumSize = New System.Drawing.Size(424, 413)
         Me.Name = "MainForm"
         Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
         Me.Text = "gcode_tools_win"
         Me.panel1.ResumeLayout(false)
         Me.groupBox1.ResumeLayout(false)
         Me.groupBox1.PerformLayout
         Me.groupBox3.ResumeLayout(false)
         Me.groupBox3.PerformLayout
         Me.groupBox6.ResumeLayout(false)
         Me.groupBox6.PerformLayout
         CType(Me.pictureBox1,System.ComponentModel.ISupportInitialize).EndInit
         Me.groupBox2.ResumeLayout(false)
         Me.groupBox4.ResumeLayout(false)
         Me.groupBox4.PerformLayout
         Me.ResumeLayout(false)
         Me.PerformLayout
   End Sub
   Private groupBox6 As System.Windows.Forms.GroupBox
   Private groupBox4 As System.Windows.Forms.GroupBox
   Private groupBox2 As System.Windows.Forms.GroupBox
   Private pictureBox1 As System.Windows.Forms.PictureBox
   Private lstGcode As System.Windows.Forms.CheckedListBox
   Private txPrefix As System.Windows.Forms.TextBox
   Private rdOverwrite As System.Windows.Forms.RadioButton
   Private rdPrefix As System.Windows.Forms.RadioButton
   Private rdRPrefix As System.Windows.Forms.RadioButton
   Private rdROverwrite As System.Windows.Forms.RadioButton
   Private txRPrefix As System.Windows.Forms.TextBox
   Private saveFileDialog As System.Windows.Forms.SaveFileDialog
   Private openFileDialog As System.Windows.Forms.OpenFileDialog
   Private lstHidden As System.Windows.Forms.ListBox
   Private txTileY As System.Windows.Forms.TextBox
   Private txTileX As System.Windows.Forms.TextBox
   Private label15 As System.Windows.Forms.Label
   Private btnTile As System.Windows.Forms.Button
   Private btnRotate As System.Windows.Forms.Button
   Private btnJoin As System.Windows.Forms.Button
   Private txMoveX As System.Windows.Forms.TextBox
   Private txMoveY As System.Windows.Forms.TextBox
   Private label14 As System.Windows.Forms.Label
   Private label13 As System.Windows.Forms.Label
   Private btnMove As System.Windows.Forms.Button
   Private label12 As System.Windows.Forms.Label
   Private label11 As System.Windows.Forms.Label
   Private groupBox3 As System.Windows.Forms.GroupBox
   Private btnFeed As System.Windows.Forms.Button
   Private lblPos As System.Windows.Forms.Label
   Private txFeed As System.Windows.Forms.TextBox
   Private label9 As System.Windows.Forms.Label
   Private label8 As System.Windows.Forms.Label
   Private label6 As System.Windows.Forms.Label
   Private groupBox1 As System.Windows.Forms.GroupBox
   Private panel1 As System.Windows.Forms.Panel
   Private label5 As System.Windows.Forms.Label
   Private btnAdd As System.Windows.Forms.Button
   Private btnRemove As System.Windows.Forms.Button
   Private btnDown As System.Windows.Forms.Button
   Private btnUp As System.Windows.Forms.Button
   Private label4 As System.Windows.Forms.Label
   Private lblSize As System.Windows.Forms.Label
   Private label2 As System.Windows.Forms.Label
   Private label1 As System.Windows.Forms.Label
End Class
