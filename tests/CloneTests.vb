''' <summary>
''' Checks the clone window, the default frmRemote instance, as the main board's controls steer it.
''' This covers showing and hiding, transparency, following moves, title placement, saving, and
''' keeping pace with the board. Each test gets fresh forms from OnForms.Run and reaches the clone
''' through My.Forms, so the board and the test see the same instance.
''' </summary>
Public Class CloneTests
    <Fact>
    Public Sub ShowCloneShowsASnapshotOfTheBoardAndHideReversesIt()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim clone As frmRemote = My.MyProject.Forms.frmRemote
                ' Showing the clone also shows the transparency group and relabels the button Hide
                ' Clone. The clone's image is a snapshot of the board at the board's size, and a
                ' second click reverses all of this.
                main.btnShowHide.PerformClick()
                Assert.True(clone.Visible)
                Assert.True(main.gbTransparancy.Visible)
                Assert.Equal("Hide Clone", main.btnShowHide.Text)
                Assert.Equal(main.Panel1.Size, clone.pb2.Image.Size)
                main.btnShowHide.PerformClick()
                Assert.False(clone.Visible)
                Assert.False(main.gbTransparancy.Visible)
                Assert.Equal("Show Clone", main.btnShowHide.Text)
                ' Mono scales the clone's width once, as its first Load applies AutoScaleBaseSize.
                main.btnShowHide.PerformClick()
                Assert.Equal(New Size(383, 165), clone.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub TransparencySetsTheClonesOpacityAndPressingSetsItsKey()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim clone As frmRemote = My.MyProject.Forms.frmRemote
                ' The key is emptied first, so the assertion proves that the press sets it.
                clone.TransparencyKey = Color.Empty
                ' A left press on the slider sets the clone's TransparencyKey to its BackColor.
                Raise(main.tbTransparency, "OnMouseDown", Mouse(MouseButtons.Left))
                Assert.Equal(clone.BackColor, clone.TransparencyKey)
                ' Opacity is one less the slider's share of 100: value 30 gives 1 - 0.3 = 0.7,
                ' compared to three places.
                main.tbTransparency.Value = 30
                Raise(main.tbTransparency, "OnScroll", EventArgs.Empty)
                Assert.Equal(0.7, clone.Opacity, 3)
            End Sub)
    End Sub

    <Fact>
    Public Sub MoveKeepsTheClonesOffsetAndKeepTopAndBorderSetTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim clone As frmRemote = My.MyProject.Forms.frmRemote
                main.btnShowHide.PerformClick()
                ' With chkRelative checked, as it is after load, moving the board by (30, 20)
                ' moves the clone by the same amount and keeps this offset.
                Dim offset As Size = clone.Location - main.Location
                main.Location += New Size(30, 20)
                Assert.Equal(main.Location + offset, clone.Location)
                ' Once unchecked, the clone stays put when the board moves.
                main.chkRelative.Checked = False
                Dim stays As Point = clone.Location
                main.Location += New Size(30, 20)
                Assert.Equal(stays, clone.Location)
                ' chkKeepOnTop maps to the clone's TopMost, and chkBorder switches its border
                ' between FixedSingle and None.
                main.chkKeepOnTop.Checked = True
                Assert.True(clone.TopMost)
                main.chkKeepOnTop.Checked = False
                Assert.False(clone.TopMost)
                main.chkBorder.Checked = True
                Assert.Equal(FormBorderStyle.FixedSingle, clone.FormBorderStyle)
                main.chkBorder.Checked = False
                Assert.Equal(FormBorderStyle.None, clone.FormBorderStyle)
            End Sub)
    End Sub

    <Fact>
    Public Sub TitleAsksForTheTextThenMovesItTopCentreBottomAndOff()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                main.btnShowHide.PerformClick()
                Dim label As Label = My.MyProject.Forms.frmRemote.lblRemote
                Dim height As Integer = My.MyProject.Forms.frmRemote.Height
                ' The title button's input box gets Hello, which becomes the label's text and
                ' shows the label.
                WhenDialogOpens(Sub(box) Accept(box, "Hello"))
                main.tsTitle.PerformClick()
                Assert.Equal("Hello", label.Text)
                Assert.True(label.Visible)
                ' After that first click the label sits one pixel above the clone's bottom edge.
                Dim bottom As Integer = height - label.Height - 1
                ' Each button text names where the next click puts the label: Top shows while it
                ' is at the bottom, Center while at 1, Bottom while centred, and Title Off while
                ' back at the bottom. The last click hides it and resets the text to Title.
                Dim expected() As Object = {"Top", bottom, "Center", 1, "Bottom", CInt(height / 2 - label.Height / 2), "Title Off", bottom}
                For i As Integer = 0 To expected.Length - 1 Step 2
                    Assert.Equal(expected(i), main.tsTitle.Text)
                    Assert.Equal(expected(i + 1), label.Top)
                    ' Every step keeps the label centred across, at (Width - label.Width) / 2
                    ' rounded by CInt.
                    Assert.Equal(CInt((My.MyProject.Forms.frmRemote.Width - label.Width) / 2), label.Left)
                    main.tsTitle.PerformClick()
                Next
                Assert.False(label.Visible)
                Assert.Equal("Title", main.tsTitle.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TitleResetsFromAnUnknownText()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' A text outside the cycle sends the button back to Title and hides the label.
                main.tsTitle.Text = "Somewhere"
                main.tsTitle.PerformClick()
                Assert.False(My.MyProject.Forms.frmRemote.lblRemote.Visible)
                Assert.Equal("Title", main.tsTitle.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheClonesPictureInItsNamesFormatAndCancelOrNoPictureWritesNothing()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' An empty folder: Load's folder is not on this machine, so Mono would list its last folder.
                main.sfd.InitialDirectory = IO.Directory.CreateDirectory(IO.Path.ChangeExtension(NewFileName(), Nothing)).FullName
                ' The dialog's suggested name is ImgBoard_default.jpg in the chosen folder, and
                ' its .jpg ending makes the file JPEG.
                Dim path As String = IO.Path.Combine(main.sfd.InitialDirectory, "ImgBoard_default.jpg")
                ' With no picture no dialog opens, so this answer waits for the next one.
                WhenDialogOpens(Sub(dialog) dialog.AcceptButton.PerformClick())
                ' With no picture the save opens no dialog and writes no file.
                main.tsSave.PerformClick()
                Assert.False(IO.File.Exists(path))
                Raise(main.pb, "OnDragDrop", Files(NewPicture(60, 40)))
                ' With the 60 x 40 picture dropped, the queued answer accepts the suggested name.
                main.tsSave.PerformClick()
                Using saved As Image = Image.FromFile(path)
                    Assert.Equal(Imaging.ImageFormat.Jpeg, saved.RawFormat)
                    Assert.Equal(New Size(60, 40), saved.Size)
                End Using
                IO.File.Delete(path)
                ' After the file is deleted, cancelling the dialog must write nothing new.
                WhenDialogOpens(Sub(dialog) dialog.CancelButton.PerformClick())
                main.tsSave.PerformClick()
                Assert.False(IO.File.Exists(path))
            End Sub)
    End Sub

    <Fact>
    Public Sub CloneFollowsTheBoardsSizeScrollAndDoubleClick()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim clone As frmRemote = My.MyProject.Forms.frmRemote
                main.btnShowHide.PerformClick()
                ' Resizing the board resizes the shown clone to the same 300 x 150.
                main.Panel1.Size = New Size(300, 150)
                Assert.Equal(New Size(300, 150), clone.Size)
                Dim before As Image = clone.pb2.Image
                ' A scroll of the board retakes the clone's snapshot as a new Image object.
                Raise(main.Panel1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallIncrement, 1))
                Assert.NotSame(before, clone.pb2.Image)
                ' A double-click on the picture sets the clone to 270 x 120, which is 30 less each
                ' way than the board.
                Raise(main.pb, "OnMouseDoubleClick", Mouse(MouseButtons.Left))
                Assert.Equal(New Size(270, 120), clone.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub CloneOpensBesideTheMainWindowsFarCornerAndDoubleClickClosesIt()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim clone As frmRemote = My.MyProject.Forms.frmRemote
                main.btnShowHide.PerformClick()
                ' The clone first opens 20 right of the main window's right edge and 10 below its
                ' bottom edge.
                Assert.Equal(New Point(main.Right + 20, main.Bottom + 10), clone.Location)
                ' A double-click on the clone's picture disposes the clone.
                Raise(clone.pb2, "OnMouseDoubleClick", Mouse(MouseButtons.Left))
                Assert.True(clone.IsDisposed)
            End Sub)
    End Sub
End Class
