' Stand-in for Windows Script Host's WScript.Shell, compiled into the program off Windows only, where
' CreateObject("WScript.Shell") finds it by its ProgId. It holds only what startupcheck calls: a
' shortcut's TargetPath and WorkingDirectory, and Save, which writes both to the shortcut's file.
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WScriptShell
    Public Function CreateShortcut(ByVal path As String) As WshShortcut
        Return New WshShortcut(path)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly path As String
    Public Property TargetPath As String
    Public Property WorkingDirectory As String

    Public Sub New(ByVal path As String)
        Me.path = path
    End Sub

    Public Sub Save()
        IO.File.WriteAllLines(path, {TargetPath, WorkingDirectory})
    End Sub
End Class
