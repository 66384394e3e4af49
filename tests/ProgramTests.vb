''' <summary>
''' One test a job, through the program's own forms and handlers.
''' </summary>
Public Class ProgramTests
    ''' <summary>
    ''' Built the same way as the path startupcheck_Load checks, so the tests can delete the startup
    ''' shortcut, read what was written to it and see whether it exists.
    ''' </summary>
    Private Shared ReadOnly Shortcut As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "wallpaperchangescheduler.lnk"

    ''' <summary>
    ''' A start must hide startupcheck, run its timer, list the saved events in main, recreate the
    ''' deleted shortcut, and apply the logon event but not the weekly one.
    ''' </summary>
    <Fact>
    Public Sub StartShowsMainWithTheSavedEventsMakesTheShortcutAndAppliesLogonEvents()
        OnUI(Sub()
                 ' Deleted first so that the shortcut can only exist afterwards if this start made
                 ' it; File.Delete does not throw when the file is absent.
                 File.Delete(Shortcut)
                 ' Cleared so that whatever image is found there afterwards was applied during
                 ' this start.
                 File.Delete(Wallpaper)
                 Start(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Weekly, "3,14,30", "Wednesdays"),
                       New ChangeInformation(Blue, WallpaperStyle.Fill, TriggerType.Logon, "", "Morning"))
                 Assert.False(App.Forms.startupcheck.Visible)
                 Assert.True(App.Forms.startupcheck.t.Enabled)
                 Assert.True(App.Forms.main.Visible)
                 ' The second saved event is the logon one, so rows keep the saved order; a row
                 ' holds the name, the trigger's enum name and the image path.
                 Dim row As DataGridViewRow = App.Forms.main.table.Rows(1)
                 Assert.Equal({"Morning", "Logon", Blue}, row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
                 Assert.Equal(2, App.Forms.main.table.Rows.Count)
                 ' Blue, not Red: only the logon event was applied at the start.
                 Assert.Equal(Blue, File.ReadAllText(Wallpaper))
                 ' Save writes the target and the working directory as two lines: the executable's
                 ' path and its folder.
                 Assert.Equal({Application.ExecutablePath, Application.StartupPath}, File.ReadAllLines(Shortcut))
             End Sub)
    End Sub

    ''' <summary>
    ''' Every input is set for every kind, so the saved Args show that each kind keeps only its own
    ''' fields.
    ''' </summary>
    <Fact>
    Public Sub AddEventStoresEachTriggerWithItsArgsAndStyle()
        OnUI(Sub()
                 Start()
                 ' Each tuple is the combo text, the stored trigger and the expected Args:
                 ' Wednesdays is DayOfWeek 3, so weekly gives "3,14,30", daily takes the time
                 ' fields "14,30", mouse idle the mouse fields "2,15", and the last two kinds
                 ' store nothing.
                 Dim kinds = {Tuple.Create("Weekly", TriggerType.Weekly, "3,14,30"), Tuple.Create("Daily", TriggerType.Daily, "14,30"),
                              Tuple.Create("On mouse idle", TriggerType.MouseIdle, "2,15"), Tuple.Create("On mouse move", TriggerType.MouseMove, ""),
                              Tuple.Create("At logon", TriggerType.Logon, "")}
                 For Each kind In kinds
                     ' addB opens addevent modally, so its fields are filled in from the timer
                     ' inside Answering while the dialog is up.
                     Answering(Sub(dialog)
                                   Dim add = App.Forms.addevent
                                   add.triggerC.SelectedItem = kind.Item1
                                   add.day2.SelectedItem = "Wednesdays"
                                   add.time1.Value = 14
                                   add.time2.Value = 30
                                   add.mouse1.Value = 2
                                   add.mouse2.Value = 15
                                   add.styleC.SelectedItem = "Fit"
                                   add.pathT.Text = Red
                                   add.nameT.Text = kind.Item1
                                   add.OK_Button.PerformClick()
                               End Sub, AddressOf App.Forms.main.addB.PerformClick)
                     ' Read back from the file, so each kind is checked after a full save and
                     ' load, appended last.
                     Dim saved As ChangeInformation = LoadDatabase().Last()
                     Assert.Equal({kind.Item1, kind.Item2.ToString(), Red, kind.Item3, "Fit"}, {saved.Name, saved.Trigger.ToString(), saved.ImagePath, saved.Args, saved.Wallstyle.ToString()})
                     Dim row As DataGridViewRow = App.Forms.main.table.Rows(App.Forms.main.table.Rows.Count - 1)
                     Assert.Equal({kind.Item1, kind.Item2.ToString(), Red}, row.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))
                 Next
                 ' Adding never replaces: five kinds leave five events.
                 Assert.Equal(5, App.Forms.startupcheck.Changes.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub CreateRefusesMissingOrNonImagePathsAndBrowseFillsThePath()
        OnUI(Sub()
                 Start()
                 Answering(Sub(dialog)
                               Dim add = App.Forms.addevent
                               ' missing.png does not exist; notimage.txt exists, created empty by
                               ' MakeFolder.
                               For Each bad In {Path.Combine(Folder, "missing.png"), Path.Combine(Folder, "notimage.txt")}
                                   add.pathT.Text = bad
                                   ' The colour changes as soon as the text is set, before OK is
                                   ' pressed.
                                   Assert.Equal(Color.LightCoral, add.pathT.BackColor)
                                   ' OK with a bad path opens a message box; after its OK the add
                                   ' dialog must still be open.
                                   Answering(Sub(box) ClickButton(box, "OK"), AddressOf add.OK_Button.PerformClick)
                                   Assert.True(add.Visible)
                               Next
                               Answering(Sub(files)
                                             ' The file dialog's name box is its one ComboBox that
                                             ' can be typed in.
                                             files.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Red
                                             ClickButton(files, "Open")
                                         End Sub, AddressOf add.browseB.PerformClick)
                               Assert.Equal(Red, add.pathT.Text)
                               Assert.Equal(Color.LightGreen, add.pathT.BackColor)
                               add.Cancel_Button.PerformClick()
                           End Sub, AddressOf App.Forms.main.addB.PerformClick)
                 ' Cancel after the refused attempts must leave no event behind.
                 Assert.Empty(App.Forms.startupcheck.Changes)
             End Sub)
    End Sub

    <Fact>
    Public Sub EditOpensFilledInFromTheEventAndReplacesItInPlace()
        OnUI(Sub()
                 Start(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Weekly, "3,14,30", "W"),
                       New ChangeInformation(Blue, WallpaperStyle.Tile, TriggerType.Daily, "9,5", "D"),
                       New ChangeInformation(Red, WallpaperStyle.Fill, TriggerType.MouseIdle, "2,15", "I"))
                 Dim main = App.Forms.main
                 Dim add = App.Forms.addevent
                 ' What the open dialog shows, joined by spaces: a daily event hides day2, so the
                 ' empty string gives two spaces after "Daily", and the OK button reads Edit.
                 Dim expected = {"Weekly Wednesdays 14 30 Fit " & Red & " W Edit", "Daily  9 5 Tile " & Blue & " D Edit", "On mouse idle 2 15 Fill " & Red & " I Edit"}
                 ' Only the weekly and daily rows are checked here; the third row is opened by a
                 ' double-click below.
                 For index = 0 To 1
                     main.table.ClearSelection()
                     main.table.Rows(index).Selected = True
                     ' Captured inside the dialog and compared after it closes, so a mismatch
                     ' cannot leave the dialog open.
                     Dim shown As String = Nothing
                     Answering(Sub(dialog)
                                   shown = String.Join(" ", add.triggerC.SelectedItem, If(add.day2.Visible, add.day2.SelectedItem, ""), add.time1.Value, add.time2.Value, add.styleC.SelectedItem, add.pathT.Text, add.nameT.Text, add.OK_Button.Text)
                                   add.Cancel_Button.PerformClick()
                               End Sub, AddressOf main.editB.PerformClick)
                     Assert.Equal(expected(index), shown)
                 Next
                 ' A double-click on the third row edits it: mouse idle becomes daily at 7:45.
                 main.table.ClearSelection()
                 main.table.Rows(2).Selected = True
                 ' OnCellDoubleClick is protected, so reflection raises the event a user's
                 ' double-click would.
                 Dim doubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                 Answering(Sub(dialog)
                               Assert.Equal("On mouse idle 2 15", String.Join(" ", add.triggerC.SelectedItem, add.mouse1.Value, add.mouse2.Value))
                               add.triggerC.SelectedItem = "Daily"
                               add.time1.Value = 7
                               add.time2.Value = 45
                               add.nameT.Text = "I2"
                               add.OK_Button.PerformClick()
                           End Sub, Sub() doubleClick.Invoke(main.table, {New DataGridViewCellEventArgs(0, 2)}))
                 ' The edited event keeps its third place in the file instead of being appended.
                 Assert.Equal({"W", "D", "I2"}, LoadDatabase().Select(Function(c) c.Name))
                 Dim edited As ChangeInformation = App.Forms.startupcheck.Changes(2)
                 ' Only the trigger, times and name changed, so the style stays Fill and Args
                 ' becomes "7,45".
                 Assert.Equal({"Daily", "7,45", "Fill"}, {edited.Trigger.ToString(), edited.Args, edited.Wallstyle.ToString()})
                 Assert.Equal("I2", main.table.Rows(2).Cells(0).Value)
                 ' After a header sorts the rows (W, I2, D), Edit opens the event of the row selected.
                 main.table.Sort(main.table.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                 main.table.ClearSelection()
                 main.table.Rows(2).Selected = True
                 Answering(Sub(dialog)
                               Assert.Equal("D", add.nameT.Text)
                               add.Cancel_Button.PerformClick()
                           End Sub, AddressOf main.editB.PerformClick)
                 ' A double-click that leaves no row selected (Ctrl+double-click) opens nothing and does not throw.
                 main.table.ClearSelection()
                 ' With no row selected this must return without a dialog; an exception would
                 ' surface from Invoke and fail the test.
                 doubleClick.Invoke(main.table, {New DataGridViewCellEventArgs(0, 2)})
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoveEventsTakesAwayTheSelectedRowsAndTheirEvents()
        OnUI(Sub()
                 ' The same array of three logon events starts the program again for the sorted
                 ' case.
                 Dim abc = {"A", "B", "C"}.Select(Function(n) New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Logon, "", n)).ToArray()
                 Start(abc)
                 Dim main = App.Forms.main
                 main.table.ClearSelection()
                 main.table.Rows(0).Selected = True
                 main.table.Rows(2).Selected = True
                 ' Rows 0 and 2 are A and C, so only B may remain, in Changes, the file and the
                 ' table.
                 main.removeB.PerformClick()
                 Assert.Equal({"B"}, App.Forms.startupcheck.Changes.Select(Function(c) c.Name))
                 Assert.Equal({"B"}, LoadDatabase().Select(Function(c) c.Name))
                 Assert.Equal("B", main.table.Rows.Cast(Of DataGridViewRow).Single().Cells(0).Value)
                 ' After a header sorts the rows (C, B, A), Remove takes away the events of the rows selected.
                 Start(abc)
                 ' Start closed the former main, so the default instance is fetched again.
                 main = App.Forms.main
                 ' Descending gives C, B, A, so rows 0 and 1 are C and B and only A must be left.
                 main.table.Sort(main.table.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                 main.table.ClearSelection()
                 main.table.Rows(0).Selected = True
                 main.table.Rows(1).Selected = True
                 main.removeB.PerformClick()
                 Assert.Equal({"A"}, LoadDatabase().Select(Function(c) c.Name))
             End Sub)
    End Sub

    <Fact>
    Public Sub EditAndRemoveButtonsFollowTheSelection()
        OnUI(Sub()
                 Start(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Logon, "", "A"),
                       New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Logon, "", "B"))
                 Dim main = App.Forms.main
                 ' Each button's text, or a dash while it is hidden.
                 Dim buttons = Function() String.Join(" ", If(main.removeB.Visible, main.removeB.Text, "-"), If(main.editB.Visible, main.editB.Text, "-"))
                 main.table.ClearSelection()
                 Assert.Equal("- -", buttons())
                 main.table.Rows(1).Selected = True
                 Assert.Equal("Remove Event Edit Event", buttons())
                 main.table.Rows(0).Selected = True
                 ' Row 1 stays selected, so two rows are now selected: Remove turns plural and
                 ' Edit is hidden.
                 Assert.Equal("Remove Events -", buttons())
             End Sub)
    End Sub

    <Fact>
    Public Sub OptionsMenuOpensUnderItsButtonWhichIsGrayUntilItCloses()
        OnUI(Sub()
                 Start()
                 Dim main = App.Forms.main
                 main.optionsB.PerformClick()
                 Assert.True(main.optionsM.Visible)
                 ' The menu's top-left corner must sit at the button's bottom-left corner, in
                 ' screen coordinates.
                 Assert.Equal(main.optionsB.PointToScreen(New Point(0, main.optionsB.Height)), main.optionsM.Location)
                 Assert.Equal(Color.Gray, main.optionsB.BackColor)
                 main.optionsM.Close()
                 Assert.Equal(Color.White, main.optionsB.BackColor)
             End Sub)
    End Sub

    <Fact>
    Public Sub PauseStopsTheTimerWithACheckMarkAndASecondClickStartsIt()
        OnUI(Sub()
                 Start()
                 Dim pause = App.Forms.main.PauseScheduledEventsToolStripMenuItem
                 pause.PerformClick()
                 ' t stopped means no scheduled event is checked until the second click.
                 Assert.Equal({True, False}, {pause.Checked, App.Forms.startupcheck.t.Enabled})
                 pause.PerformClick()
                 Assert.Equal({False, True}, {pause.Checked, App.Forms.startupcheck.t.Enabled})
             End Sub)
    End Sub

    ''' <summary>
    ''' The shortcut exists here because startupcheck_Load makes it on each start.
    ''' </summary>
    <Fact>
    Public Sub UninstallShortcutDeletesTheShortcutOnlyAfterYes()
        OnUI(Sub()
                 Start()
                 Dim uninstall = App.Forms.main.UninstallShortcutToolStripMenuItem
                 Answering(Sub(box) ClickButton(box, "No"), AddressOf uninstall.PerformClick)
                 Assert.True(File.Exists(Shortcut))
                 Answering(Sub(box) ClickButton(box, "Yes"), AddressOf uninstall.PerformClick)
                 Assert.False(File.Exists(Shortcut))
             End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsItsMessageBox()
        OnUI(Sub()
                 Start()
                 Dim caption As String = Nothing
                 Answering(Sub(box)
                               caption = box.Text
                               ClickButton(box, "OK")
                           End Sub, AddressOf App.Forms.main.AboutThisProgramToolStripMenuItem.PerformClick)
                 Assert.Equal("About Wallpaper Change Scheduler", caption)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClosingMainKeepsTheProgramRunningAndTheTrayIconShowsMainAgain()
        OnUI(Sub()
                 Start(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Logon, "", "A"))
                 Dim program = App.Forms.startupcheck
                 ' main is not the application's main form, so closing it does not end the
                 ' program.
                 App.Forms.main.Close()
                 Assert.False(program.IsDisposed)
                 Assert.True(program.t.Enabled)
                 ' A tray icon cannot be double-clicked from code and the handler is private, so
                 ' reflection calls it with the tray as sender.
                 GetType(startupcheck).GetMethod("tray_DoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(program, {program.tray, EventArgs.Empty})
                 Assert.True(App.Forms.main.Visible)
                 Assert.Equal(1, App.Forms.main.table.Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseProgramCompletelyEndsItAndTheEventsComeBackAtTheNextStart()
        OnUI(Sub()
                 ' The name holds a comma and a tab, and the second event has empty Args and name:
                 ' the name is the last of at most five tab-split fields, so its tab stays in it,
                 ' and empty fields still count.
                 Dim before = {New ChangeInformation(Blue, WallpaperStyle.Centre, TriggerType.MouseIdle, "10,55", "Lunch, then " & vbTab & "walk"),
                               New ChangeInformation(Red, WallpaperStyle.Stretch, TriggerType.MouseMove, "", "")}
                 Start(before)
                 Dim program = App.Forms.startupcheck
                 App.Forms.main.CloseProgramCompletelyToolStripMenuItem.PerformClick()
                 Assert.True(program.IsDisposed)
                 ' A disposed form's default instance is made anew, so this Show runs a fresh Load
                 ' that reads the file.
                 App.Forms.startupcheck.Show()
                 Dim fields = Function(c As ChangeInformation) String.Join("|", c.ImagePath, c.Wallstyle, c.Trigger, c.Args, c.Name)
                 Assert.Equal(before.Select(fields), App.Forms.startupcheck.Changes.Select(fields))
             End Sub)
    End Sub
End Class
