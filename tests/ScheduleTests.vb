''' <summary>
''' startupcheck's own check of each trigger kind, given the time and the cursor that t's Tick
''' would give it, with t paused; and the setting of the wallpaper in its style.
''' </summary>
Public Class ScheduleTests
    ' A Wednesday.
    Private Shared ReadOnly Wednesday As New DateTime(2026, 12, 16)
    ''' <summary>
    ''' A fixed cursor position, so only a different point counts as a move.
    ''' </summary>
    Private Shared ReadOnly Still As New Point(3, 7)

    ''' <summary>
    ''' With t stopped, only the test's own CheckEvents calls, with chosen times and cursors, can
    ''' apply an event.
    ''' </summary>
    Private Shared Function StartPaused(ByVal ParamArray changes() As ChangeInformation) As startupcheck
        Start(changes)
        App.Forms.startupcheck.t.Stop()
        Return App.Forms.startupcheck
    End Function

    <Fact>
    Public Sub WeeklyFiresOnceInItsMinuteOfItsDay()
        OnUI(Sub()
                 Dim program = StartPaused(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Weekly, "3,14,30", "W"))
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddHours(14).AddMinutes(29).AddSeconds(59), Still)))
                 ' 14:30:00 matches day 3, hour 14 and minute 30 at the first check in that
                 ' minute.
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddHours(14).AddMinutes(30), Still)))
                 ' Still minute 14:30, already checked, so no second firing.
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddHours(14).AddMinutes(30).AddSeconds(30), Still)))
                 ' The next day is DayOfWeek 4, not 3.
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddDays(1).AddHours(14).AddMinutes(30), Still)))
             End Sub)
    End Sub

    <Fact>
    Public Sub DailyFiresOnceInItsMinuteEachDay()
        OnUI(Sub()
                 Dim program = StartPaused(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Daily, "9,5", "D"))
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddHours(9).AddMinutes(4), Still)))
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddHours(9).AddMinutes(5).AddSeconds(10), Still)))
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddHours(9).AddMinutes(5).AddSeconds(50), Still)))
                 ' A new minute on the next day with the same hour and minute fires again.
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddDays(1).AddHours(9).AddMinutes(5), Still)))
             End Sub)
    End Sub

    <Fact>
    Public Sub MouseIdleFiresOnceTheCursorIsStillForItsTimeAndAgainOnlyAfterAMove()
        OnUI(Sub()
                 ' "1,30" is a TimeSpan of 90 seconds.
                 Dim program = StartPaused(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.MouseIdle, "1,30", "I"))
                 Dim moved As New Point(40, 50)
                 ' Puts the cursor at Still, so later checks with Still see no move.
                 program.CheckEvents(Wednesday, Still)
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(89), Still)))
                 ' At 90 seconds it fires and enters idleFired, which blocks the check at 300.
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(90), Still)))
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(300), Still)))
                 ' The move clears idleFired and restarts the idle time at zero.
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(301), moved)))
                 ' 391 is 301 plus 90, so it fires again.
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(391), moved)))
             End Sub)
    End Sub

    <Fact>
    Public Sub MouseMoveFiresWhenTheCursorHasMovedSinceTheLastCheck()
        OnUI(Sub()
                 Dim program = StartPaused(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.MouseMove, "", "M"))
                 program.CheckEvents(Wednesday, Still)
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(1), Still)))
                 Assert.Equal(Red, Applied(Sub() program.CheckEvents(Wednesday.AddSeconds(2), New Point(4, 7))))
             End Sub)
    End Sub

    <Fact>
    Public Sub LogonFiresAtStartOnly()
        OnUI(Sub()
                 Dim program As startupcheck = Nothing
                 Assert.Equal(Red, Applied(Sub() program = StartPaused(New ChangeInformation(Red, WallpaperStyle.Fit, TriggerType.Logon, "", "L"))))
                 ' CheckEvents has no Logon case, so even a moved cursor does not apply it again.
                 Assert.Null(Applied(Sub() program.CheckEvents(Wednesday, New Point(9, 9))))
             End Sub)
    End Sub

    <Fact>
    Public Sub AnAppliedEventPutsItsStyleInTheRegistryAndItsImageOnTheDesktop()
        OnUI(Sub()
                 Dim program = StartPaused()
                 ' "WallpaperStyle TileWallpaper" for each style in enum order; only Tile sets
                 ' TileWallpaper to 1.
                 Dim values = {"0 1", "0 0", "2 0", "6 0", "10 0"}
                 For Each style As WallpaperStyle In [Enum].GetValues(GetType(WallpaperStyle))
                     Assert.Equal(Blue, Applied(Sub() program.ApplyChange(New ChangeInformation(Blue, style, TriggerType.Daily, "1,2", "S"))))
                     Dim desktop = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Control Panel\Desktop")
                     Assert.Equal(values(style), desktop.GetValue("WallpaperStyle") & " " & desktop.GetValue("TileWallpaper"))
                 Next
             End Sub)
    End Sub
End Class
