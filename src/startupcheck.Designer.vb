<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class startupcheck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.t = New System.Windows.Forms.Timer(Me.components)
        Me.tray = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.SuspendLayout()
        '
        't
        '
        Me.t.Interval = 1000
        '
        'tray
        '
        Me.tray.Text = "Wallpaper Change Scheduler"
        Me.tray.Visible = True
        '
        'startupcheck
        '
        Me.ClientSize = New System.Drawing.Size(1, 1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "startupcheck"
        Me.Opacity = 0.0R
        Me.ShowInTaskbar = False
        Me.Text = "startupcheck"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents t As System.Windows.Forms.Timer
    Friend WithEvents tray As System.Windows.Forms.NotifyIcon

End Class
