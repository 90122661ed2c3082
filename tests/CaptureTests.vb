Public Class CaptureTests
    <Fact>
    Public Sub CaptureScreenPutsTheScreenUnderTheBoardIntoTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = My.MyProject.Forms.frmBuild
                main.Show()
                main.rbSC.Checked = True
                Dim cover As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                            .BackColor = Color.Magenta, .ShowInTaskbar = False}
                cover.Bounds = New Rectangle(main.Left + main.Panel1.Left + 10, main.Top + main.Panel1.Top + 30,
                                             main.Panel1.Width, main.Panel1.Height)
                cover.Show()
                cover.Refresh()
                Application.DoEvents()
                main.btnCopy.PerformClick()
                Dim shot As Bitmap = My.MyProject.Forms.frmRemote.pb2.Image
                Assert.Equal(main.Panel1.Size, shot.Size)
                Assert.Equal(Color.Magenta.ToArgb(), shot.GetPixel(0, 0).ToArgb())
                Assert.Equal(Color.Magenta.ToArgb(), shot.GetPixel(shot.Width - 1, shot.Height - 1).ToArgb())
            End Sub)
    End Sub
End Class
