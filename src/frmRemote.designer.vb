<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemote
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblRemote As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pb2 = New System.Windows.Forms.PictureBox
        Me.lblRemote = New System.Windows.Forms.Label
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pb2
        '
        Me.pb2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pb2.BackColor = System.Drawing.Color.Pink
        Me.pb2.Location = New System.Drawing.Point(0, 0)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(316, 220)
        Me.pb2.TabIndex = 2
        Me.pb2.TabStop = False
        '
        'lblRemote
        '
        Me.lblRemote.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblRemote.AutoSize = True
        Me.lblRemote.BackColor = System.Drawing.Color.Black
        Me.lblRemote.Font = New System.Drawing.Font("Cataneo BT", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemote.ForeColor = System.Drawing.Color.White
        Me.lblRemote.Location = New System.Drawing.Point(35, 36)
        Me.lblRemote.Name = "lblRemote"
        Me.lblRemote.Size = New System.Drawing.Size(58, 48)
        Me.lblRemote.TabIndex = 6
        Me.lblRemote.Text = "Hi"
        Me.lblRemote.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblRemote.Visible = False
        '
        'frmRemote
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Pink
        Me.ClientSize = New System.Drawing.Size(317, 221)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblRemote)
        Me.Controls.Add(Me.pb2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRemote"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TransparencyKey = System.Drawing.Color.Pink
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
