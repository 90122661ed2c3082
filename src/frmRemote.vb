''' <summary>
''' Shows a form whose pink pixels are transparent, placed 20 pixels right of and 10 pixels below
''' frmBuild's bottom-right corner, and stores that offset in xRel and yRel; double-clicking pb2
''' closes it.
''' </summary>
Public Class frmRemote
    Private Sub frmRemote_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TransparencyKey = Color.Pink
        Me.Left = frmBuild.Left + frmBuild.Width + 20
        Me.Top = frmBuild.Top + frmBuild.Height + 10
        xRel = Me.Left - frmBuild.Left
        yRel = Me.Top - frmBuild.Top
    End Sub
    Private Sub pb2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb2.MouseDoubleClick
        Me.Close()
    End Sub
End Class
