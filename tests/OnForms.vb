<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on a thread of their own, as the program's one UI thread: the default
''' instances of My.Forms belong to the thread, so each test starts from new forms.
''' </summary>
Module OnForms
    Public Sub Run(ByVal steps As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Threading.Thread(
            Sub()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                Finally
                    For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        form.Dispose()
                    Next
                End Try
            End Sub)
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Shows the main window, so that its Load has run, and hands it back.</summary>
    Public Function Board() As frmBuild
        My.MyProject.Forms.frmBuild.Show()
        Return My.MyProject.Forms.frmBuild
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as Windows Forms does.</summary>
    Public Sub Raise(ByVal control As Control, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic,
                                    Nothing, New Type() {e.GetType()}, Nothing).Invoke(control, New Object() {e})
    End Sub

    Public Function Mouse(ByVal button As MouseButtons, Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0) As MouseEventArgs
        Return New MouseEventArgs(button, 1, x, y, 0)
    End Function

    Public Function Files(ByVal path As String) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
    End Function

    ''' <summary>
    ''' A new file name in the tests' own folder. The names end in .img: Mono's file dialogs make
    ''' thumbnails of the image files they list, and one closed meanwhile can deadlock.
    ''' </summary>
    Public Function NewFileName() As String
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pictures")
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, Guid.NewGuid().ToString() & ".img")
    End Function

    ''' <summary>Writes a white PNG picture with a red 10 x 10 block at its top left corner.</summary>
    Public Function NewPicture(ByVal width As Integer, ByVal height As Integer) As String
        Dim path As String = NewFileName()
        Using picture As New Bitmap(width, height), g As Graphics = Graphics.FromImage(picture)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Red, 0, 0, 10, 10)
            picture.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>Once the next modal dialog opens, hands it to answer.</summary>
    Public Sub WhenDialogOpens(ByVal answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Exit Sub
                timer.Dispose()
                answer(dialog)
            End Sub
        timer.Start()
    End Sub

    ''' <summary>Types the text where the dialog waits for it, and accepts.</summary>
    Public Sub Accept(ByVal dialog As Form, ByVal text As String)
        dialog.ActiveControl.Text = text
        dialog.AcceptButton.PerformClick()
    End Sub
End Module
