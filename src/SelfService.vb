Imports TSSIFL.Utility.General

''' <summary>
''' Validates license keys, turns the stored license code into display text, checks a web server for
''' a newer release and applies user settings to the Main form. VerifyKey and DisplayLicense share
''' the same five two-letter license codes: the code VerifyKey returns is what DisplayLicense
''' expects to find in licenseType. The settings routines and AdjustToolbar/SetTreeFont share
''' My.Settings values such as toolbarLocation "Top", and InitSettings' defaults match the cases
''' those routines accept.
''' </summary>
Module SelfService
    ''' <summary>
    ''' Only a trimmed 19-character key can pass; any other length leaves the Select and returns
    ''' False. Because of On Error GoTo, any exception also returns False, including CInt failing on
    ''' a pair that Letter2Num could not convert. type is written only on success.
    ''' </summary>
    Function VerifyKey(ByVal key As String, ByRef type As String) As Boolean
        On Error GoTo EVK
        Dim t = key.Trim
        Dim d = String.Empty
        Select Case t.Length
            Case 19
                If t.Substring(0, 4) <> "TOTB" Then GoTo EVK
                If t.Substring(4, 1) <> "-" Then GoTo EVK
                ' The key is split into fixed slots: a prefix, dashes at 4, 9 and 14, letter pairs
                ' at 5, 7, 10, 12 and 17, and the license code at 15–16. Each letter pair must
                ' convert to a number inside the range noted beside its check.
                d = Letter2Num(t.Substring(5, 2))
                If CInt(d) > 23 Or CInt(d) < 0 Then GoTo EVK 'Valid hour in a day: 0~23
                d = Letter2Num(t.Substring(7, 2))
                If CInt(d) > 59 Or CInt(d) < 0 Then GoTo EVK 'Valid minute in a hour: 0~59
                If t.Substring(9, 1) <> "-" Then GoTo EVK
                d = Letter2Num(t.Substring(10, 2))
                If CInt(d) > 12 Or CInt(d) < 1 Then GoTo EVK 'Valid month in a year: 1~12
                d = Letter2Num(t.Substring(12, 2))
                If CInt(d) > 59 Or CInt(d) < 0 Then GoTo EVK 'Valid second in a minute: 0~59
                If t.Substring(14, 1) <> "-" Then GoTo EVK
                d = t.Substring(15, 2)
                ' The code must be one of the same five values that DisplayLicense turns into a
                ' license name.
                If Not InStrings(d, "SG", "PS", "HM", "TM", "EP") Then GoTo EVK 'Five types of license
                d = Letter2Num(t.Substring(17, 2))
                If CInt(d) > 31 Or CInt(d) < 1 Then GoTo EVK 'Valid day in a month: 1~31
                type = t.Substring(15, 2)
                Return True
        End Select
EVK:
        Return False
    End Function

    ''' <summary>
    ''' Turns each letter into one digit, so "ED" gives "10". Any other character appends "ERROR!",
    ''' which makes the result non-numeric so the caller's CInt throws. An empty input returns an
    ''' empty string, which CInt also rejects.
    ''' </summary>
    Private Function Letter2Num(ByVal letters As String) As String
        On Error Resume Next
        Dim n = String.Empty
        Dim chars() As Char = letters.ToCharArray
        For Each c As Char In chars
            Select Case c
                Case "D"
                    n += "0"
                Case "E"
                    n += "1"
                Case "O"
                    n += "2"
                Case "I"
                    n += "3"
                Case "M"
                    n += "4"
                Case "N"
                    n += "5"
                Case "S"
                    n += "6"
                Case "L"
                    n += "7"
                Case "A"
                    n += "8"
                Case "Y"
                    n += "9"
                Case Else
                    n += "ERROR!"
            End Select
        Next
        Return n
    End Function

    ''' <summary>
    ''' A reply is accepted as a version only if it is 3 to 9 characters long. Any reply that
    ''' differs from MAIN_VER offers the update, not only a higher one. silent hides the "no new
    ''' version" and connection messages but never the update prompt.
    ''' </summary>
    Sub CheckLatestVer(Optional ByVal silent As Boolean = False)
        Dim c = String.Empty
        Dim client As New Net.WebClient
        Dim m = "Cannot connect to TALMELIX server to check the new version, please check the Internet connection and try again." & vbCrLf & vbCrLf & "Please note that if you get the Internet connection through a proxy server, you must set the proxy in Microsoft Web Browser."
        Try
            c = client.DownloadString("http://software.example/latestver-b.txt")
            ' Replies that are too short or too long skip to the connection-failure message below.
            If c.Length > 2 Then
                If c.Length < 10 Then
                    If c <> MAIN_VER Then
                        If MsgBox( _
                                  "New version found, please click <OK> to exit 1Tree Basic, view the update and download the latest upgrade package, to abandon upgrading, please click <Cancel>.", _
                                  MsgBoxStyle.MsgBoxSetForeground Or MsgBoxStyle.Question Or MsgBoxStyle.OkCancel _
                                  ) = MsgBoxResult.Ok Then
                            Shell("explorer ""http://software.example/basic.htm#update""", vbNormalFocus)
                            Shell("explorer ""http://software.example/f/1tree-basic.zip""", vbMinimizedFocus)
                            ' The app exits after opening the update page and package, so the user
                            ' can install the upgrade.
                            Application.Exit()
                        End If
                    Else
                        If Not silent Then MsgBox("No available new version for upgrading.", vbInformation)
                    End If
                    ' Leaving here skips the failure message that follows.
                    Exit Sub
                End If
            End If
            If Not silent Then MsgBox(m, vbExclamation)
        Catch ex As Exception
            If Not silent Then MsgBox(m, vbExclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the largest unit whose value is at least 1 and shows fewer decimals for smaller units.
    ''' For example, 1,572,864 bytes is at least 1024^2, so it shows as "1.5 MB".
    ''' </summary>
    Function IntelligentSize(ByVal originalSize As Long) As String
        On Error Resume Next
        Dim i As String = String.Empty
        Select Case originalSize
            Case Is >= (1024 ^ 3)
                i = Format(originalSize / (1024 ^ 3), "#,0.##") & " GB"
            Case Is >= (1024 ^ 2)
                i = Format(originalSize / (1024 ^ 2), "#,0.#") & " MB"
            Case Is >= 1024
                i = Format(originalSize / 1024, "#,0") & " KB"
            Case Else
                i = Format(originalSize, "#,0") & " Bytes"
        End Select
        Return i
    End Function

    ''' <summary>
    ''' An unrecognised loc leaves the strip's parent as it was, but its height and the container
    ''' layout are still refreshed.
    ''' </summary>
    Sub AdjustToolbar(ByVal loc As String)
        On Error Resume Next
        Select Case loc
            Case "Top"
                Main.ts.Parent = Main.tsc.TopToolStripPanel
            Case "Bottom"
                Main.ts.Parent = Main.tsc.BottomToolStripPanel
            Case "Left"
                Main.ts.Parent = Main.tsc.LeftToolStripPanel
            Case "Right"
                Main.ts.Parent = Main.tsc.RightToolStripPanel
        End Select
        ' Under Mono a strip back in a horizontal panel keeps a side's height: give it its items' height again.
        If Main.ts.Orientation = Orientation.Horizontal Then Main.ts.Height = Main.ts.Items.Cast(Of ToolStripItem).Max(Function(i) i.GetPreferredSize(Size.Empty).Height + i.Margin.Vertical) + Main.ts.Padding.Vertical
        Main.tsc.PerformLayout() ' Mono does not always lay out the panels again after the strip moves
    End Sub

    ''' <summary>
    ''' If the family name is unknown, the constructor throws and the next line fails too, so the
    ''' tree keeps its old font. Italic is used when the family has no Regular style.
    ''' </summary>
    Sub SetTreeFont(ByVal fn As String, ByVal fs As Double)
        On Error Resume Next
        Dim f As New FontFamily(fn)
        Main.tv.Font = New Font(f, CSng(fs), If(f.IsStyleAvailable(FontStyle.Regular), FontStyle.Regular, FontStyle.Italic))
    End Sub

    ''' <summary>
    ''' Overwrites every listed setting with its default and saves at once.
    ''' </summary>
    Sub InitSettings()
        On Error Resume Next
        With My.Settings
            .fontName = "Tahoma"
            .fontSize = 10
            .toolbarLocation = "Top"
            .separator = "~"
            .cd = False
            .net = False
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' The upgraded flag makes Upgrade run only once. Saving persists the flag, so later starts do
    ''' not copy the settings again.
    ''' </summary>
    Sub UpgradeSettings()
        On Error Resume Next
        If Not My.Settings.upgraded Then
            My.Settings.Upgrade()
            My.Settings.upgraded = True
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Any code other than the five known ones is shown as a trial. Only a form named "Main" gets
    ''' the title text; every other form writes to About's label, whichever form is passed.
    ''' </summary>
    Sub DisplayLicense(ByRef inter As Form)
        On Error Resume Next
        Dim t As String = String.Empty
        Select Case licenseType
            Case "SG"
                t = "Single License (1 PC)"
            Case "PS"
                t = "Personal License (3 PCs)"
            Case "HM"
                t = "Home License (10 PCs)"
            Case "TM"
                t = "Team License (100 PCs)"
            Case "EP"
                t = "Enterprise License (Unlimited PCs)"
            Case Else
                If inter.Name = "Main" Then
                    t = "Trial Version - Press <F12> to Buy Now!"
                Else
                    t = "Trial Version"
                End If
        End Select
        If inter.Name = "Main" Then
            Main.Text = "1Tree Basic - " & t
        Else
            About.lLicenseType.Text = t
        End If
    End Sub

    ''' <summary>
    ''' Opens the order page through explorer. Errors are ignored.
    ''' </summary>
    Sub Purchase()
        On Error Resume Next
        Shell("explorer ""http://software.example/order.htm""", vbNormalFocus)
    End Sub

End Module
