<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBuild
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBuild))
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsTitle = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRotate = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ts90CW = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts180cw = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsFlip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsRemoteBG = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsOpen = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnShowHide = New System.Windows.Forms.Button()
        Me.gbClone = New System.Windows.Forms.GroupBox()
        Me.chkBorder = New System.Windows.Forms.CheckBox()
        Me.chkRelative = New System.Windows.Forms.CheckBox()
        Me.gbTransparancy = New System.Windows.Forms.GroupBox()
        Me.tbTransparency = New System.Windows.Forms.TrackBar()
        Me.chkKeepOnTop = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pb = New System.Windows.Forms.PictureBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.tb_pb = New System.Windows.Forms.TrackBar()
        Me.ofd = New System.Windows.Forms.OpenFileDialog()
        Me.sfd = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDragDrop = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gbMode = New System.Windows.Forms.GroupBox()
        Me.rbSC = New System.Windows.Forms.RadioButton()
        Me.rbImg = New System.Windows.Forms.RadioButton()
        Me.gbZoom = New System.Windows.Forms.GroupBox()
        Me.ls = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.ts.SuspendLayout()
        Me.gbClone.SuspendLayout()
        Me.gbTransparancy.SuspendLayout()
        CType(Me.tbTransparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tb_pb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbMode.SuspendLayout()
        Me.gbZoom.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.AllowItemReorder = True
        Me.ts.AllowMerge = False
        Me.ts.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSave, Me.ToolStripSeparator3, Me.tsTitle, Me.ToolStripSeparator1, Me.tsRotate, Me.ToolStripSeparator2, Me.tsRemoteBG, Me.ToolStripSeparator4, Me.tsOpen, Me.ToolStripSeparator5})
        Me.ts.Location = New System.Drawing.Point(0, 273)
        Me.ts.Name = "ts"
        Me.ts.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.ts.Size = New System.Drawing.Size(407, 25)
        Me.ts.Stretch = True
        Me.ts.TabIndex = 11
        Me.ts.Text = "ToolStrip1"
        Me.ToolTip1.SetToolTip(Me.ts, "Hint - reorder tool menu, press ALT key")
        '
        'tsSave
        '
        Me.tsSave.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsSave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tsSave.Image = CType(resources.GetObject("tsSave.Image"), System.Drawing.Image)
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(35, 22)
        Me.tsSave.Text = "Save"
        Me.tsSave.ToolTipText = "Save Image"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsTitle
        '
        Me.tsTitle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsTitle.Image = CType(resources.GetObject("tsTitle.Image"), System.Drawing.Image)
        Me.tsTitle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsTitle.Name = "tsTitle"
        Me.tsTitle.Size = New System.Drawing.Size(34, 22)
        Me.tsTitle.Text = "Title"
        Me.tsTitle.ToolTipText = "Add Clone title"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsRotate
        '
        Me.tsRotate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsRotate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts90CW, Me.ts180cw, Me.tsFlip})
        Me.tsRotate.Image = CType(resources.GetObject("tsRotate.Image"), System.Drawing.Image)
        Me.tsRotate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRotate.Name = "tsRotate"
        Me.tsRotate.Size = New System.Drawing.Size(54, 22)
        Me.tsRotate.Text = "Rotate"
        Me.tsRotate.ToolTipText = "Rotate or mirror image"
        '
        'ts90CW
        '
        Me.ts90CW.Name = "ts90CW"
        Me.ts90CW.Size = New System.Drawing.Size(110, 22)
        Me.ts90CW.Text = "90 cw"
        '
        'ts180cw
        '
        Me.ts180cw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ts180cw.Name = "ts180cw"
        Me.ts180cw.Size = New System.Drawing.Size(110, 22)
        Me.ts180cw.Text = "180 cw"
        '
        'tsFlip
        '
        Me.tsFlip.Name = "tsFlip"
        Me.tsFlip.Size = New System.Drawing.Size(110, 22)
        Me.tsFlip.Text = "Mirror"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsRemoteBG
        '
        Me.tsRemoteBG.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsRemoteBG.Image = CType(resources.GetObject("tsRemoteBG.Image"), System.Drawing.Image)
        Me.tsRemoteBG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRemoteBG.Name = "tsRemoteBG"
        Me.tsRemoteBG.Size = New System.Drawing.Size(44, 22)
        Me.tsRemoteBG.Text = "Shift"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'tsOpen
        '
        Me.tsOpen.BackColor = System.Drawing.Color.LightSteelBlue
        Me.tsOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsOpen.Image = CType(resources.GetObject("tsOpen.Image"), System.Drawing.Image)
        Me.tsOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsOpen.Name = "tsOpen"
        Me.tsOpen.Size = New System.Drawing.Size(40, 22)
        Me.tsOpen.Text = "Open"
        Me.tsOpen.ToolTipText = "Open new image"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btnShowHide
        '
        Me.btnShowHide.AutoSize = True
        Me.btnShowHide.BackColor = System.Drawing.Color.OliveDrab
        Me.btnShowHide.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShowHide.ForeColor = System.Drawing.Color.White
        Me.btnShowHide.Location = New System.Drawing.Point(13, 15)
        Me.btnShowHide.Name = "btnShowHide"
        Me.btnShowHide.Size = New System.Drawing.Size(86, 26)
        Me.btnShowHide.TabIndex = 12
        Me.btnShowHide.Text = "Show Clone"
        Me.ToolTip1.SetToolTip(Me.btnShowHide, "Show Clone")
        Me.btnShowHide.UseVisualStyleBackColor = False
        '
        'gbClone
        '
        Me.gbClone.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbClone.Controls.Add(Me.btnShowHide)
        Me.gbClone.Controls.Add(Me.chkBorder)
        Me.gbClone.Controls.Add(Me.chkRelative)
        Me.gbClone.Controls.Add(Me.gbTransparancy)
        Me.gbClone.Controls.Add(Me.chkKeepOnTop)
        Me.gbClone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbClone.ForeColor = System.Drawing.Color.MediumBlue
        Me.gbClone.Location = New System.Drawing.Point(-1, 1)
        Me.gbClone.Name = "gbClone"
        Me.gbClone.Size = New System.Drawing.Size(186, 81)
        Me.gbClone.TabIndex = 32
        Me.gbClone.TabStop = False
        Me.gbClone.Text = " Clone "
        '
        'chkBorder
        '
        Me.chkBorder.AutoSize = True
        Me.chkBorder.Location = New System.Drawing.Point(111, 55)
        Me.chkBorder.Name = "chkBorder"
        Me.chkBorder.Size = New System.Drawing.Size(57, 17)
        Me.chkBorder.TabIndex = 31
        Me.chkBorder.Text = "Border"
        Me.ToolTip1.SetToolTip(Me.chkBorder, "Borders Clone window")
        Me.chkBorder.UseVisualStyleBackColor = True
        '
        'chkRelative
        '
        Me.chkRelative.AutoSize = True
        Me.chkRelative.Checked = True
        Me.chkRelative.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRelative.Location = New System.Drawing.Point(111, 16)
        Me.chkRelative.Name = "chkRelative"
        Me.chkRelative.Size = New System.Drawing.Size(53, 17)
        Me.chkRelative.TabIndex = 28
        Me.chkRelative.Text = "Move"
        Me.ToolTip1.SetToolTip(Me.chkRelative, "Relative move")
        Me.chkRelative.UseVisualStyleBackColor = True
        '
        'gbTransparancy
        '
        Me.gbTransparancy.Controls.Add(Me.tbTransparency)
        Me.gbTransparancy.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTransparancy.ForeColor = System.Drawing.Color.MediumBlue
        Me.gbTransparancy.Location = New System.Drawing.Point(6, 39)
        Me.gbTransparancy.Name = "gbTransparancy"
        Me.gbTransparancy.Size = New System.Drawing.Size(99, 40)
        Me.gbTransparancy.TabIndex = 26
        Me.gbTransparancy.TabStop = False
        Me.gbTransparancy.Text = " Transparency "
        Me.ToolTip1.SetToolTip(Me.gbTransparancy, "Set transparency of Clone message")
        Me.gbTransparancy.Visible = False
        '
        'tbTransparency
        '
        Me.tbTransparency.AutoSize = False
        Me.tbTransparency.Location = New System.Drawing.Point(6, 17)
        Me.tbTransparency.Maximum = 80
        Me.tbTransparency.Minimum = 1
        Me.tbTransparency.Name = "tbTransparency"
        Me.tbTransparency.Size = New System.Drawing.Size(84, 20)
        Me.tbTransparency.TabIndex = 0
        Me.tbTransparency.TickFrequency = 10
        Me.tbTransparency.Value = 1
        '
        'chkKeepOnTop
        '
        Me.chkKeepOnTop.AutoSize = True
        Me.chkKeepOnTop.Location = New System.Drawing.Point(111, 35)
        Me.chkKeepOnTop.Name = "chkKeepOnTop"
        Me.chkKeepOnTop.Size = New System.Drawing.Size(73, 17)
        Me.chkKeepOnTop.TabIndex = 35
        Me.chkKeepOnTop.Text = "Keep Top"
        Me.ToolTip1.SetToolTip(Me.chkKeepOnTop, "Keep Clone window Topmos")
        Me.chkKeepOnTop.UseVisualStyleBackColor = True
        '
        'pb
        '
        Me.pb.BackColor = System.Drawing.Color.Teal
        Me.pb.Location = New System.Drawing.Point(2, 3)
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(381, 170)
        Me.pb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb.TabIndex = 34
        Me.pb.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pb, "dblClick to remove Clone scroll bars")
        '
        'btnCopy
        '
        Me.btnCopy.BackColor = System.Drawing.Color.OliveDrab
        Me.btnCopy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopy.ForeColor = System.Drawing.Color.White
        Me.btnCopy.Location = New System.Drawing.Point(3, 11)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(54, 43)
        Me.btnCopy.TabIndex = 43
        Me.btnCopy.Text = "Capture Screen"
        Me.ToolTip1.SetToolTip(Me.btnCopy, "Clone screen image")
        Me.btnCopy.UseVisualStyleBackColor = False
        Me.btnCopy.Visible = False
        '
        'tb_pb
        '
        Me.tb_pb.AutoSize = False
        Me.tb_pb.Location = New System.Drawing.Point(4, 14)
        Me.tb_pb.Maximum = 400
        Me.tb_pb.Minimum = 5
        Me.tb_pb.Name = "tb_pb"
        Me.tb_pb.Size = New System.Drawing.Size(120, 20)
        Me.tb_pb.TabIndex = 1
        Me.tb_pb.TickFrequency = 40
        Me.ToolTip1.SetToolTip(Me.tb_pb, "Hint - mouse rt_click to reset zoom")
        Me.tb_pb.Value = 200
        '
        'ofd
        '
        Me.ofd.FileName = "default.rtf"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Controls.Add(Me.lblDragDrop)
        Me.Panel1.Controls.Add(Me.pb)
        Me.Panel1.Location = New System.Drawing.Point(0, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(400, 182)
        Me.Panel1.TabIndex = 36
        '
        'lblDragDrop
        '
        Me.lblDragDrop.AutoSize = True
        Me.lblDragDrop.BackColor = System.Drawing.Color.Teal
        Me.lblDragDrop.Font = New System.Drawing.Font("Garamond", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDragDrop.ForeColor = System.Drawing.Color.Black
        Me.lblDragDrop.Location = New System.Drawing.Point(16, 71)
        Me.lblDragDrop.Name = "lblDragDrop"
        Me.lblDragDrop.Size = New System.Drawing.Size(277, 27)
        Me.lblDragDrop.TabIndex = 35
        Me.lblDragDrop.Text = "Drag && Drop Image Here"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox1.Controls.Add(Me.btnCopy)
        Me.GroupBox1.Location = New System.Drawing.Point(325, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(75, 80)
        Me.GroupBox1.TabIndex = 41
        Me.GroupBox1.TabStop = False
        '
        'gbMode
        '
        Me.gbMode.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbMode.Controls.Add(Me.rbSC)
        Me.gbMode.Controls.Add(Me.rbImg)
        Me.gbMode.ForeColor = System.Drawing.Color.MediumBlue
        Me.gbMode.Location = New System.Drawing.Point(192, 1)
        Me.gbMode.Name = "gbMode"
        Me.gbMode.Size = New System.Drawing.Size(130, 37)
        Me.gbMode.TabIndex = 44
        Me.gbMode.TabStop = False
        Me.gbMode.Text = " Mode "
        '
        'rbSC
        '
        Me.rbSC.AutoSize = True
        Me.rbSC.Location = New System.Drawing.Point(63, 15)
        Me.rbSC.Name = "rbSC"
        Me.rbSC.Size = New System.Drawing.Size(62, 17)
        Me.rbSC.TabIndex = 49
        Me.rbSC.TabStop = True
        Me.rbSC.Text = "Capture"
        Me.rbSC.UseVisualStyleBackColor = True
        '
        'rbImg
        '
        Me.rbImg.AutoSize = True
        Me.rbImg.Checked = True
        Me.rbImg.Location = New System.Drawing.Point(6, 15)
        Me.rbImg.Name = "rbImg"
        Me.rbImg.Size = New System.Drawing.Size(54, 17)
        Me.rbImg.TabIndex = 48
        Me.rbImg.TabStop = True
        Me.rbImg.Text = "Image"
        Me.rbImg.UseVisualStyleBackColor = True
        '
        'gbZoom
        '
        Me.gbZoom.BackColor = System.Drawing.Color.LightSteelBlue
        Me.gbZoom.Controls.Add(Me.tb_pb)
        Me.gbZoom.Font = New System.Drawing.Font("Comic Sans MS", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbZoom.ForeColor = System.Drawing.Color.MediumBlue
        Me.gbZoom.Location = New System.Drawing.Point(192, 42)
        Me.gbZoom.Name = "gbZoom"
        Me.gbZoom.Size = New System.Drawing.Size(130, 39)
        Me.gbZoom.TabIndex = 45
        Me.gbZoom.TabStop = False
        Me.gbZoom.Text = " Zoom "
        '
        'ls
        '
        Me.ls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ls.BorderColor = System.Drawing.Color.MediumBlue
        Me.ls.BorderWidth = 2
        Me.ls.Name = "ls"
        Me.ls.X1 = 0
        Me.ls.X2 = 398
        Me.ls.Y1 = 84
        Me.ls.Y2 = 84
        '
        'ShapeContainer2
        '
        Me.ShapeContainer2.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer2.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.ls})
        Me.ShapeContainer2.Size = New System.Drawing.Size(407, 298)
        Me.ShapeContainer2.TabIndex = 46
        Me.ShapeContainer2.TabStop = False
        '
        'frmBuild
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ClientSize = New System.Drawing.Size(407, 298)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbZoom)
        Me.Controls.Add(Me.gbMode)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbClone)
        Me.Controls.Add(Me.ShapeContainer2)
        Me.ForeColor = System.Drawing.Color.MediumBlue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmBuild"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "ImgBoard Cloner by NorlaDor"
        Me.TransparencyKey = System.Drawing.Color.LightGray
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.gbClone.ResumeLayout(False)
        Me.gbClone.PerformLayout()
        Me.gbTransparancy.ResumeLayout(False)
        CType(Me.tbTransparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tb_pb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.gbMode.ResumeLayout(False)
        Me.gbMode.PerformLayout()
        Me.gbZoom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnShowHide As System.Windows.Forms.Button
    Friend WithEvents gbClone As System.Windows.Forms.GroupBox
    Friend WithEvents chkBorder As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelative As System.Windows.Forms.CheckBox
    Friend WithEvents gbTransparancy As System.Windows.Forms.GroupBox
    Friend WithEvents tbTransparency As System.Windows.Forms.TrackBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ofd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tsOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents sfd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkKeepOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDragDrop As System.Windows.Forms.Label
    Friend WithEvents pb As System.Windows.Forms.PictureBox
    Friend WithEvents tsTitle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsRemoteBG As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsRotate As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ts90CW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts180cw As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsFlip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents gbMode As System.Windows.Forms.GroupBox
    Friend WithEvents gbZoom As System.Windows.Forms.GroupBox
    Friend WithEvents tb_pb As System.Windows.Forms.TrackBar
    Friend WithEvents rbSC As System.Windows.Forms.RadioButton
    Friend WithEvents rbImg As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ls As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ShapeContainer2 As Microsoft.VisualBasic.PowerPacks.ShapeContainer

End Class
