Public Class startupcheck
    Public Changes As New List(Of ChangeInformation)

    ' For the mouse triggers: where the cursor was at the last check, when it last moved, and the
    ' mouse idle events fired since then. For weekly and daily events: the minute of the last check.
    Private lastCursor As Point
    Private lastMove As DateTime
    Private idleFired As New List(Of ChangeInformation)
    Private lastMinute As DateTime

    Private Declare Function SystemParametersInfo Lib "user32" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer
    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    Private Const SPIF_UPDATEINIFILE As Integer = 1
    Private Const SPIF_SENDWININICHANGE As Integer = 2

    Private Sub startupcheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Changes = LoadDatabase()
        ' The same path that main's Uninstall Program Shortcut deletes; each start puts it back.
        Dim shortcut As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & "wallpaperchangescheduler.lnk"
        If Not IO.File.Exists(shortcut) Then
            Dim link = CreateObject("WScript.Shell").CreateShortcut(shortcut)
            link.TargetPath = Application.ExecutablePath
            link.WorkingDirectory = Application.StartupPath
            link.Save()
        End If
        ' The program is started at logon by that shortcut, so "At logon" events fire now.
        For Each chngobj In Changes
            If chngobj.Trigger = TriggerType.Logon Then ApplyChange(chngobj)
        Next
        lastCursor = MousePosition
        lastMove = DateTime.Now
        tray.Icon = main.Icon
        t.Start()
        main.Show()
    End Sub

    Private Sub startupcheck_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' No window of its own: main and the tray icon are all that is seen of the program.
        Hide()
    End Sub

    Private Sub startupcheck_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The tray icon goes while the message loop still runs: left to the form's disposal, the
        ' end of the program hung under Mono.
        tray.Dispose()
    End Sub

    Private Sub tray_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tray.DoubleClick
        main.Show()
        main.Activate()
    End Sub

    Private Sub t_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t.Tick
        CheckEvents(DateTime.Now, MousePosition)
    End Sub

    ''' <summary>
    ''' Applies each event whose trigger fires at this time with the cursor here. Weekly and daily
    ''' events fire at the first check in their minute; a mouse idle event once the cursor has been
    ''' still for its time, then again only after a move; a mouse move event at each check after a move.
    ''' </summary>
    Public Sub CheckEvents(ByVal now As DateTime, ByVal cursor As Point)
        Dim moved As Boolean = cursor <> lastCursor
        If moved Then
            lastCursor = cursor
            lastMove = now
            idleFired.Clear()
        End If
        Dim minute As New DateTime(now.Year, now.Month, now.Day, now.Hour, now.Minute, 0)
        Dim newMinute As Boolean = minute <> lastMinute
        lastMinute = minute
        For Each chngobj In Changes
            Dim args() As String = chngobj.Args.Split(",")
            Dim fire As Boolean = False
            Select Case chngobj.Trigger
                Case TriggerType.Weekly
                    fire = newMinute AndAlso now.DayOfWeek = CInt(args(0)) AndAlso now.Hour = CInt(args(1)) AndAlso now.Minute = CInt(args(2))
                Case TriggerType.Daily
                    fire = newMinute AndAlso now.Hour = CInt(args(0)) AndAlso now.Minute = CInt(args(1))
                Case TriggerType.MouseIdle
                    fire = Not idleFired.Contains(chngobj) AndAlso now - lastMove >= New TimeSpan(0, CInt(args(0)), CInt(args(1)))
                    If fire Then idleFired.Add(chngobj)
                Case TriggerType.MouseMove
                    fire = moved
            End Select
            If fire Then ApplyChange(chngobj)
        Next
    End Sub

    ''' <summary>
    ''' Sets the desktop wallpaper the Windows way: the style into the registry, then the image.
    ''' </summary>
    Public Sub ApplyChange(ByVal chngobj As ChangeInformation)
        Dim desktop As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Control Panel\Desktop")
        desktop.SetValue("WallpaperStyle", New String() {"0", "0", "2", "6", "10"}(chngobj.Wallstyle))
        desktop.SetValue("TileWallpaper", If(chngobj.Wallstyle = WallpaperStyle.Tile, "1", "0"))
        desktop.Close()
        SystemParametersInfo(SPI_SETDESKWALLPAPER, 0, chngobj.ImagePath, SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE)
    End Sub
End Class
