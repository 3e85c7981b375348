Imports System.Net

''' <summary>One test for each job of shared/JOBS.md, started the way a person starts it.</summary>
Public Class JobTests

    ''' <summary>
    ''' Waits 1.5 s before reading ExplorerLog so that items opened through explorer have time to
    ''' write their lines; a shorter wait can read the log before the last line lands.
    ''' </summary>
    Private Shared Function Log() As String
        Threading.Thread.Sleep(1500)
        Return File.ReadAllText(ExplorerLog)
    End Function

    ''' <summary>The ready drives that the tree shows while CD and network drives are hidden.</summary>
    Private Shared Function ShownDrives() As Integer
        ' With the default settings the tree hides CD and network drives, so only ready drives of
        ' the other types are counted; Job17 switches both on and compares against all ready
        ' drives instead.
        Return DriveInfo.GetDrives().Where(Function(d) d.IsReady AndAlso d.DriveType <> DriveType.CDRom AndAlso d.DriveType <> DriveType.Network).Count()
    End Function

    <Fact>
    Sub Job01_Start_ShowsTrialTitleSavesDefaultsAndListsDrives()
        Dim data As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Runs App.exe as its own process under mono. Setting XDG_DATA_HOME to a fresh folder
        ' makes the settings file it writes appear there, where the test can find it.
        ' MONO_IOMAP=all lets Mono map Windows-style paths.
        Dim start As New Diagnostics.ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App.exe") & """") With {.UseShellExecute = False}
        start.EnvironmentVariables("XDG_DATA_HOME") = data
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim shown As Boolean = False
        Using app As Diagnostics.Process = Diagnostics.Process.Start(start)
            ' Polls for up to 120 s, once a second. xdotool exits with 0 only when the process has
            ' a window with the trial title, and the loop stops only once user.config has also
            ' been written.
            For i As Integer = 1 To 120
                Dim search As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xdotool", "search --pid " & app.Id & " --name ""Basic - Trial Version - Press <F12> to Buy Now!""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                search.WaitForExit()
                If search.ExitCode = 0 AndAlso Directory.GetFiles(data, "user.config", SearchOption.AllDirectories).Any() Then shown = True : Exit For
                Threading.Thread.Sleep(1000)
            Next
            app.Kill()
        End Using
        Assert.True(shown)
        ' A first start finds no saved font, so Startup runs InitSettings; the saved file must
        ' therefore hold the default font Tahoma and the default separator ~.
        Dim config As String = File.ReadAllText(Directory.GetFiles(data, "user.config", SearchOption.AllDirectories).Single())
        Assert.Contains("<value>Tahoma</value>", config)
        Assert.Contains("<value>~</value>", config)

        Run(Sub()
                Assert.Equal(ShownDrives(), MainWindow.tv.Nodes.Count)
                ' Each drive node's Tag holds its size as a Long, and the drives must appear
                ' largest first.
                Dim tags = MainWindow.tv.Nodes.Cast(Of TreeNode).Select(Function(n) CLng(n.Tag)).ToList()
                Assert.Equal(tags.OrderByDescending(Function(t) t), tags)
                For Each n As TreeNode In MainWindow.tv.Nodes
                    Assert.Matches("^.* \(.+\) ~ Total Size [\d.,]+ \w+, Free Space [\d.,]+ \w+$", n.Text)
                Next
                ' At least the last drive must already have child nodes loaded after start.
                Assert.NotEmpty(MainWindow.tv.Nodes(MainWindow.tv.Nodes.Count - 1).Nodes)
            End Sub)
    End Sub

    <Fact>
    Sub Job02_Browse_ListsLargestFirstLimitsTrialAndDropsVanished()
        Using box As New Sandbox
            box.Make("small.txt", 10)
            box.Make("big.bin", 5000)
            Dim folder As String = box.Make("sub")
            box.Make("sub/in.txt", 2048)
            box.Make("sub/deeper")
            ' Worked sizes: big.bin is 5000 bytes and is shown as 5 KB. sub holds in.txt (2048
            ' bytes) and an empty folder, so it totals 2 KB. small.txt is 10 bytes. Sorting
            ' largest first gives the expected order.
            Dim seen = Run(Sub()
                               Assert.Equal({"big.bin ~ 5 KB", "sub ~ 2 KB", "small.txt ~ 10 Bytes"}, box.Texts(box.Open(box.Dir)))
                               Dim node As TreeNode = box.Open(folder)
                               ' Below the sandbox the trial build shows names only, labelled
                               ' Trial Version Limitation. The texts are sorted here because equal
                               ' labels give no size order.
                               Assert.Equal({"deeper ~ Trial Version Limitation", "in.txt ~ Trial Version Limitation"}, box.Texts(node).OrderBy(Function(t) t))
                               Directory.Delete(folder & "/deeper")
                               ' The folder was removed behind the tree's back, so selecting its
                               ' node must raise the "no longer exists" message, answered with OK,
                               ' and drop the node.
                               MainWindow.tv.SelectedNode = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.StartsWith("deeper"))
                               Assert.Equal({"in.txt ~ Trial Version Limitation"}, box.Texts(node))
                           End Sub, "OK")
            Assert.StartsWith(folder & "/deeper" & vbCrLf & "no longer exists and will be removed", seen.Single())
        End Using
    End Sub

    <Fact>
    Sub Job03_Delete_RefusesDriveAndRemovesFileAndFolder()
        Using box As New Sandbox
            Dim target As String = box.Make("gone.txt", 1), folder As String = box.Make("dir")
            box.Make("dir/x.txt", 3)
            Dim seen = Run(Sub()
                               ' Node 0 is a drive, so deleting it must be refused. The file and
                               ' folder deletions that follow must raise no message, which is why
                               ' seen holds only that one text.
                               MainWindow.tv.SelectedNode = MainWindow.tv.Nodes(0)
                               Pick(MainWindow.tsbDel)
                               box.Open(target)
                               Pick(MainWindow.tsbDel)
                               box.Open(folder)
                               ' tsmiDel is the menu twin of tsbDel; both paths are exercised on
                               ' purpose.
                               Pick(MainWindow.tsmiDel)
                               Assert.Empty(box.Find(box.Dir).Nodes)
                           End Sub, "OK")
            Assert.Equal({"Cannot delete a drive!"}, seen)
            Assert.False(File.Exists(target))
            Assert.False(Directory.Exists(folder))
        End Using
    End Sub

    <Fact>
    Sub Job04_Recycle_RemovesFileFromDiskAndTree()
        Using box As New Sandbox
            Dim target As String = box.Make("old.txt", 5)
            Run(Sub()
                    box.Open(target)
                    ' Recycling must take the file away from its path on disk and remove its node
                    ' from the tree.
                    Pick(MainWindow.tsmiRecycle)
                    Assert.Empty(box.Find(box.Dir).Nodes)
                End Sub)
            Assert.False(File.Exists(target))
        End Using
    End Sub

    <Fact>
    Sub Job05_Copy_NamesCopiesInOwnFolderAndRescansDestination()
        Using box As New Sandbox
            Dim own As String = box.Make("s"), source As String = box.Make("s/f.txt", 7)
            ' The three answers are destinations: the first copy goes into its own folder s, the
            ' second into s again, the third into the sandbox root.
            Dim seen = Run(Sub()
                               box.Open(source)
                               Pick(MainWindow.tsmiCopy)
                               box.Open(source)
                               Pick(MainWindow.tsbCopy)
                               box.Open(source)
                               Pick(MainWindow.tsbCopy)
                               ' Copies into the source's own folder get numbered names, 1T Copy 0
                               ' and 1T Copy 1. s then holds 7 + 7 + 7 = 21 bytes, which ranks it
                               ' above the 7-byte f.txt copied to the root.
                               Assert.Equal({"s ~ 21 Bytes", "f.txt ~ 7 Bytes"}, box.Texts(box.Find(box.Dir)))
                           End Sub, own, own, box.Dir)
            Assert.Equal("Select the place where you want to copy '" & source & "'.", seen(0))
            Assert.True(File.Exists(own & "/1T Copy 0 - f.txt"))
            Assert.True(File.Exists(own & "/1T Copy 1 - f.txt"))
            Assert.True(File.Exists(box.Dir & "/f.txt"))
        End Using
    End Sub

    <Fact>
    Sub Job06_Rename_AsksAgainForBadNameThenRenames()
        Using box As New Sandbox
            Dim source As String = box.Make("a.txt", 4)
            ' Answers in order: a name containing ?, OK to the refusal, then a valid name. The
            ' three texts in seen are the two prompts and the refusal between them.
            Dim seen = Run(Sub()
                               Dim node As TreeNode = box.Open(source)
                               Pick(MainWindow.tsmiRename)
                               Assert.Equal("b.txt ~ 4 Bytes", node.Text)
                               Assert.True(File.Exists(node.Name))
                           End Sub, "b?.txt", "OK", "b.txt")
            Assert.Equal({"Please input the new name for a.txt", "The resource name can't contain any of the following characters: \/:*?""<>|", "Please input the new name for a.txt"}, seen)
            Assert.True(File.Exists(box.Dir & "/b.txt"))
            Assert.False(File.Exists(source))
        End Using
    End Sub

    <Fact>
    Sub Job07_Move_MovesItemAndRescansDestination()
        Using box As New Sandbox
            box.Make("from")
            Dim source As String = box.Make("from/m.txt", 9)
            Run(Sub()
                    box.Open(source)
                    Pick(MainWindow.tsbMove)
                    ' After the move the emptied folder reads 0 Bytes and sorts below the 9-byte
                    ' m.txt.
                    Assert.Equal({"m.txt ~ 9 Bytes", "from ~ 0 Bytes"}, box.Texts(box.Find(box.Dir)))
                End Sub, box.Dir)
            Assert.True(File.Exists(box.Dir & "/m.txt"))
            Assert.False(File.Exists(source))
        End Using
    End Sub

    <Fact>
    Sub Job08_Path_CopiesFullPathToClipboard()
        Using box As New Sandbox
            Dim target As String = box.Make("p.txt", 1)
            Dim seen = Run(Sub()
                               box.Open(target)
                               Pick(MainWindow.tsmiPath)
                               ' Runs on the UI thread inside Run, where the clipboard text can be
                               ' read back directly.
                               Assert.Equal(target, Clipboard.GetText())
                           End Sub, "OK")
            Assert.Equal({"Copied path '" & target & "' to the Clipboard successfully."}, seen)
        End Using
    End Sub

    <Fact>
    Sub Job09_Run_OpensItemThroughExplorer()
        Using box As New Sandbox
            Dim target As String = box.Make("small.dat", 1)
            Run(Sub()
                    box.Open(target)
                    ' The item is first renamed to renamed.dat, so F9 must open it under its new
                    ' name. The logged path is expected with a backslash before the name.
                    Pick(MainWindow.tsmiRename)
                    Press(Keys.F9)
                End Sub, "renamed.dat")
            Assert.Contains("explorer: " & box.Dir & "\renamed.dat" & vbLf, Log())
        End Using
    End Sub

    <Fact>
    Sub Job10_Properties_ShowsTheItemsProperties()
        Using box As New Sandbox
            Dim target As String = box.Make("prop.txt", 1234)
            Dim seen = Run(Sub()
                               box.Open(target)
                               Pick(MainWindow.tsbProp)
                           End Sub, "OK")
            Assert.Contains("Location: " & target, seen.Single())
            ' 1234 bytes printed with a thousands separator; ShowProperty formats sizes with
            ' "#,0".
            Assert.Contains("Size: 1,234 bytes", seen.Single())
        End Using
    End Sub

    <Fact>
    Sub Job11_Preferences_ResetThenSave()
        Dim seen = Run(Sub()
                           ' F7 opens Options, and the callback below drives that form. These
                           ' checks run after the dialog closes and see what bSave stored: size
                           ' 12, toolbar at the bottom, and the toolbar moved into the bottom
                           ' panel.
                           Press(Keys.F7)
                           Assert.Equal(12, My.Settings.fontSize)
                           Assert.Equal("Tahoma", My.Settings.fontName)
                           Assert.Equal("Bottom", My.Settings.toolbarLocation)
                           Assert.Equal(MainWindow.tsc.BottomToolStripPanel, MainWindow.ts.Parent)
                           ' Settings and toolbar place are shared by all tests in the process, so
                           ' they are restored to the defaults here; later tests expect 10, Top
                           ' and ~.
                           SelfService.InitSettings()
                           SelfService.AdjustToolbar("Top")
                       End Sub,
                       New Action(Of Form)(Sub(f)
                                               Dim o As Options = CType(f, Options)
                                               Assert.Equal({"10", "Top", "~"}, {o.cbSize.Text, o.cbLocation.Text, o.cbSeparator.Text})
                                               o.cbSize.SelectedItem = "14"
                                               ' Reset must both refill the combo with the default
                                               ' 10 and store 10 at once, before any Save.
                                               o.bReset.PerformClick()
                                               Assert.Equal("10", o.cbSize.Text)
                                               Assert.Equal(10, My.Settings.fontSize)
                                               o.cbSize.SelectedItem = "12"
                                               o.cbLocation.SelectedItem = "Bottom"
                                               o.bSave.PerformClick()
                                           End Sub), "OK")
        Assert.Equal({"Your preferences were saved successfully."}, seen)
    End Sub

    <Fact>
    Sub Job12_Reload_RescansSelectedDropsVanishedAndRebuildsTree()
        Using box As New Sandbox
            Dim seen = Run(Sub()
                               ' Opening the sandbox reads it while it is still empty; new.txt is
                               ' created afterwards, so it appears only through Reload Selected.
                               Dim node As TreeNode = box.Open(box.Dir)
                               box.Make("new.txt", 3)
                               MainWindow.tsmiReloadSel.PerformClick()
                               Assert.Equal({"new.txt ~ 3 Bytes"}, box.Texts(node))
                               Directory.Delete(box.Dir, True)
                               MainWindow.tsmiReloadSel.PerformClick()
                               ' Once the folder is gone, Reload Selected must detach its node; a
                               ' detached node has no TreeView.
                               Assert.Null(node.TreeView)
                               ' Reload Tree asks for confirmation, and the single OK answer goes
                               ' to that question.
                               MainWindow.tsmiReloadTree.PerformClick()
                               Assert.Equal(ShownDrives(), MainWindow.tv.Nodes.Count)
                               Assert.DoesNotContain(MainWindow.tv.Nodes.Cast(Of TreeNode), Function(n) n.Level > 0 AndAlso n.Name = box.Dir)
                           End Sub, "OK")
            Assert.Equal({"This action will reset the resources tree, are you sure to continue?"}, seen)
        End Using
    End Sub

    <Fact>
    Sub Job13_Licence_PurchaseRetrieveAndRefusedKey()
        Dim seen = Run(Sub()
                           ' F12 and Retrieve open the order and key-support pages through
                           ' explorer and raise no dialog. Input Key then gets the refused key, OK
                           ' to the refusal, and an empty answer to the second prompt, which makes
                           ' three dialogs.
                           Press(Keys.F12)
                           MainWindow.tsmiRetrieve.PerformClick()
                           MainWindow.tsmiInput.PerformClick()
                           Assert.Equal("", licenseType)
                           Assert.EndsWith(" - Trial Version - Press <F12> to Buy Now!", MainWindow.Text)
                       End Sub, "TOTB-0000-0000-0000", "OK", "")
        Assert.Equal("Please input the correct license key.", seen(1))
        Assert.Equal(3, seen.Count)
        Dim text As String = Log()
        Assert.Contains("explorer: http://software.example/order.htm", text)
        Assert.Contains("explorer: http://product.example/support.htm#key", text)
        ' The refused key must not be saved.
        Assert.Equal("", My.Settings.key.Trim())
    End Sub

    <Fact>
    Sub Job14_HelpLinks_OpenEachPage()
        Run(Sub()
                For Each item As ToolStripItem In MainWindow.tsddbHelp.DropDownItems
                    ' Check Version and About are skipped because they open dialogs rather than
                    ' pages; every other menu item must log one URL.
                    If TypeOf item Is ToolStripMenuItem AndAlso item IsNot MainWindow.tsmiCheckVersion AndAlso item IsNot MainWindow.tsmiAbout Then item.PerformClick()
                Next
            End Sub)
        Dim text As String = Log()
        For Each url In {"http://product.example/basic.htm#instruction", "http://product.example/support.htm#email", "http://product.example/support.htm#remote",
                         "http://product.example/basic.htm", "http://product.example/", "http://www.company.example/", "http://product.example/basic.htm#recommend",
                         "http://www.facebook.com/pages/ExamplePage/000000000000000", "https://twitter.com/ExamplePage", "https://google.com/+ExamplePage"}
            Assert.Contains("explorer: " & url & vbLf, text)
        Next
    End Sub

    <Fact>
    Sub Job15_CheckLatestVersion_ThroughTheUpdateServer()
        Dim folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        ' Random.Next excludes its upper bound, so the port lies in 20000–39999.
        Dim port As Integer = New Random().Next(20000, 40000)
        Dim server As New Threading.Thread(Sub() UpdateServer.Main({port.ToString(), folder})) With {.IsBackground = True}
        server.Start()
        ' Gives the background server time to start listening before the first request.
        Threading.Thread.Sleep(500)
        Dim seen = Run(Sub()
                           ' With the server as the proxy, the program's request for
                           ' latestver-b.txt is answered from folder, because the server serves by
                           ' the last URL segment.
                           WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
                           ' 4.0 equals the running version (see Job16), so no upgrade is offered.
                           ' 4.1 is newer, and that offer is declined with Cancel.
                           File.WriteAllText(folder & "/latestver-b.txt", "4.0")
                           MainWindow.tsmiCheckVersion.PerformClick()
                           File.WriteAllText(folder & "/latestver-b.txt", "4.1")
                           MainWindow.tsmiCheckVersion.PerformClick()
                           ' No server listens on port + 1, so the third check must report that it
                           ' cannot connect.
                           WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & (port + 1))
                           MainWindow.tsmiCheckVersion.PerformClick()
                       End Sub, "OK", "Cancel", "OK")
        Assert.Equal("No available new version for upgrading.", seen(0))
        Assert.StartsWith("New version found", seen(1))
        Assert.StartsWith("Cannot connect to ", seen(2))
    End Sub

    <Fact>
    Sub Job16_About_ShowsVersionAndTrial()
        Run(Sub() MainWindow.tsmiAbout.PerformClick(),
            New Action(Of Form)(Sub(f)
                                    Dim a As About = CType(f, About)
                                    ' Built from MAIN_VER and BUILD_VER by About's Load handler;
                                    ' the trial licence label comes from DisplayLicense.
                                    Assert.Equal("Version 4.0 (Build 054)", a.lVersion.Text)
                                    Assert.Equal("Trial Version", a.lLicenseType.Text)
                                    a.bOK.PerformClick()
                                End Sub))
    End Sub

    <Fact>
    Sub Job17_CdAndNetworkDrives_ShownAfterReload()
        Dim seen = Run(Sub()
                           Press(Keys.F7)
                           MainWindow.tsmiReloadTree.PerformClick()
                           ' With both options on, every ready drive must be listed, CD and
                           ' network ones included.
                           Assert.Equal(DriveInfo.GetDrives().Where(Function(d) d.IsReady).Count(), MainWindow.tv.Nodes.Count)
                           Assert.True(My.Settings.cd AndAlso My.Settings.net)
                           ' Switches the CD and network options back off for the tests that
                           ' follow.
                           SelfService.InitSettings()
                       End Sub,
                       New Action(Of Form)(Sub(f)
                                               Dim o As Options = CType(f, Options)
                                               o.cbCD.Checked = True
                                               o.cbNet.Checked = True
                                               o.bSave.PerformClick()
                                           End Sub), "Cancel", "OK", "OK")
        ' Saving a change to the CD/network option raises this notice first, and it is answered
        ' with Cancel. The reload of the tree is then done by hand, with OK to its confirmation.
        Assert.StartsWith("The data separator or 'Show CD / Network Drive(s)' option is changed", seen(0))
    End Sub
End Class
