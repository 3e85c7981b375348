''' <summary>The rules that the jobs rest on: each case breaks one rule alone.</summary>
Public Class RuleTests

    ' Every key below breaks exactly one field; none is accepted.
    <Theory>
    <InlineData("TOTB-EDID-DSMN-SGE")>
    <InlineData("TOTA-EDID-DSMN-SGEN")>
    <InlineData("TOTBXEDID-DSMN-SGEN")>
    <InlineData("TOTB-OMID-DSMN-SGEN")>
    <InlineData("TOTB-EDSD-DSMN-SGEN")>
    <InlineData("TOTB-EDIDXDSMN-SGEN")>
    <InlineData("TOTB-EDID-DDMN-SGEN")>
    <InlineData("TOTB-EDID-EIMN-SGEN")>
    <InlineData("TOTB-EDID-DSSD-SGEN")>
    <InlineData("TOTB-EDID-DSMNXSGEN")>
    <InlineData("TOTB-EDID-DSMN-XXEN")>
    <InlineData("TOTB-EDID-DSMN-SGDD")>
    <InlineData("TOTB-EDID-DSMN-SGIO")>
    <InlineData("TOTB-ZZID-DSMN-SGEN")>
    Sub VerifyKey_RefusesEachBrokenField(ByVal key As String)
        ' A refused key must leave the licence type empty, just as the trial state expects.
        Dim type As String = ""
        Assert.False(SelfService.VerifyKey(key, type))
        Assert.Equal("", type)
    End Sub

    ''' <summary>
    ''' Each value sits at a unit boundary: 1023 stays in bytes with a thousands separator, 1024 = 1
    ''' KB, 1024² = 1,048,576 = 1 MB, and 1024³ = 1,073,741,824 = 1 GB.
    ''' </summary>
    <Theory>
    <InlineData(1023L, "1,023 Bytes")>
    <InlineData(1024L, "1 KB")>
    <InlineData(1048576L, "1 MB")>
    <InlineData(1073741824L, "1 GB")>
    Sub IntelligentSize_ChangesUnitAtEachBoundary(ByVal bytes As Long, ByVal text As String)
        Assert.Equal(text, SelfService.IntelligentSize(bytes))
    End Sub

    <Fact>
    Sub SizeSorter_PutsLargerFirstForLongAndStringTags()
        Run(Sub()
                Dim sorter As IComparer = MainWindow.tv.TreeViewNodeSorter
                ' Drive nodes carry Long tags and file nodes carry String tags. The sorter must
                ' compare the two numerically, so 5000 sorts ahead of "700", and a negative result
                ' means the first node goes first.
                Dim drive As New TreeNode With {.Tag = 5000L}, file As New TreeNode With {.Tag = "700"}
                Assert.True(sorter.Compare(drive, file) < 0)
                ' Both argument orders are checked so that the comparison stays antisymmetric
                ' across the mixed tag types.
                Assert.True(sorter.Compare(file, drive) > 0)
            End Sub)
    End Sub

    <Fact>
    Sub AdjustToolbar_BackFromSideKeepsToolbarAndTreeHeights()
        Run(Sub()
                SelfService.AdjustToolbar("Top")
                Dim toolbar As Integer = MainWindow.ts.Height, tree As Integer = MainWindow.tv.Height
                ' A move to the side and back must restore the toolbar's height and the tree's
                ' height exactly.
                SelfService.AdjustToolbar("Left")
                SelfService.AdjustToolbar("Top")
                Assert.Equal({toolbar, tree}, {MainWindow.ts.Height, MainWindow.tv.Height})
            End Sub)
    End Sub

    <Fact>
    Sub AdjustToolbar_BackToALeftPlaceLaysOutBothPanels()
        Run(Sub()
                SelfService.AdjustToolbar("Bottom")
                SelfService.AdjustToolbar("Top")
                SelfService.AdjustToolbar("Bottom")
                ' After Bottom → Top → Bottom, the top panel must collapse to 0 and the bottom
                ' panel must be exactly the toolbar's height.
                Assert.Equal({0, MainWindow.ts.Height}, {MainWindow.tsc.TopToolStripPanel.Height, MainWindow.tsc.BottomToolStripPanel.Height})
            End Sub)
    End Sub

    <Fact>
    Sub Rename_RefusesDriveKeepsSameOrEmptyNameAndReportsFailure()
        Using box As New Sandbox
            Dim source As String = box.Make("a.txt", 1)
            box.Make("b.txt", 2)
            Dim seen = Run(Sub()
                               MainWindow.tv.SelectedNode = MainWindow.tv.Nodes(0)
                               Pick(MainWindow.tsmiRename)
                               Dim node As TreeNode = box.Open(source)
                               Pick(MainWindow.tsmiRename)
                               Pick(MainWindow.tsmiRename)
                               Pick(MainWindow.tsmiRename)
                               Assert.Equal(source, node.Name)
                           End Sub, "OK", "A.TXT", "", "b.txt", "OK")
            Assert.StartsWith("Cannot rename a drive", seen(0))
            Assert.StartsWith("Cannot rename a.txt to b.txt because of the following reasons:", seen(4))
            Assert.Equal(5, seen.Count)
            Assert.True(File.Exists(source))
        End Using
    End Sub

    <Fact>
    Sub CopyAndMove_RefuseDriveDestinationInsideAndMoveIntoOwnFolder()
        Using box As New Sandbox
            Dim folder As String = box.Make("a"), inside As String = box.Make("a/b"), item As String = box.Make("c.txt", 1)
            Dim seen = Run(Sub()
                               MainWindow.tv.SelectedNode = MainWindow.tv.Nodes(0)
                               Pick(MainWindow.tsmiCopy)
                               Pick(MainWindow.tsmiMove)
                               box.Open(folder)
                               Pick(MainWindow.tsmiCopy)
                               Pick(MainWindow.tsmiMove)
                               box.Open(item)
                               Pick(MainWindow.tsmiMove)
                           End Sub, "OK", "OK", inside, "OK", inside, "OK", box.Dir, "OK")
            Assert.Equal({"Cannot copy a drive to anywhere!", "Cannot move a drive to anywhere!"}, seen.Take(2))
            Assert.Equal("Cannot copy '" & folder & "' to '" & inside & "' due to the destination folder is a subfolder of the selected folder.", seen(3))
            Assert.Equal("Cannot move '" & folder & "' to '" & inside & "' due to the destination folder is a subfolder of the selected folder.", seen(5))
            Assert.Equal("Cannot move '" & item & "' to '" & box.Dir & "' due to the destination is the source folder.", seen(7))
            ' The refused copy must leave a untouched, still holding only b.
            Assert.Equal({"b"}, Directory.GetDirectories(folder).Select(Function(d) Path.GetFileName(d)))
            Assert.True(File.Exists(item))
        End Using
    End Sub
End Class
