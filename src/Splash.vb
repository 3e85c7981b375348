''' <summary>
''' Splash screen sized to its image and placed slightly above and left of the screen center.
''' </summary>
Public Class Splash
    Inherits Form

    Private Sub Me_SizeChanged(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' pbSplash auto-sizes to its image, so the form always matches the picture.
        Me.ClientSize = Me.pbSplash.Size ' prevent any scaling taken place
    End Sub

    Public Sub New()

        'Initialize everything in the container
        Me.InitializeComponent()

        'Declare current folder as the starting foramt for the current application
        startPath = Application.StartupPath

    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) _
    Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' For example, (1920 - 466) * 0.382 gives a left edge of about 555.
        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382
    End Sub

End Class
