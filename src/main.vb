''' <summary>
''' Shows the scheduled wallpaper changes held in startupcheck.Changes in a grid and lets the user
''' add, edit and remove them through the addevent dialog. Add and edit both turn the dialog's
''' trigger choice into a TriggerType and a comma-separated Args string, store a new
''' ChangeInformation, call SaveDatabase and rebuild the grid with UpdateTable. Remove deletes list
''' entries and rows directly, then saves. The options menu pauses or resumes the startupcheck.t
''' timer, deletes the startup shortcut, or closes startupcheck.
''' </summary>
Public Class main
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        UpdateTable()
    End Sub

    ''' <summary>
    ''' Rows are rebuilt in list order, and each row's Tag holds its entry, so that remove and edit
    ''' find the right entry even after a column header has sorted the rows.
    ''' </summary>
    Public Sub UpdateTable()
        table.Rows.Clear()
        For Each chngobj In startupcheck.Changes
            table.Rows(table.Rows.Add(chngobj.Name, chngobj.Trigger.ToString, chngobj.ImagePath)).Tag = chngobj
        Next
    End Sub

    ''' <summary>
    ''' The dialog is the shared default instance, so every field is reset to the new-event defaults
    ''' before it is shown; otherwise values from the last add or edit would remain.
    ''' </summary>
    Private Sub addB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles addB.Click
        addevent.day1.Show()
        addevent.day2.Show()
        addevent.daytimeG.Show()
        addevent.mouseG.Hide()
        addevent.day2.SelectedItem = "Sundays"
        addevent.triggerC.SelectedItem = "Weekly"
        addevent.styleC.SelectedItem = "Stretch"
        addevent.nameT.Text = ""
        addevent.pathT.Text = ""
        addevent.pathT.BackColor = Color.White
        addevent.time1.Value = 12
        addevent.time2.Value = 0
        addevent.mouse1.Value = 1
        addevent.mouse2.Value = 0
        addevent.OK_Button.Text = "Create"
        addevent.ShowDialog()
        ' ShowDialog blocks until the dialog closes, so DialogResult here reflects how the user
        ' left it.
        If addevent.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim trigger As TriggerType = -1
            Dim args As String = ""
            ' Args layout depends on the trigger: Weekly is "day,hour,minute" (Sundays at 12:00
            ' gives "0,12,0"), Daily is "hour,minute", mouse idle is the two mouse values, and
            ' mouse move and logon keep an empty string. editB_Click decodes these by counting
            ' commas.
            Select Case addevent.triggerC.SelectedItem
                Case "Weekly"
                    trigger = TriggerType.Weekly
                    args = addevent.day2.SelectedIndex & "," & addevent.time1.Value & "," & addevent.time2.Value
                Case "Daily"
                    trigger = TriggerType.Daily
                    args = addevent.time1.Value & "," & addevent.time2.Value
                Case "On mouse idle"
                    trigger = TriggerType.MouseIdle
                    args = addevent.mouse1.Value & "," & addevent.mouse2.Value
                Case "On mouse move"
                    trigger = TriggerType.MouseMove
                Case "At logon"
                    trigger = TriggerType.Logon
            End Select
            ' Arguments go in the order path, style index, trigger, args, name, and the style is
            ' stored as styleC's position.
            startupcheck.Changes.Add(New ChangeInformation(addevent.pathT.Text, addevent.styleC.SelectedIndex, trigger, args, addevent.nameT.Text))
            SaveDatabase()
            UpdateTable()
        End If
    End Sub

    Private Sub removeB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles removeB.Click
        ' For each row, the list entry in the row's Tag is removed before the row itself.
        For Each row As DataGridViewRow In table.SelectedRows
            startupcheck.Changes.Remove(row.Tag)
            table.Rows.Remove(row)
        Next
        SaveDatabase()
    End Sub

    Private Sub editB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles editB.Click
        ' The row's Tag is looked up rather than the row index, so the right entry is found after
        ' sorting; the index is reused to replace the entry in place and keep list order.
        Dim index As Integer = startupcheck.Changes.IndexOf(table.SelectedRows(0).Tag)
        Dim args As String = startupcheck.Changes(index).Args
        Dim name As String = startupcheck.Changes(index).Name
        Dim imgpath As String = startupcheck.Changes(index).ImagePath
        Dim trigger As TriggerType = startupcheck.Changes(index).Trigger
        Dim wallstyle As WallpaperStyle = startupcheck.Changes(index).Wallstyle
        ' Only Weekly args have three parts, so a count of 3 identifies a weekly entry and its
        ' first part is the day. Daily and mouse idle have two parts, and an empty string splits
        ' into one.
        If args.Split(",").Count = 3 Then
            addevent.day2.SelectedIndex = args.Split(",").ElementAt(0)
            addevent.day2.Show()
        Else
            addevent.day2.Hide()
        End If
        ' This relies on each TriggerType value equalling the position of its item in triggerC,
        ' and on each style value matching its position in styleC.
        addevent.triggerC.SelectedIndex = trigger
        addevent.styleC.SelectedIndex = wallstyle
        ' The dialog's trigger handler is called directly, with this form as sender and no event
        ' args, after the trigger index is set.
        addevent.triggerC_SelectedIndexChanged(Me, Nothing)
        addevent.nameT.Text = name
        addevent.pathT.Text = imgpath
        addevent.pathT.BackColor = Color.LightGreen
        ' Defaults are set first so that fields not covered by the entry's args still show the
        ' values a new event would.
        addevent.time1.Value = 12
        addevent.time2.Value = 0
        addevent.mouse1.Value = 1
        addevent.mouse2.Value = 0
        If args.Split(",").Count = 3 Then
            addevent.time1.Value = args.Split(",").ElementAt(1)
            addevent.time2.Value = args.Split(",").ElementAt(2)
        Else
            ' With two parts, the trigger decides their meaning: mouse idle fills the mouse
            ' fields, Daily fills hour and minute. An empty args string matches neither branch, so
            ' the defaults stay.
            If trigger = TriggerType.MouseIdle Then
                addevent.mouse1.Value = args.Split(",").ElementAt(0)
                addevent.mouse2.Value = args.Split(",").ElementAt(1)
            ElseIf trigger = TriggerType.Daily Then
                addevent.time1.Value = args.Split(",").ElementAt(0)
                addevent.time2.Value = args.Split(",").ElementAt(1)
            End If
        End If
        addevent.OK_Button.Text = "Edit"
        addevent.ShowDialog()
        If addevent.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim trigger2 As TriggerType = -1
            Dim args2 As String = ""
            Select Case addevent.triggerC.SelectedItem
                Case "Weekly"
                    trigger2 = TriggerType.Weekly
                    args2 = addevent.day2.SelectedIndex & "," & addevent.time1.Value & "," & addevent.time2.Value
                Case "Daily"
                    trigger2 = TriggerType.Daily
                    args2 = addevent.time1.Value & "," & addevent.time2.Value
                Case "On mouse idle"
                    trigger2 = TriggerType.MouseIdle
                    args2 = addevent.mouse1.Value & "," & addevent.mouse2.Value
                Case "On mouse move"
                    trigger2 = TriggerType.MouseMove
                Case "At logon"
                    trigger2 = TriggerType.Logon
            End Select
            ' The new object replaces the old one at the same index, so the entry keeps its place
            ' in the list.
            startupcheck.Changes(index) = New ChangeInformation(addevent.pathT.Text, addevent.styleC.SelectedIndex, trigger2, args2, addevent.nameT.Text)
            SaveDatabase()
            UpdateTable()
        End If
    End Sub

    Private Sub table_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles table.CellDoubleClick
        ' editB_Click never reads e, so Nothing is passed.
        ' editB_Click reads SelectedRows(0), and a header cell or a Ctrl+double-click can leave none.
        If table.SelectedRows.Count > 0 Then editB_Click(sender, Nothing)
    End Sub

    Private Sub table_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles table.SelectionChanged
        ' Edit is offered for exactly one selected row because editB_Click reads only
        ' SelectedRows(0); remove works for any number.
        If table.SelectedRows.Count = 1 Then
            removeB.Text = "Remove Event"
            removeB.Show()
            editB.Show()
        ElseIf table.SelectedRows.Count > 1 Then
            removeB.Text = "Remove Events"
            removeB.Show()
            editB.Hide()
        Else
            removeB.Hide()
            editB.Hide()
        End If
    End Sub

    ''' <summary>
    ''' sender is typed as Control so its Height can place the menu directly under the button. The
    ''' gray color marks the menu as open until optionsM_Closed restores white.
    ''' </summary>
    Private Sub optionsB_Click(ByVal sender As System.Windows.Forms.Control, ByVal e As System.EventArgs) Handles optionsB.Click
        optionsM.Show(sender, 0, sender.Height)
        optionsB.BackColor = Color.Gray
    End Sub

    Private Sub PauseScheduledEventsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseScheduledEventsToolStripMenuItem.Click
        ' Checked means paused: clicking while checked restarts the timer and clears the check,
        ' otherwise it stops the timer and sets the check.
        If PauseScheduledEventsToolStripMenuItem.Checked Then
            startupcheck.t.Start()
            PauseScheduledEventsToolStripMenuItem.Checked = False
        Else
            startupcheck.t.Stop()
            PauseScheduledEventsToolStripMenuItem.Checked = True
        End If
    End Sub

    Private Sub UninstallShortcutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UninstallShortcutToolStripMenuItem.Click
        ' Removing the startup folder path leaves the file name with its leading separator; for
        ' example "C:\App\x.exe" with "C:\App" gives "\x.exe".
        Dim exename As String = Application.ExecutablePath.Replace(Application.StartupPath, "")
        Dim result As MsgBoxResult = MsgBox("Warning! If you remove the shortcut, the program will not run anymore until you manually execute " & exename & " again! Continue?", MsgBoxStyle.YesNo, "Uninstall")
        If result = MsgBoxResult.Yes Then
            ' The shortcut is deleted only if it exists in the user's Startup folder, and nothing
            ' happens when the user answers No.
            If IO.File.Exists(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "wallpaperchangescheduler.lnk") Then
                IO.File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "wallpaperchangescheduler.lnk")
            End If
        End If
    End Sub

    Private Sub CloseProgramCompletelyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseProgramCompletelyToolStripMenuItem.Click
        ' This closes the startupcheck form, which owns the Changes list and the timer, rather
        ' than this window.
        startupcheck.Close()
    End Sub

    Private Sub optionsM_Closed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles optionsM.Closed
        optionsB.BackColor = Color.White
    End Sub

    Private Sub AboutThisProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutThisProgramToolStripMenuItem.Click
        ' Paragraphs are joined with two line breaks each, so the message box shows them separated
        ' by a blank line.
        Dim about As String = "Wallpaper Change Scheduler is developed by SOLVOMEX and copyrighted in 2012 to BrimeVo Technologies."
        about &= vbCrLf & vbCrLf & "This program allows you to automatically change your desktop background image at certain times, days, or events by creating an unlimited schedule. The program starts seamlessly along with other startup programs and runs silently in the background, ready to change your wallpaper when required!"
        about &= vbCrLf & vbCrLf & "THIS SOFTWARE IS PROVIDED AS-IS, WITHOUT WARRANTY OF ANY KIND, EXPRESS OR IMPLIED, INCLUDING THE WARRANTIES OF MERCHANTIBILITY OR FITNESS FOR A PARTICULAR PURPOSE. BRIMEVO TECHNOLOGIES MAY NOT BE HELD RESPONSIBLE FOR ANY DAMAGE ARISING FROM OR WITH THE USE OF THE SOFTWARE. The user is responsible for their safety."
        MsgBox(about, MsgBoxStyle.Information, "About Wallpaper Change Scheduler")
    End Sub
End Class
