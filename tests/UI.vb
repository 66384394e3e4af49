<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The tests' own helpers: one thread with a message loop where every form lives, a start of the
''' program, and the answering of the dialogs and message boxes that a handler opens. The saved
''' events go to a folder of the tests' own (Mono reads XDG_CONFIG_HOME), so the user's stay alone.
''' </summary>
Friend Module UI
    Public ReadOnly Folder As String = MakeFolder()
    Public ReadOnly Red As String = Path.Combine(Folder, "red.png")
    Public ReadOnly Blue As String = Path.Combine(Folder, "blue, and more.png")
    Public ReadOnly Wallpaper As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), ".wallpaper")
    Private marshal As Control

    Private Function MakeFolder() As String
        Dim made As String = Path.Combine(Path.GetTempPath(), "wallpaperchangescheduler-tests")
        Directory.CreateDirectory(made)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", made)
        For Each name In {"red.png", "blue, and more.png", "notimage.txt"}
            File.WriteAllText(Path.Combine(made, name), "")
        Next
        Return made
    End Function

    ''' <summary>
    ''' Runs a test's body on the forms' thread; fails it if it has not ended within a minute, or
    ''' at once when that thread could not start (under Mono, now and then, no display opens).
    ''' </summary>
    Public Sub OnUI(ByVal body As Action)
        If marshal Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim failure As Exception = Nothing
            Dim loopThread As New Thread(Sub()
                                             Try
                                                 Dim made As New Control()
                                                 Dim handle As IntPtr = made.Handle
                                                 marshal = made
                                             Catch ex As Exception
                                                 failure = ex
                                             End Try
                                             ready.Set()
                                             If failure Is Nothing Then Application.Run()
                                         End Sub)
            loopThread.IsBackground = True
            loopThread.SetApartmentState(ApartmentState.STA)
            loopThread.Start()
            ready.WaitOne()
            If failure IsNot Nothing Then Throw New Exception("the forms' thread did not start", failure)
        End If
        Dim result As IAsyncResult = marshal.BeginInvoke(body)
        Assert.True(result.AsyncWaitHandle.WaitOne(60000), "the test did not end within a minute")
        marshal.EndInvoke(result)
    End Sub

    ''' <summary>
    ''' Starts the program afresh with these events saved: what a test before left open is closed,
    ''' then startupcheck is shown, as My.Application shows its main form.
    ''' </summary>
    Public Sub Start(ByVal ParamArray changes() As ChangeInformation)
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
            open.Close()
        Next
        App.Forms.startupcheck.Changes = changes.ToList()
        SaveDatabase()
        App.Forms.startupcheck.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The image path that the desktop stand-in was given during check, or Nothing.
    ''' </summary>
    Public Function Applied(ByVal check As Action) As String
        File.Delete(Wallpaper)
        check()
        Return If(File.Exists(Wallpaper), File.ReadAllText(Wallpaper), Nothing)
    End Function

    ''' <summary>
    ''' Runs click, and answer with the modal form that it opens; fails when none opens. A failure
    ''' inside answer closes that form and is thrown again once click has returned.
    ''' </summary>
    Public Sub Answering(ByVal answer As Action(Of Form), ByVal click As Action)
        Dim answered As Boolean = False
        Dim failure As Exception = Nothing
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   answered = True
                                   Try
                                       answer(dialog)
                                   Catch ex As Exception
                                       failure = ex
                                       dialog.Close()
                                   End Try
                               End Sub
        timer.Start()
        click()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception("answering the dialog failed", failure)
        Assert.True(answered, "no dialog opened")
    End Sub

    ''' <summary>
    ''' Clicks the button of a message box or file dialog that bears this text.
    ''' </summary>
    Public Sub ClickButton(ByVal dialog As Form, ByVal text As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub
End Module
