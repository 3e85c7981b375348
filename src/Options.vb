''' <summary>
''' A preferences dialog that fills the font list from the fonts installed on the machine when it is
''' built, then shows the saved settings on Load. While the user picks options, the tree font and
''' toolbar position change at once as a preview. Save writes every setting, reapplies the tree font
''' if it changed, and offers to rebuild Main's tree when the separator or drive options changed.
''' Closing the dialog reapplies the stored settings, which undoes any preview that was not saved.
''' The _inLoad flag stops the preview handlers from firing while saved values are put into the
''' controls.
''' </summary>
Public Class Options

    Private _inLoad As Boolean

    Public Sub New()
        ' Errors are suppressed only when startPath does not match "*Debug". For example,
        ' "C:\app\bin\Debug" matches and so errors surface, while "C:\app" does not match. Every
        ' handler below repeats this guard.
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.LoadFonts()
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles Me.FormClosed
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' This reverts the toolbar and tree font to the stored settings, whether or not Save ran.
        SelfService.AdjustToolbar(My.Settings.toolbarLocation) ' always aling with Main
        SelfService.SetTreeFont(My.Settings.fontName, My.Settings.fontSize)
    End Sub

    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        If Not startPath Like "*Debug" Then On Error Resume Next
        Me.LoadSettings()
    End Sub

    Private Sub LoadFonts()
        If Not startPath Like "*Debug" Then On Error Resume Next
        Dim objFont As Drawing.FontFamily
        For Each objFont In New Drawing.Text.InstalledFontCollection().Families
            Me.cbFontName.Items.Add(objFont.Name)
        Next
    End Sub

    Private Sub LoadSettings()
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' While this flag is set, the cb_SelectedIndexChanged and cbLocation_SelectedIndexChanged
        ' handlers return early instead of previewing.
        Me._inLoad = True
        Me.cbFontName.Text = My.Settings.fontName
        Me.cbSize.Text = My.Settings.fontSize.ToString
        Me.cbLocation.Text = My.Settings.toolbarLocation
        Me.cbSeparator.Text = My.Settings.separator
        Me.cbCD.Checked = My.Settings.cd
        Me.cbNet.Checked = My.Settings.net
        Me._inLoad = False
    End Sub

    Private Sub bSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bSave.Click
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' The old values are kept so they can be compared after saving.
        Dim fontName As String = My.Settings.fontName, fontSize As Integer = My.Settings.fontSize
        Dim separator As String = My.Settings.separator, cd As Boolean = My.Settings.cd, net As Boolean = My.Settings.net

        My.Settings.fontName = Me.cbFontName.Text
        ' The combo text is converted implicitly to the Integer setting.
        My.Settings.fontSize = Me.cbSize.Text
        My.Settings.toolbarLocation = Me.cbLocation.Text
        My.Settings.separator = Me.cbSeparator.Text
        My.Settings.cd = Me.cbCD.Checked
        My.Settings.net = Me.cbNet.Checked

        My.Settings.Save()

        ' The tree font is reapplied only if the name or size differs from the saved copy.
        If fontName <> My.Settings.fontName OrElse fontSize <> My.Settings.fontSize Then
            SelfService.SetTreeFont(My.Settings.fontName, My.Settings.fontSize)
        End If

        ' These options take effect only when the tree is rebuilt. Choosing OK clears the nodes
        ' and runs Main's Load handler again, while Cancel keeps the old tree.
        If separator <> My.Settings.separator OrElse _
        cd <> My.Settings.cd OrElse net <> My.Settings.net Then
            If MsgBox("The data separator or 'Show CD / Network Drive(s)' option is changed, " & _
            "to see the effect, you must reload whole resources tree, " & _
            "do you want to reload it now?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question) = MsgBoxResult.Ok Then
                Main.tv.Nodes.Clear()
                Main.Me_Load(Main, New EventArgs)
            End If
        End If

        MsgBox("Your preferences were saved successfully.", MsgBoxStyle.Information)

        Me.Close()
    End Sub

    Private Sub cb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbFontName.SelectedIndexChanged, cbSize.SelectedIndexChanged, cbLocation.SelectedIndexChanged, _
    cbSeparator.SelectedIndexChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        ' Setting controls in LoadSettings must not trigger a preview.
        If Me._inLoad Then Exit Sub
        SelfService.SetTreeFont(Me.cbFontName.Text, Me.cbSize.Text)
    End Sub

    ''' <summary>
    ''' cbLocation fires both this handler and cb_SelectedIndexChanged.
    ''' </summary>
    Private Sub cbLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cbLocation.SelectedIndexChanged
        If Not startPath Like "*Debug" Then On Error Resume Next
        If Me._inLoad Then Exit Sub
        SelfService.AdjustToolbar(Me.cbLocation.Text) ' change the toolbar location
    End Sub

    Private Sub bReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles bReset.Click
        ' Only the controls are reset here; nothing is stored until Save is clicked.
        If Not startPath Like "*Debug" Then On Error Resume Next
        'Control settings
        Me.cbFontName.Text = "Tahoma"
        Me.cbSize.Text = "10"
        Me.cbLocation.Text = "Top"
        Me.cbSeparator.Text = "~"
        Me.cbCD.Checked = False
        Me.cbNet.Checked = False
    End Sub

End Class
