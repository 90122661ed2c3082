' Holds shared state and helpers for frmBuild. Its Panel1 can be captured as a bitmap in two ways:
' CopyIt copies the on-screen pixels through GDI, and CreateSS asks the panel to draw itself.
' Avenger counts down to an expiry date measured from the executable's last write time. HobbleMe
' and DisableMe put status text in frmBuild.Tag, and DisableMe also turns off buttons. HobbleMe
' reads iCodeDays, so that value must be set before it is called.
Imports System.Runtime.InteropServices
Module globals
    Public isGold As Boolean
    Public iCodeDays As Short    '# of days until code expires

    ''' <summary>
    ''' These stay 0 until frmRemote loads and records its offset from frmBuild.
    ''' </summary>
    Public xRel As Integer = 0
    Public yRel As Integer = 0
    Public dx As Integer
    Public dy As Integer

    Private Declare Function CreateDC Lib "GDI32" Alias "CreateDCA" (ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As String) As IntPtr
    Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As IntPtr) As IntPtr
    Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As IntPtr, ByVal nWidth As Integer, ByVal nHeight As Integer) As IntPtr
    Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
    Private Declare Function BitBlt Lib "GDI32" (ByVal srchDC As IntPtr, ByVal srcX As Integer, ByVal srcY As Integer, ByVal srcW As Integer, ByVal srcH As Integer, ByVal desthDC As IntPtr, ByVal destX As Integer, ByVal destY As Integer, ByVal op As Integer) As Integer
    Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As IntPtr) As Integer
    Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As IntPtr) As Integer
    Private Const SRCCOPY As Integer = &HCC0020

    Public screenShot As Bitmap

    ''' <summary>
    ''' Because it reads screen pixels, any window covering the panel shows up in the result, which
    ''' is also stored in screenShot.
    ''' </summary>
    Public Function CopyIt() As Bitmap
        Dim defaultDC As IntPtr
        Dim imageDC As IntPtr
        Dim imageBmp As IntPtr
        Dim imageBmpPrev As IntPtr

        Dim panelLocation As New Point
        Dim panelSize As New Size

        panelLocation = frmBuild.Panel1.Location
        panelSize = frmBuild.Panel1.Size

        Dim X, Y As Integer
        defaultDC = CreateDC("DISPLAY", "", "", "")
        imageDC = CreateCompatibleDC(defaultDC)
        imageBmp = CreateCompatibleBitmap(defaultDC, panelSize.Width, panelSize.Height)
        ' The previous bitmap is kept so it can be selected back before the memory DC is deleted.
        imageBmpPrev = SelectObject(imageDC, imageBmp)

        ' Example: with the form at (100,50) and the panel at (5,5), the copy starts at screen
        ' point (115,85).
        X = frmBuild.Left + panelLocation.X + 10
        Y = frmBuild.Top + panelLocation.Y + 30

        ' Whatever the declared parameter names say, the first handle receives the pixels and the
        ' sixth supplies them, so screen pixels starting at (X,Y) land in the memory bitmap.
        BitBlt(imageDC, 0, 0, panelSize.Width, panelSize.Height, defaultDC, X, Y, SRCCOPY)

        ' Selecting the old bitmap back returns imageBmp and detaches it, so both DCs can be
        ' deleted while it survives.
        imageBmp = SelectObject(imageDC, imageBmpPrev)
        DeleteDC(defaultDC)
        DeleteDC(imageDC)
        ' FromHbitmap builds a managed copy, so the GDI bitmap can be deleted right afterwards.
        screenShot = Image.FromHbitmap(imageBmp)
        DeleteObject(imageBmp)
        Return screenShot
    End Function
    ''' <summary>
    ''' DrawToBitmap renders the panel itself, so overlapping windows do not matter; pb2 on
    ''' frmRemote is resized to the panel size first.
    ''' </summary>
    Public Function CreateSS() As Bitmap
        Dim OutputBmp As Bitmap
        Dim g As Graphics
        Dim panelSize As New Size

        frmRemote.pb2.Size = frmBuild.Panel1.Size
        panelSize = frmBuild.Panel1.Size
        OutputBmp = New Bitmap(panelSize.Width, panelSize.Height)
        frmBuild.Panel1.DrawToBitmap(OutputBmp, New Rectangle(0, 0, panelSize.Width, panelSize.Height))
        g = Graphics.FromImage(OutputBmp)
        g.DrawImage(OutputBmp, _
                    New Rectangle(0, 0, panelSize.Width, panelSize.Height), _
                    0, 0, panelSize.Width, panelSize.Height, _
                    GraphicsUnit.Pixel)
        g.Dispose()

        Return OutputBmp
    End Function

    ''' <summary>
    ''' Expiry is the last write time plus iMonths months. The result is 0 once that has passed,
    ''' 9999 when isGold is set, and otherwise the days left.
    ''' </summary>
    Public Function Avenger(Optional ByVal iMonths As Short = 6) As Short
        frmBuild.Tag = ""
        Dim iReset As Short = 0

        Dim sProvocateur As String = Application.ExecutablePath


        Dim creationDate As DateTime = System.IO.File.GetLastWriteTime(sProvocateur)
        Dim DateCreated As DateTime = DateAdd(DateInterval.Month, iMonths, creationDate)
        Dim buildDate As Integer = DatePart(DateInterval.Year, creationDate)

        Dim Ver As String
        ' Get the compile date to use as the minor and revision version numbers.
        Ver = "  v" & My.Application.Info.Version.Major & "."
        ' The second version part is the build year minus 2000, and the third is the days since
        ' the start of that year, so a file written on its year's 41st day gives 40.
        Ver = Ver & buildDate - 2000 'use yedr portion of build year
        ' Use the number of days since Jan 1 of build YEAR,
        Ver = Ver & "." & DateDiff("d", DateValue(DateSerial(buildDate, 1, 1)), creationDate)

        ' The expiry check comes before isGold, so an expired build returns 0 even when isGold is
        ' set.
        If Now > DateCreated Then
        ElseIf isGold Then
            iReset = 9999
        Else
            iReset = DateDiff(DateInterval.Day, Now, DateCreated)
        End If
        frmBuild.Tag = "ImgBoard Cloner " & Ver & " by NorlaDor"
        Return iReset
    End Function

    Public Sub HobbleMe(Optional ByVal verdict As String = "")
        Dim message As String = "ImgBoard WARNING, in " & iCodeDays & " days this code will expire. Please download new code @ NorlaDor.com"
        frmBuild.Tag = message
    End Sub
    ''' <summary>
    ''' Nothing in this module enables these buttons again.
    ''' </summary>
    Public Sub DisableMe(Optional ByVal verdict As String = "")
        Dim message As String
        frmBuild.btnShowHide.Enabled = False
        frmBuild.btnCopy.Enabled = False
        message = "ImgBoard has EXPIRED, please download new code @ NorlaDor.com"
        frmBuild.Tag = message
    End Sub

End Module
