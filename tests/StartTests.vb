''' <summary>
''' Starts the program through My.MyApplication.Main and checks the start title and the hidden
''' clone. It then checks Avenger, HobbleMe and DisableMe, which set the main window's Tag from the
''' executable's write time and disable the clone buttons once the time has run out.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowWithAvengersTitleAndTheCloneHidden()
        OnForms.Run(
            Sub()
                Dim title As String = Nothing
                Dim cloneShown As Boolean = True
                ' Idle fires once the message loop runs, after Load. The handler reads the title
                ' and the clone's visibility, then closes the main window so Main returns.
                Dim seen As EventHandler =
                    Sub()
                        Dim main As frmBuild = Application.OpenForms.OfType(Of frmBuild)().Single()
                        title = main.Text
                        cloneShown = My.MyProject.Forms.frmRemote.Visible
                        main.Close()
                    End Sub
                AddHandler Application.Idle, seen
                My.MyApplication.Main(New String() {})
                RemoveHandler Application.Idle, seen
                ' When Avenger(6) is below 60, the start is expected to have put the warning into
                ' Tag, so HobbleMe is called to make the expected Tag match.
                If Avenger(6) < 60 Then HobbleMe()
                Assert.Equal(My.MyProject.Forms.frmBuild.Tag, title)
                Assert.False(cloneShown)
            End Sub)
    End Sub

    <Fact>
    Public Sub AvengerGivesNoDaysOncePastTheMonthsAndTheDaysLeftOtherwise()
        OnForms.Run(
            Sub()
                Dim written As Date = IO.File.GetLastWriteTime(Application.ExecutablePath)
                ' With zero months allowed the time is already past, so no days are left.
                Assert.Equal(0S, Avenger(0))
                ' The title is built from the major version, the write year less 2000, and the
                ' write day of year less 1.
                Assert.Equal(String.Format("ImgBoard Cloner   v{0}.{1}.{2} by NorlaDor", My.MyProject.Application.Info.Version.Major,
                                           written.Year - 2000, written.DayOfYear - 1), My.MyProject.Forms.frmBuild.Tag)
                ' Days left are counted from now to 600 months past the write time, and
                ' Avenger(600) may lie up to one day below this count.
                Dim daysLeft As Integer = (written.AddMonths(600) - Now).TotalDays
                Assert.InRange(Avenger(600), daysLeft - 1, daysLeft)
            End Sub)
    End Sub

    <Fact>
    Public Sub FewDaysLeftWarnAndExpiryDisablesTheClone()
        OnForms.Run(
            Sub()
                Dim main As frmBuild = Board()
                ' With 12 days set, HobbleMe puts that count into the warning in Tag.
                iCodeDays = 12
                HobbleMe()
                Assert.Equal("ImgBoard WARNING, in 12 days this code will expire. Please download new code @ NorlaDor.com", main.Tag)
                ' DisableMe turns off both clone buttons and puts the expired text in Tag.
                DisableMe()
                Assert.False(main.btnShowHide.Enabled)
                Assert.False(main.btnCopy.Enabled)
                Assert.Equal("ImgBoard has EXPIRED, please download new code @ NorlaDor.com", main.Tag)
            End Sub)
    End Sub
End Class
