''' <summary>
''' Drives the main board through its controls' protected event methods and toolbar clicks, and
''' checks the picture box, the zoom slider and the clone's picture. OnForms.Run gives each test
''' fresh forms. Pictures come from NewPicture: a white image with a red block at its top left, so a
''' rotation can be checked by where that block lands. WhenDialogOpens queues each dialog's answer
''' on a timer before the click that opens it, because the click blocks until the dialog closes.
''' </summary>
Public Class BoardTests
    <Fact>
    Public Sub DropShowsThePictureAtItsOwnSizeThenZoomedOnTheBoardAndInTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' A 500 x 300 drop sets the picture box and both images to the picture's own size.
                ' The box is set to zoom, the drop hint is hidden and the zoom group is shown.
                Raise(main.pb, "OnDragDrop", Files(NewPicture(500, 300)))
                Assert.Equal(New Size(500, 300), main.pb.Size)
                Assert.Equal(New Size(500, 300), main.pb.Image.Size)
                Assert.Equal(New Size(500, 300), My.MyProject.Forms.frmRemote.pb2.Image.Size)
                Assert.Equal(PictureBoxSizeMode.Zoom, main.pb.SizeMode)
                Assert.False(main.lblDragDrop.Visible)
                Assert.True(main.gbZoom.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub DragEnterAcceptsOnlyFiles()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' Text data, even when it names an image file, must leave the effect at None. Only
                ' the FileDrop format turns it to Copy, and the file need not exist for this
                ' check.
                Dim text As New DragEventArgs(New DataObject(DataFormats.Text, "a.png"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
                Raise(main.pb, "OnDragEnter", text)
                Assert.Equal(DragDropEffects.None, text.Effect)
                Dim file As DragEventArgs = Files("a.png")
                Raise(main.pb, "OnDragEnter", file)
                Assert.Equal(DragDropEffects.Copy, file.Effect)
            End Sub)
    End Sub

    <Fact>
    Public Sub DropOfAFileThatIsNoImageEndsInTheMessageBox()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' The .img file holds plain text, so loading it as a picture fails and the drop
                ' must end in the message box.
                Dim path As String = NewFileName()
                IO.File.WriteAllText(path, "no picture")
                Dim message As String = Nothing
                WhenDialogOpens(
                    Sub(box)
                        ' The box's text is read by reflection from its non-public msgbox_text
                        ' field. Closing the box lets the drop handler return, so the assertions
                        ' can run.
                        message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)
                        box.Close()
                    End Sub)
                Raise(main.pb, "OnDragDrop", Files(path))
                Assert.StartsWith("Drag/Drop Error, ", message)
                ' A failed drop leaves the board empty.
                Assert.Null(main.pb.Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub OpenShowsTheChosenPictureOnTheBoardAndInTheCloneAndCancelChangesNothing()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Dim path As String = NewPicture(60, 40)
                WhenDialogOpens(Sub(dialog) Accept(dialog, path))
                main.tsOpen.PerformClick()
                Assert.Equal(New Size(60, 40), main.pb.Image.Size)
                Assert.Equal(New Size(60, 40), My.MyProject.Forms.frmRemote.pb2.Image.Size)
                ' Cancelling must keep the very same Image object, not a reload of the file.
                Dim shown As Image = main.pb.Image
                WhenDialogOpens(Sub(dialog) dialog.CancelButton.PerformClick())
                main.tsOpen.PerformClick()
                Assert.Same(shown, main.pb.Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoomScalesFromTheBaseCentredAndRightClickFillsTheBoard()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Raise(main.pb, "OnDragDrop", Files(NewPicture(100, 60)))
                ' A left release on the slider takes the base size that later slider values scale;
                ' here that base is the 100 x 60 picture.
                Raise(main.tb_pb, "OnMouseUp", Mouse(MouseButtons.Left))
                main.tb_pb.Value = 150
                Raise(main.tb_pb, "OnScroll", EventArgs.Empty)
                ' Value 150 scales the 100 x 60 base to 150 x 90. The box is centred on (200, 91),
                ' so its corner sits at (125, 46).
                Assert.Equal(New Rectangle(200 - 75, 91 - 45, 150, 90), main.pb.Bounds)
                ' A second release while the box shows 150 x 90 keeps the base at 100 x 60, since
                ' value 100 then gives back the picture's own size.
                Raise(main.tb_pb, "OnMouseUp", Mouse(MouseButtons.Left))
                main.tb_pb.Value = 100
                Raise(main.tb_pb, "OnScroll", EventArgs.Empty)
                Assert.Equal(New Size(100, 60), main.pb.Size)
                ' A right press on the slider sets it to 200 and stretches the box over the whole
                ' board.
                Raise(main.tb_pb, "OnMouseDown", Mouse(MouseButtons.Right))
                Assert.Equal(200, main.tb_pb.Value)
                Assert.Equal(main.Panel1.Size, main.pb.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub ZoomFallsBackToTheBoardSizeWhenNoBaseWasTaken()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' With no release taken, value 50 scales a size the board falls back on, expected
                ' to come out at 200 x 91.
                main.tb_pb.Value = 50
                Raise(main.tb_pb, "OnScroll", EventArgs.Empty)
                Assert.Equal(New Size(200, 91), main.pb.Size)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheBoardShowsThePictureAtItsOwnSize()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' A double-click with no picture loaded must pass without error.
                Raise(main.Panel1, "OnMouseDoubleClick", Mouse(MouseButtons.Left))
                Raise(main.pb, "OnDragDrop", Files(NewPicture(100, 60)))
                Raise(main.tb_pb, "OnMouseDown", Mouse(MouseButtons.Right))
                ' After the right-press fill, a double-click goes back to the picture's own 100 x
                ' 60 and resets the slider to 100.
                Raise(main.Panel1, "OnMouseDoubleClick", Mouse(MouseButtons.Left))
                Assert.Equal(New Size(100, 60), main.pb.Size)
                Assert.Equal(100, main.tb_pb.Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub DraggingThePictureScrollsTheBoardAndReleasingRefreshesTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' The 800 x 600 picture is larger than the board, so there is room to scroll.
                Raise(main.pb, "OnDragDrop", Files(NewPicture(800, 600)))
                Raise(main.pb, "OnMouseDown", Mouse(MouseButtons.Left, 300, 200))
                ' Moving from (300, 200) to (250, 150) drags 50 left and 50 up, which scrolls the
                ' board 50 right and 50 down. AutoScrollPosition reports that as (-50, -50).
                Raise(main.pb, "OnMouseMove", Mouse(MouseButtons.Left, 250, 150))
                Assert.Equal(New Point(-50, -50), main.Panel1.AutoScrollPosition)
                Dim before As Image = My.MyProject.Forms.frmRemote.pb2.Image
                ' The release refreshes the clone with a new Image object.
                Raise(main.pb, "OnMouseUp", Mouse(MouseButtons.Left, 250, 150))
                Assert.NotSame(before, My.MyProject.Forms.frmRemote.pb2.Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub ShiftCentresThenRunsRoundTheCorners()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                Raise(main.pb, "OnDragDrop", Files(NewPicture(100, 60)))
                Raise(main.tb_pb, "OnMouseUp", Mouse(MouseButtons.Left))
                ' Each click moves the box and names its new spot on the button. The points fit a
                ' 400 x 182 board, the 100 x 60 box and a 10 pixel margin: 290 = 400 - 100 - 10,
                ' 112 = 182 - 60 - 10, and the centre is (150, 61). The cycle ends back at Center.
                Dim expected() As Object = {"Center", New Point(150, 61), "Top Right", New Point(290, 10),
                                            "Bottom Right", New Point(290, 112), "Bottom Left", New Point(10, 112),
                                            "Top Left", New Point(10, 10), "Center", New Point(150, 61)}
                For i As Integer = 0 To expected.Length - 1 Step 2
                    main.tsRemoteBG.PerformClick()
                    Assert.Equal(expected(i), main.tsRemoteBG.Text)
                    Assert.Equal(expected(i + 1), main.pb.Location)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub RotateAndMirrorGiveBoardAndCloneOneTurnedPicture()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' With no picture the three turns must change nothing and not throw.
                main.ts90CW.PerformClick()
                main.ts180cw.PerformClick()
                main.tsFlip.PerformClick()
                Assert.Null(main.pb.Image)
                Raise(main.pb, "OnDragDrop", Files(NewPicture(60, 40)))
                main.ts90CW.PerformClick()
                Dim turned As Bitmap = main.pb.Image
                ' After a turn, board and clone share one Bitmap object.
                Assert.Same(turned, My.MyProject.Forms.frmRemote.pb2.Image)
                ' A quarter turn clockwise makes 60 x 40 into 40 x 60 and moves the red block from
                ' the top left to the top right, so pixel (39, 0) is red.
                Assert.Equal(New Size(40, 60), turned.Size)
                Assert.Equal(Color.Red.ToArgb(), turned.GetPixel(39, 0).ToArgb())
                ' A further half turn brings the total to three quarters, which puts the block at
                ' the bottom left, pixel (0, 59).
                main.ts180cw.PerformClick()
                turned = main.pb.Image
                Assert.Same(turned, My.MyProject.Forms.frmRemote.pb2.Image)
                Assert.Equal(Color.Red.ToArgb(), turned.GetPixel(0, 59).ToArgb())
                main.tsFlip.PerformClick()
                ' Mirroring gives a new Bitmap, again shared by board and clone.
                Assert.NotSame(turned, main.pb.Image)
                Assert.Same(main.pb.Image, My.MyProject.Forms.frmRemote.pb2.Image)
            End Sub)
    End Sub

    <Fact>
    Public Sub CaptureModeHidesTheBoardAndImageModeBringsItBack()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' Capture mode hides the board and slider, shows the copy button and greys the
                ' window; image mode undoes each of these.
                main.rbSC.Checked = True
                Assert.False(main.Panel1.Visible)
                Assert.False(main.tb_pb.Visible)
                Assert.True(main.btnCopy.Visible)
                Assert.Equal(Color.LightGray, main.BackColor)
                main.rbImg.Checked = True
                Assert.True(main.Panel1.Visible)
                Assert.True(main.tb_pb.Visible)
                Assert.False(main.btnCopy.Visible)
                Assert.Equal(Color.LightSteelBlue, main.BackColor)
            End Sub)
    End Sub

    <Fact>
    Public Sub CaptureScreenPutsTheScreenUnderTheBoardIntoTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                main.rbSC.Checked = True
                ' A borderless magenta window of the board's size is placed at the window's corner
                ' plus the board's place plus (10, 30), so it lies over the area the copy reads.
                Dim cover As New Form With {.FormBorderStyle = FormBorderStyle.None, .StartPosition = FormStartPosition.Manual,
                                            .BackColor = Color.Magenta, .ShowInTaskbar = False}
                cover.Bounds = New Rectangle(main.Left + main.Panel1.Left + 10, main.Top + main.Panel1.Top + 30,
                                             main.Panel1.Width, main.Panel1.Height)
                cover.Show()
                ' Refresh and DoEvents get the cover painted before the screen is copied.
                cover.Refresh()
                Application.DoEvents()
                main.btnCopy.PerformClick()
                Dim shot As Bitmap = My.MyProject.Forms.frmRemote.pb2.Image
                ' The shot has the board's size, and both of its far corners show the cover's
                ' magenta.
                Assert.Equal(main.Panel1.Size, shot.Size)
                Assert.Equal(Color.Magenta.ToArgb(), shot.GetPixel(0, 0).ToArgb())
                Assert.Equal(Color.Magenta.ToArgb(), shot.GetPixel(shot.Width - 1, shot.Height - 1).ToArgb())
            End Sub)
    End Sub
End Class
