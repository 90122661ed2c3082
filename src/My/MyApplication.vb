Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Starts the application on the default frmBuild instance of My.Forms.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ImgBoard.My.MyProject.Forms.frmBuild
        End Sub
    End Class
End Namespace
