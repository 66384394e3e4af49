''' <summary>
''' A dialog that collects an image path and a trigger choice. OK closes it with DialogResult.OK
''' only when the path names an existing file ending in .png, .bmp, .jpg, .jpeg or .gif. Cancel
''' always closes it with Cancel. The browse button fills the path box, whose colour is re-checked
''' against the same rule on every edit. Picking a trigger hides both option groups, then shows the
''' one that matches.
''' </summary>
Public Class addevent

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK_Button.Click
        Dim lowerPath As String = pathT.Text.ToLowerInvariant()
        ' The extension test uses the lowercased copy, so "PHOTO.JPG" passes, while File.Exists
        ' gets the text as typed. On failure the dialog stays open.
        If (Not System.IO.File.Exists(pathT.Text)) Or (Not (lowerPath.EndsWith(".png") Or lowerPath.EndsWith(".bmp") Or lowerPath.EndsWith(".jpg") Or lowerPath.EndsWith(".jpeg") Or lowerPath.EndsWith(".gif"))) Then
            MsgBox("Please use a valid image file as the path!")
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub addevent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Sub triggerC_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles triggerC.SelectedIndexChanged
        daytimeG.Hide()
        mouseG.Hide()
        ' The Daily branch hides day1 and day2 itself, because hiding daytimeG does not reset them
        ' after Weekly showed them. Any other item leaves both groups hidden.
        If triggerC.SelectedItem = "Weekly" Then
            day1.Show()
            day2.Show()
            daytimeG.Show()
        ElseIf triggerC.SelectedItem = "Daily" Then
            day1.Hide()
            day2.Hide()
            daytimeG.Show()
        ElseIf triggerC.SelectedItem = "On mouse idle" Then
            mouseG.Show()
        End If
    End Sub

    Private Sub browseB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles browseB.Click
        Dim bgfile As New OpenFileDialog
        With bgfile
            .Title = "Choose New Image"
            .Filter = "Image (PNG, BMP, JPEG, GIF)|*.png;*.bmp;*.jpg;*.jpeg;*.gif"
        End With
        With bgfile
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Setting Text raises pathT_TextChanged, so the chosen file is coloured at once.
                pathT.Text = .FileName
            End If
        End With
    End Sub

    Private Sub pathT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pathT.TextChanged
        Dim lowerPath As String = pathT.Text.ToLowerInvariant()
        ' This is the same rule OK_Button_Click enforces, so green means OK will be accepted.
        If (System.IO.File.Exists(pathT.Text)) And (lowerPath.EndsWith(".png") Or lowerPath.EndsWith(".bmp") Or lowerPath.EndsWith(".jpg") Or lowerPath.EndsWith(".jpeg") Or lowerPath.EndsWith(".gif")) Then
            pathT.BackColor = Color.LightGreen
        Else
            pathT.BackColor = Color.LightCoral
        End If
    End Sub

End Class
