Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowWithAvengersTitleAndTheCloneHidden()
        OnForms.Run(
            Sub()
                Dim title As String = Nothing
                Dim cloneShown As Boolean = True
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
                If Avenger(6) < 60 Then HobbleMe()
                Assert.Equal(My.MyProject.Forms.frmBuild.Tag, title)
                Assert.False(cloneShown)
            End Sub)
    End Sub
End Class
