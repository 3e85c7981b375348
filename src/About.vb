''' <summary>
''' Shows the version and copyright from Declarer and the licence line that DisplayLicense fills.
''' </summary>
Public Class About

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.lVersion.Text = "Version " & MAIN_VER & " (Build " & BUILD_VER & ")"
        Me.lCopyright.Text = "Copyright © " & COPYRIGHT
        DisplayLicense(Me)
    End Sub

End Class
