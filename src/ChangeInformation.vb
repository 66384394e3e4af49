''' <summary>
''' In the order of addevent's triggerC items, which editB_Click relies on.
''' </summary>
Public Enum TriggerType
    Weekly
    Daily
    MouseIdle
    MouseMove
    Logon
End Enum

''' <summary>
''' In the order of addevent's styleC items, which Create and Edit rely on.
''' </summary>
Public Enum WallpaperStyle
    Tile
    Centre
    Stretch
    Fit
    Fill
End Enum

''' <summary>
''' One scheduled event. Args is "day,hour,minute" for Weekly, "hour,minute" for Daily,
''' "minutes,seconds" for MouseIdle and empty for MouseMove and Logon.
''' </summary>
Public Class ChangeInformation
    Public ReadOnly Property ImagePath As String
    Public ReadOnly Property Wallstyle As WallpaperStyle
    Public ReadOnly Property Trigger As TriggerType
    Public ReadOnly Property Args As String
    Public ReadOnly Property Name As String

    Public Sub New(ByVal imagepath As String, ByVal wallstyle As WallpaperStyle, ByVal trigger As TriggerType, ByVal args As String, ByVal name As String)
        Me.ImagePath = imagepath
        Me.Wallstyle = wallstyle
        Me.Trigger = trigger
        Me.Args = args
        Me.Name = name
    End Sub
End Class
