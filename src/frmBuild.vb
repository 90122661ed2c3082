''' <summary>
''' Shows a picture in pb inside Panel1 and mirrors it on a second form, frmRemote, whose pb2 holds
''' either its own copy of the file or a capture returned by CreateSS. The zoom slider tb_pb resizes
''' pb from baseHeight and baseWidth, so the slider's MouseUp handler has to run before its Scroll
''' handler gives the intended sizes. Several buttons keep their state in their own Text: each click
''' reads the text, acts on it and writes the next text, cycling. The shared xRel and yRel offsets
''' let frmRemote follow this form when chkRelative is checked. Rotations and flips put one bitmap
''' into both picture boxes.
''' </summary>
Public Class frmBuild
    ''' <summary>
    ''' Point in pb's coordinates where the left button went down; pb_MouseMove measures the drag
    ''' from it to scroll Panel1.
    ''' </summary>
    Public m_PanStartPoint As New Point
    ''' <summary>
    ''' baseHeight and baseWidth hold pb's height and width at a zoom of 100, worked out on
    ''' tb_pb_MouseUp from its size and the zoom.
    ''' </summary>
    Dim baseHeight, baseWidth As Integer

    Public Sub New()
        InitializeComponent()
        ' pb_MouseDown has no Handles clause, so it is wired here once the designer controls
        ' exist.
        AddHandler pb.MouseDown, AddressOf pb_MouseDown
    End Sub

    ''' <summary>
    ''' The button text is the state. Showing sizes the clone 17 pixels smaller than the panel in
    ''' each direction and fills pb2 with a fresh capture before making it visible.
    ''' </summary>
    Private Sub btnShowHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowHide.Click
        Dim txt As String
        txt = btnShowHide.Text
        Select Case txt
            Case "Hide Clone"
                frmRemote.Visible = False
                gbTransparancy.Visible = False
                btnShowHide.Text = "Show Clone"
            Case "Show Clone"
                btnShowHide.Text = "Hide Clone"
                frmRemote.Height = Panel1.Height - 17
                frmRemote.Width = Panel1.Width - 17
                frmRemote.pb2.Image = CreateSS()
                frmRemote.Visible = True
                gbTransparancy.Visible = True
        End Select
    End Sub

    Private Sub frmBuild_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myPath, myPath2 As String
        ' Select Case takes the first matching case, so a negative iCodeDays only calls DisableMe,
        ' 0 to 59 only calls HobbleMe, and 60 or more calls neither.
        iCodeDays = Avenger(6)
        Select Case iCodeDays
            Case Is < 0
                DisableMe("")
            Case Is < 60
                HobbleMe("")
        End Select

        Me.Text = Me.Tag
        pb.AllowDrop = True

        myPath2 = System.Environment.GetEnvironmentVariable("SYSTEMDRIVE")
        myPath = "\Documents and Settings\All Users\Documents\NorlaDor\belvelio_ImgBoard\"
        ' The folder is the SYSTEMDRIVE value joined to a fixed path, e.g. "C:" followed by the
        ' path; tsOpen_Click later replaces the open dialog's folder with the current directory.
        sfd.InitialDirectory = myPath2 & myPath
        ofd.InitialDirectory = myPath2 & myPath
        frmRemote.Visible = False
    End Sub

    ''' <summary>
    ''' With chkRelative on, the clone is first moved by the stored offsets, and the offsets re-read
    ''' from that placement normally come out unchanged, so the second block repeats it. With it
    ''' off, the offsets are only refreshed. Example: this form at Left 100 and clone at 350 gives
    ''' xRel 250; moving this form to 120 puts the clone at 370.
    ''' </summary>
    Private Sub frmBuild_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If chkRelative.Checked = True Then
            frmRemote.Top = Me.Top + yRel
            frmRemote.Left = Me.Left + xRel
        End If
        xRel = frmRemote.Left - Me.Left
        yRel = frmRemote.Top - Me.Top
        If frmRemote.Visible = False Then Exit Sub
        If chkRelative.Checked = True Then
            frmRemote.Top = Me.Top + yRel
            frmRemote.Left = Me.Left + xRel
        End If
    End Sub

    Private Sub tbTransparency_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbTransparency.MouseDown
        ' Pixels of the clone's background colour become see-through once the slider is pressed.
        frmRemote.TransparencyKey = frmRemote.BackColor
    End Sub

    Private Sub tbTransparency_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbTransparency.Scroll
        ' Higher slider values give a more transparent clone: 30 gives Opacity 0.7.
        frmRemote.Opacity = 1 - CSng(tbTransparency.Value / 100)
    End Sub

    Private Sub chkRelative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRelative.CheckedChanged
        If chkRelative.Checked = True Then
            ' Records the current gap so frmBuild_Move keeps the clone at this distance.
            xRel = frmRemote.Left - Me.Left
            yRel = frmRemote.Top - Me.Top
        End If
    End Sub

    Private Sub chkBorder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBorder.CheckedChanged
        If chkBorder.Checked = True Then
            frmRemote.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Else
            frmRemote.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
    End Sub

    Private Sub tsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsSave.Click
        If frmRemote.pb2.Image Is Nothing Then Exit Sub
        sfd.FileName = "ImgBoard_default.jpg"
        If sfd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        ElseIf sfd.FileName = vbNullString Then
            Exit Sub
        End If
        ' Image.Save(String) does not choose the encoding from the extension, so a known extension
        ' picks it here; any other keeps the picture's own format.
        Dim format As Imaging.ImageFormat = frmRemote.pb2.Image.RawFormat
        ' LCase makes the match case-insensitive: "photo.JPEG" gives ".jpeg" and therefore Jpeg.
        Select Case LCase(IO.Path.GetExtension(sfd.FileName))
            Case ".png" : format = Imaging.ImageFormat.Png
            Case ".jpg", ".jpeg" : format = Imaging.ImageFormat.Jpeg
            Case ".bmp" : format = Imaging.ImageFormat.Bmp
            Case ".gif" : format = Imaging.ImageFormat.Gif
            Case ".tif", ".tiff" : format = Imaging.ImageFormat.Tiff
        End Select
        frmRemote.pb2.Image.Save(sfd.FileName, format)
    End Sub

    Private Sub tsOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsOpen.Click
        ofd.InitialDirectory = Environment.CurrentDirectory
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Opening goes through the drop handler with a one-file FileDrop array, so both paths
            ' share the same loading and error handling.
            pb_DragDrop(pb, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {ofd.FileName}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Each picture box gets its own Image loaded from the file. The zoom is reset to 100, and
    ''' AutoSize with explicit sizes gives pb the picture's natural size; Zoom mode then makes later
    ''' size changes scale the picture. If the clone is showing, the file copy is replaced by a
    ''' capture. Any failure, such as a file that is not an image, only shows a message.
    ''' </summary>
    Private Sub pb_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pb.DragDrop
        Try
            ' Setting Value in code does not raise the TrackBar's Scroll event, so pb is not
            ' resized here.
            tb_pb.Value = 100
            pb.SizeMode = PictureBoxSizeMode.AutoSize
            pb.Image = Image.FromFile((CType(e.Data.GetData(DataFormats.FileDrop), System.Array).GetValue(0).ToString))
            frmRemote.pb2.Image = Image.FromFile((CType(e.Data.GetData(DataFormats.FileDrop), System.Array).GetValue(0).ToString))
            pb.Height = pb.Image.Height
            pb.Width = pb.Image.Width
            lblDragDrop.Visible = False
            If frmRemote.Visible = True Then frmRemote.pb2.Image = CreateSS()
            pb.SizeMode = PictureBoxSizeMode.Zoom
            gbZoom.Visible = True
        Catch ex As Exception
            MessageBox.Show("Drag/Drop Error, " & Err.Description)
        End Try
    End Sub

    Private Sub pb_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pb.DragEnter
        'this was the only way to show a copy icon instead of the multiplay
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Without this the effect stays None and the drop is refused; non-file data never gets
            ' Copy.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub Panel1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDoubleClick
        'display original picture size
        If pb.Image Is Nothing Then Exit Sub
        ' baseHeight and baseWidth are left as they were, so the next slider scroll scales from
        ' the earlier base, not from this natural size.
        gbZoom.Visible = True
        tb_pb.Value = 100
        pb.SizeMode = Windows.Forms.PictureBoxSizeMode.AutoSize
        pb.Height = pb.Image.Height
        pb.Width = pb.Image.Width
    End Sub

    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        'Make Clone width and height equal to panel
        If frmRemote.WindowState = FormWindowState.Minimized Then Exit Sub
        If frmRemote.Visible = False Then Exit Sub
        ' Unlike showing the clone, this copies the panel size exactly.
        frmRemote.Size = Panel1.Size
    End Sub


    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel1.Scroll
        'Fix defined scroll bars problems
        If frmRemote.Visible = True Then frmRemote.pb2.Image = CreateSS()
    End Sub

    Private Sub chkKeepOnTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkKeepOnTop.CheckedChanged
        If chkKeepOnTop.Checked = True Then
            frmRemote.TopMost = True
        Else
            frmRemote.TopMost = False
        End If
    End Sub

    Private Sub tb_pb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tb_pb.MouseDown
        If e.Button = MouseButtons.Right Then
            ' After this, tb_pb_MouseUp sees pb filling the panel at 200, so the base becomes half
            ' the panel: a 600x400 panel gives 300x200, and 100 later means half the panel.
            tb_pb.Value = 200
            pb.Height = Panel1.Height
            pb.Width = Panel1.Width
        End If
    End Sub

    Private Sub tb_pb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tb_pb.MouseUp
        ' The base is the size divided by the zoom fraction: height 300 at a value of 150 gives
        ' 200. The Double result is rounded when it is stored in the Integer.
        baseHeight = pb.Height * 100 / tb_pb.Value
        baseWidth = pb.Width * 100 / tb_pb.Value
    End Sub

    Private Sub tb_pb_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_pb.Scroll
        ' A base under 10, including 0 before any MouseUp, falls back to the panel size. pb is
        ' then scaled and centred: a base of 200 at 150 gives 300, and in a 400 panel Top becomes
        ' 50.
        If baseHeight < 10 Then baseHeight = Panel1.Height
        If baseWidth < 10 Then baseWidth = Panel1.Width
        pb.Height = baseHeight * tb_pb.Value / 100
        pb.Width = baseWidth * tb_pb.Value / 100
        pb.Top = Panel1.Height / 2 - pb.Height / 2
        pb.Left = Panel1.Width / 2 - pb.Width / 2
    End Sub


    ''' <summary>
    ''' The text names the position the next click will use. "Title" asks for the text and puts the
    ''' label at the bottom, and any unknown text hides it. Every branch ends with the label centred
    ''' horizontally on the clone.
    ''' </summary>
    Private Sub tsTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsTitle.Click
        Dim s As String
        frmRemote.lblRemote.Visible = True
        s = tsTitle.Text
        Select Case s
            Case Is = "Title"
                frmRemote.lblRemote.Text = InputBox("Enter Text", , frmRemote.lblRemote.Text)
                frmRemote.lblRemote.Top = frmRemote.Height - frmRemote.lblRemote.Height - 1
                tsTitle.Text = "Top"
            Case Is = "Top"
                frmRemote.lblRemote.Top = 1
                tsTitle.Text = "Center"
            Case Is = "Center"
                frmRemote.lblRemote.Top = frmRemote.Height / 2 - frmRemote.lblRemote.Height / 2
                tsTitle.Text = "Bottom"
            Case Is = "Bottom"
                frmRemote.lblRemote.Top = frmRemote.Height - frmRemote.lblRemote.Height - 1 'slight offset needed
                tsTitle.Text = "Title Off"
            Case Is = "Title Off"
                frmRemote.lblRemote.Visible = False
                tsTitle.Text = "Title"
            Case Else
                frmRemote.lblRemote.Visible = False
                tsTitle.Text = "Title"
        End Select
        frmRemote.lblRemote.Left = (frmRemote.Width - frmRemote.lblRemote.Width) / 2
    End Sub

    ''' <summary>
    ''' Each click moves pb to the next corner with a 10-pixel margin and the text names where the
    ''' picture now sits; from "Top Left" or unknown text it recentres.
    ''' </summary>
    Private Sub tsRemoteBG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsRemoteBG.Click
        Dim loc As Point 'image push
        Dim txt As String
        txt = tsRemoteBG.Text
        Select Case txt
            Case Is = "Center"
                ' Right-aligned: a panel width of 500 and pb width of 200 give X 290.
                loc.X = Panel1.Width - pb.Width - 10
                loc.Y = 10
                tsRemoteBG.Text = "Top Right"
            Case Is = "Top Right"
                loc.X = Panel1.Width - pb.Width - 10
                loc.Y = (Panel1.Height) - pb.Height - 10
                tsRemoteBG.Text = "Bottom Right"
            Case Is = "Bottom Right"
                loc.X = 10
                loc.Y = Panel1.Height - pb.Height - 10
                tsRemoteBG.Text = "Bottom Left"
            Case Is = "Bottom Left"
                loc.X = 10
                loc.Y = 10
                tsRemoteBG.Text = "Top Left"
            Case Is = "Top Left"
                'center image
                If baseHeight < 10 Then baseHeight = Panel1.Height
                If baseWidth < 10 Then baseWidth = Panel1.Width
                pb.Height = baseHeight * tb_pb.Value / 100
                pb.Width = baseWidth * tb_pb.Value / 100
                pb.Top = Panel1.Height / 2 - pb.Height / 2
                pb.Left = Panel1.Width / 2 - pb.Width / 2
                ' The recentred location is copied into loc, so the shared assignment at the end
                ' keeps pb in place.
                loc = pb.Location
                tsRemoteBG.Text = "Center"
            Case Else
                'center image
                If baseHeight < 10 Then baseHeight = Panel1.Height
                If baseWidth < 10 Then baseWidth = Panel1.Width
                pb.Height = baseHeight * tb_pb.Value / 100
                pb.Width = baseWidth * tb_pb.Value / 100
                pb.Top = Panel1.Height / 2 - pb.Height / 2
                pb.Left = Panel1.Width / 2 - pb.Width / 2
                loc = pb.Location
                tsRemoteBG.Text = "Center"
        End Select
        pb.Location = loc
    End Sub

    Private Sub pb_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseDoubleClick
        'remove scroll bars with fix width and height
        frmRemote.Height = frmRemote.Height - 30
        frmRemote.Width = frmRemote.Width - 30
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        frmRemote.pb2.Image = CopyIt()
        ' pb2 takes the clone form's whole size, not the size of the copied image.
        frmRemote.pb2.Size = frmRemote.Size
    End Sub

    Private Sub pb_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseUp
        ' Each mouse release recaptures into pb2, even while the clone is hidden.
        frmRemote.pb2.Image = CreateSS()
    End Sub

    Private Sub pb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then m_PanStartPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub pb_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb.MouseMove
        If e.Button = MouseButtons.Left Then
            ' AutoScrollPosition reads back as negative values but is set with positive ones, so
            ' subtracting the value read adds the current scroll. Scrolled to 50 (read as -50), a
            ' drag from X 100 to 80 gives 100 - 80 + 50 = 70.
            Panel1.AutoScrollPosition = New Point(m_PanStartPoint.X - e.X - Panel1.AutoScrollPosition.X, m_PanStartPoint.Y - e.Y - Panel1.AutoScrollPosition.Y)
        End If
    End Sub

    Private Sub ts90CW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts90CW.Click
        If pb.Image Is Nothing Then Exit Sub
        ' Rotating a new Bitmap leaves the source image untouched. This rotation starts from pb's
        ' image, while the 180 and flip handlers start from the clone's.
        Dim mybmp As New Bitmap(pb.Image)
        Dim ex As Exception
        mybmp.RotateFlip(RotateFlipType.Rotate90FlipNone)
        frmRemote.pb2.Image = mybmp
        Try
            pb.Image = mybmp
        Catch ex
        End Try
    End Sub

    Private Sub ts180cw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts180cw.Click
        If frmRemote.pb2.Image Is Nothing Then Exit Sub
        ' When pb2 holds a capture, rotating it also puts that capture into pb.
        Dim mybmp As New Bitmap(frmRemote.pb2.Image)
        Dim ex As Exception
        mybmp.RotateFlip(RotateFlipType.Rotate180FlipNone)
        frmRemote.pb2.Image = mybmp
        Try
            pb.Image = mybmp
        Catch ex
        End Try
    End Sub

    Private Sub tsFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsFlip.Click
        If frmRemote.pb2.Image Is Nothing Then Exit Sub
        Dim mybmp As New Bitmap(frmRemote.pb2.Image)
        Dim ex As Exception
        mybmp.RotateFlip(RotateFlipType.RotateNoneFlipX)
        frmRemote.pb2.Image = mybmp
        Try
            pb.Image = mybmp
        Catch ex
        End Try
    End Sub

    Private Sub rbImg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbImg.CheckedChanged
        ' Only rbImg's CheckedChanged runs this. The first checked button decides, picture mode
        ' before capture mode, and if neither is checked nothing changes.
        Select Case True
            Case rbImg.Checked
                tb_pb.Visible = True
                btnCopy.Visible = False
                Panel1.Show()
                BackColor = Color.LightSteelBlue
            Case rbSC.Checked
                Panel1.Hide()
                BackColor = Color.LightGray
                btnCopy.Visible = True
                tb_pb.Visible = False
        End Select
    End Sub
End Class
