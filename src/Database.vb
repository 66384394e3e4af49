''' <summary>
''' The saved events: one plain text file in the user's application-data folder, one event a line,
''' its fields split by tabs. The name comes last, so that it may hold anything but a line break.
''' </summary>
Public Module Database
    Public ReadOnly Property DatabasePath As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "wallpaperchangescheduler.txt")
        End Get
    End Property

    Public Sub SaveDatabase()
        Dim lines As New List(Of String)
        For Each chngobj In startupcheck.Changes
            lines.Add(CInt(chngobj.Trigger) & vbTab & CInt(chngobj.Wallstyle) & vbTab & chngobj.Args & vbTab & chngobj.ImagePath & vbTab & chngobj.Name)
        Next
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(DatabasePath))
        IO.File.WriteAllLines(DatabasePath, lines)
    End Sub

    ''' <summary>
    ''' No file means no events.
    ''' </summary>
    Public Function LoadDatabase() As List(Of ChangeInformation)
        Dim changes As New List(Of ChangeInformation)
        If IO.File.Exists(DatabasePath) Then
            For Each line In IO.File.ReadAllLines(DatabasePath)
                Dim fields() As String = line.Split(New Char() {vbTab}, 5)
                changes.Add(New ChangeInformation(fields(3), CInt(fields(1)), CInt(fields(0)), fields(2), fields(4)))
            Next
        End If
        Return changes
    End Function
End Module
