' Builds a lazily loaded file browser. On load, each ready drive becomes a root node in tv,
' labelled with its size. Selecting a folder node fills it once with its subfolders and files;
' each node's Name holds its full path and its Tag the size in bytes, which SizeSorter uses to put
' larger items first. Toolbar buttons, cms menu items and shortcut keys all end in ToolbarClicked,
' which dispatches on item names to delete, copy, move, rename, run or show properties for the
' selected node's path. Each action then checks the disk and keeps the tree in step by removing
' nodes, or by clearing a node's children and calling tv_AfterSelect again to reload them. Long
' work is bracketed by WaitPrompt, which disables the form, and by three statements that restore
' the cursor, Enabled and lProgress.
Imports System.IO
Imports IWshRuntimeLibrary
Imports TSSIFL.Utility.TFile
Imports TSSIFL.Utility

Public Class Main
    '[Boot]
    Public Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When startPath does not end in Debug, any runtime error in this handler moves on to the
        ' next statement instead of stopping. The same guard opens most handlers below.
        If Not startPath Like "*Debug" Then On Error Resume Next

        'Position
        With Me
            ' Places the form 38.2% of the way into the free space rather than centred: a
            ' 1920-wide working area and an 800-wide form give Left = 1120 * 0.382 = 427.84,
            ' stored as 428.
            .Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) * 0.382
            .Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) * 0.382
        End With

        'Logos
        ilTV.Images.Clear()
        ' The order of these Add calls fixes the image indexes every TreeNode below relies on: 0
        ' drive, 1 folder, 2 file, 3 CD-ROM, 4 network. The Clear above keeps the indexes right
        ' when Me_Load runs again on reload.
        ilTV.Images.Add(My.Resources.drive16)
        ilTV.Images.Add(My.Resources.folder16)
        ilTV.Images.Add(My.Resources.file16)
        ilTV.Images.Add(My.Resources.rom16)
        ilTV.Images.Add(My.Resources.network16)

        'License
        DisplayLicense(Me)

        'tv font
        SetTreeFont(My.Settings.fontName, My.Settings.fontSize)

        'Toolbar size
        AdjustToolbar(My.Settings.toolbarLocation)

        'Populate resources
        WaitPrompt("Computing resources size, please wait...")

        'Drives
        Dim ds() As DriveInfo = DriveInfo.GetDrives
        'Sort nodes by size
        tv.TreeViewNodeSorter = New SizeSorter

        Dim text As String
        Dim d As DriveInfo
        ' Drives that are not ready are skipped, and CD-ROM and network drives are listed only
        ' while the cd and net settings are on.
        For Each d In ds
            If d.IsReady Then
                If d.DriveType = DriveType.CDRom Then
                    If Not My.Settings.cd Then Continue For
                End If

                If d.DriveType = DriveType.Network Then
                    If Not My.Settings.net Then Continue For
                End If

                ' The label joins the volume label, the drive name without its backslash ("C:\"
                ' shows as "(C:)") and the total and free sizes.
                text = d.VolumeLabel & " (" & d.Name.Replace(":\", ":") & ") " & My.Settings.separator & " Total Size " & IntelligentSize(d.TotalSize) & _
                    ", Free Space " & IntelligentSize(d.TotalFreeSpace)

                Dim drive As TreeNode
                If d.DriveType = DriveType.CDRom Then
                    drive = New TreeNode(text, 3, 3)
                ElseIf d.DriveType = DriveType.Network Then
                    ' For network drives the label is rebuilt with the share name read through
                    ' FileSystemObject in place of the volume label.
                    Dim fso As New FileSystemObject
                    Dim share As String = fso.GetDrive(d.Name).ShareName

                    text = share & " (" & d.Name.Replace(":\", ":") & ")" & My.Settings.separator & " Total Size " & IntelligentSize(d.TotalSize) & _
                    ", Free Space " & IntelligentSize(d.TotalFreeSpace)

                    drive = New TreeNode(text, 4, 4)
                Else
                    drive = New TreeNode(text, 0, 0)
                End If
                ' Name holds the lower-cased root path, for example "c:\", which tv_AfterSelect
                ' hands to GetFolder. Tag holds the used bytes (total minus free), the number
                ' SizeSorter ranks drives by.
                drive.Name = d.Name.ToLower
                drive.Tag = d.TotalSize - d.TotalFreeSpace
                tv.Nodes.Add(drive)
            End If
        Next

        'Select the last node and display offspring (whose selection event will be raised)
        tv.SelectedNode = tv.Nodes(tv.Nodes.Count - 1)

        ' These three statements undo the WaitPrompt above. Selecting the last node has already
        ' raised tv_AfterSelect, which runs its own WaitPrompt and restore.
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        lProgress.Visible = False
    End Sub

    'Show offspring
    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        ' File nodes have no children to list, so selecting one does nothing more.
        If FileIO.FileSystem.FileExists(e.Node.Name) Then Exit Sub

        ' CheckExisting removes the node and warns when its path has vanished, so nothing below
        ' may touch e.Node after it returns False.
        If CheckExisting(e.Node) = False Then Exit Sub

        ' Children are loaded only once. A node that already has any is left as it is until a
        ' caller clears its Nodes and calls this handler again, as the reload paths in this class
        ' do.
        If e.Node.Nodes.Count > 0 Then Exit Sub

        Dim fso As New FileSystemObject
        Dim folder As Folder
        folder = fso.GetFolder(e.Node.Name)

        Dim info As String = String.Empty, size As String = String.Empty
        Dim subsCnt As Integer, filesCnt As Integer
        ' Both counts are read before WaitPrompt, so a folder whose contents cannot be listed ends
        ' the handler without ever disabling the form.
        Try
            subsCnt = folder.SubFolders.Count
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            filesCnt = folder.Files.Count
        Catch ex As Exception
            Exit Sub
        End Try

        WaitPrompt("Computing resources size, please wait...")

        Dim name As String
        For Each subf As Folder In folder.SubFolders
            ' With drive = 0, folder = 1 and subfolder = 2, the children of a node at level 3 or
            ' deeper become placeholder nodes unless licenseType is "1", "2" or "3". Placeholders
            ' keep the real path in Name but show no size and get Tag "0".
            If e.Node.Level > 2 Then
                If Not InStrings(licenseType, New String() {"1", "2", "3"}) Then
                    name = subf.Name & " " & My.Settings.separator & " Trial Version Limitation"
                    Dim tn0 As New TreeNode(name, 1, 1)
                    tn0.Name = subf.Path
                    tn0.Tag = "0"
                    e.Node.Nodes.Add(tn0)
                    Continue For
                End If
            End If

            ' Folder.Size totals everything beneath the folder, which is why this loop runs under
            ' WaitPrompt. A folder whose size cannot be read still gets a node, with Tag "0" so it
            ' sorts last.
            Try
                info = IntelligentSize(subf.Size)
                size = subf.Size.ToString
            Catch ex As Exception
                info = "Cannot Compute Size"
                size = "0"
            End Try

            ' Tag keeps the byte count as text; SizeSorter converts it with CLng when ordering.
            name = subf.Name & " " & My.Settings.separator & " " & info
            Dim tn As New TreeNode(name, 1, 1)
            tn.Name = subf.Path
            tn.Tag = size
            e.Node.Nodes.Add(tn)
        Next

        For Each subFile As IWshRuntimeLibrary.File In folder.Files
            ' Files follow the same placeholder and size rules as folders, with image 2 instead of
            ' 1.
            If e.Node.Level > 2 Then
                If Not InStrings(licenseType, New String() {"1", "2", "3"}) Then
                    name = subFile.Name & " " & My.Settings.separator & " Trial Version Limitation"
                    Dim tn0 As New TreeNode(name, 2, 2)
                    tn0.Name = subFile.Path
                    tn0.Tag = "0"
                    e.Node.Nodes.Add(tn0)
                    Continue For
                End If
            End If

            Try
                info = IntelligentSize(subFile.Size)
                size = subFile.Size.ToString
            Catch ex As Exception
                info = "Cannot Compute Size"
                size = "0"
            End Try

            name = subFile.Name & " " & My.Settings.separator & " " & info
            Dim tn As New TreeNode(name, 2, 2)
            tn.Name = subFile.Path
            tn.Tag = size
            e.Node.Nodes.Add(tn)
        Next
        e.Node.Expand()

        ' Restores the form disabled by WaitPrompt. Every early Exit Sub above returns before
        ' WaitPrompt runs, so none of them leaves the form disabled.
        Cursor.Current = Cursors.Default
        Me.Enabled = True
        lProgress.Visible = False
    End Sub

    '[User Interaction]
    '[Event]
    'Toolbar clicked
    Private Sub ts_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Cms_ItemClicked and Me_KeyUp route into the same ToolbarClicked dispatch.
        ToolbarClicked(e.ClickedItem)
    End Sub
    '[Procedures]
    'Toolbar actions
    Private Sub ToolbarClicked(ByRef tsi As ToolStripItem)
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Toolbar items (tsb) and menu items (tsmi) share a case by name, so a control renamed
        ' without updating these strings does nothing when clicked.
        Select Case tsi.Name
            Case "tsbDel", "tsmiDel"
                'Delete (permanently)
                DeleteResources(True)

            Case "tsbRecycle", "tsmiRecycle"
                'Move to Recycle Bin
                DeleteResources(False)

            Case "tsbPath", "tsmiPath"
                'Get full path
                If CheckExisting(tv.SelectedNode) Then
                    Clipboard.Clear()
                    ' The Clipboard receives the full path stored in the node's Name, not its
                    ' displayed text.
                    Clipboard.SetText(tv.SelectedNode.Name)
                    MsgBox("Copied path '" & tv.SelectedNode.Name & "' to the Clipboard successfully.", vbInformation)
                End If

            Case "tsbRun", "tsmiRun"
                'Run/open
                If CheckExisting(tv.SelectedNode) Then
                    TSSIFL.Utility.TFile.ExecFileFolder(tv.SelectedNode.Name)
                End If

            Case "tsbProp", "tsmiProp"
                'Properties...
                If CheckExisting(tv.SelectedNode) Then
                    ' Handle is passed so the properties window has this form as its owner window.
                    TFile.ShowProperty(Handle, tv.SelectedNode.Name)
                End If

            Case "tsbCopy", "tsmiCopy"
                'Copy to another folder...
                CopyResources()

            Case "tsbRename", "tsmiRename"
                'Rename
                RenameResources()

            Case "tsbMove", "tsmiMove"
                'Move to another location...
                MoveResources()

            Case "tsbOpt"
                '[Options]
                Options.ShowDialog()
        End Select
    End Sub

    ''' <summary>
    ''' Refuses drives and anything on a CD-ROM, deletes with the standard shell dialogs, then
    ''' judges the outcome from the disk rather than from exceptions.
    ''' </summary>
    Private Sub DeleteResources(ByVal permanently As Boolean)
        If tv.SelectedNode.Level = 0 Then
            MsgBox("Cannot delete a drive!", vbExclamation)
            Exit Sub
        End If

        If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
            Dim fo As IWshRuntimeLibrary.File
            With New FileSystemObject
                fo = .GetFile(tv.SelectedNode.Name)
            End With
            ' The drive type is read through FileSystemObject, for a file here and for a folder
            ' below. A path that is neither skips both checks.
            If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox("Cannot delete '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                Exit Sub
            End If
        End If

        If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
            Dim fo As Folder
            With New FileSystemObject
                fo = .GetFolder(tv.SelectedNode.Name)
            End With
            If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox("Cannot delete '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                Exit Sub
            End If
        End If

        ' isFile is captured before deleting because the file may be gone afterwards. A path that
        ' is neither file nor folder takes the directory branch; its error is swallowed and its
        ' node then removed.
        Dim isFile As Boolean = FileIO.FileSystem.FileExists(tv.SelectedNode.Name)
        ' With AllDialogs the user may cancel. A cancel and any other failure land in the empty
        ' Catch, and the checks below decide what happens to the node.
        Try
            If isFile Then
                If permanently Then
                    'Delete file (permanently)
                    FileIO.FileSystem.DeleteFile(tv.SelectedNode.Name, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.DeletePermanently)
                Else
                    'Send file to Recycle Bin
                    FileIO.FileSystem.DeleteFile(tv.SelectedNode.Name, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            Else
                If permanently Then
                    'Delete directory (permanently)
                    FileIO.FileSystem.DeleteDirectory(tv.SelectedNode.Name, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.DeletePermanently)
                Else
                    'Send directory to Recycle Bin
                    FileIO.FileSystem.DeleteDirectory(tv.SelectedNode.Name, FileIO.UIOption.AllDialogs, FileIO.RecycleOption.SendToRecycleBin)
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try


        'If it is not deleted successfully, don't remove it from the tree (Use an instance of Exception to capture the operation result is not perfect, better to make sure it is removed actually)
        If isFile Then
            If Not FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then tv.SelectedNode.Remove()
        Else
            ' A folder that still exists, for example after a cancel or a partial delete, has its
            ' children cleared and reloaded so the tree shows what remains.
            If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                tv.SelectedNode.Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
            Else
                tv.SelectedNode.Remove()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected file or folder into a folder the user picks, then reloads the
    ''' destination node if it is already in the tree.
    ''' </summary>
    Private Sub CopyResources()
        ' Rejecting level 0 also ensures every path below has a parent, so dInfo.Parent is never
        ' Nothing here.
        If tv.SelectedNode.Level = 0 Then
            MsgBox("Cannot copy a drive to anywhere!", vbExclamation)
            Exit Sub
        End If

        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Select the place where you want to copy '" & tv.SelectedNode.Name & "'."
        fbd.ShowDialog()
        ' An empty SelectedPath means no folder was chosen in the dialog.
        If fbd.SelectedPath.Length < 1 Then Exit Sub

        ' The trailing "[\/]*" limits the match to real subfolders, with either separator. Source
        ' "d:\data" matches destination "d:\data\sub" but not "d:\database".
        If fbd.SelectedPath.ToLower Like tv.SelectedNode.Name.ToLower & "[\/]*" Then
            MsgBox("Cannot copy '" & tv.SelectedNode.Name & "' to '" & fbd.SelectedPath & "' due to the destination folder is a subfolder of the selected folder.", vbInformation)
            Exit Sub
        End If

        Try
            If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                Dim fInfo As New FileInfo(tv.SelectedNode.Name)
                ' Copying into the item's own folder uses a numbered prefix. "x.txt" in d:\a
                ' becomes "1T Copy 0 - x.txt", or "1T Copy 1 - x.txt" if that name exists; the
                ' first free number from 0 to 1000 is used, and when all are taken nothing is
                ' copied.
                If fbd.SelectedPath.ToLower = fInfo.DirectoryName.ToLower Then
                    For i As Integer = 0 To 1000
                        If Not FileIO.FileSystem.FileExists(fbd.SelectedPath & "\1T Copy " & i & " - " & fInfo.Name) Then
                            FileIO.FileSystem.CopyFile(tv.SelectedNode.Name, fbd.SelectedPath & "\1T Copy " & i & " - " & fInfo.Name, FileIO.UIOption.AllDialogs)
                            Exit For
                        End If
                    Next
                Else
                    FileIO.FileSystem.CopyFile(tv.SelectedNode.Name, fbd.SelectedPath & "\" & fInfo.Name, FileIO.UIOption.AllDialogs)
                End If
            Else
                ' Anything that is not a file is treated as a folder, with the same numbered
                ' naming when the destination is its parent.
                Dim dInfo As New DirectoryInfo(tv.SelectedNode.Name)
                If fbd.SelectedPath.ToLower = dInfo.Parent.FullName.ToLower Then
                    For i As Integer = 0 To 1000
                        If Not FileIO.FileSystem.DirectoryExists(fbd.SelectedPath & "\1T Copy " & i & " - " & dInfo.Name) Then
                            FileIO.FileSystem.CopyDirectory(tv.SelectedNode.Name, fbd.SelectedPath & "\1T Copy " & i & " - " & dInfo.Name, FileIO.UIOption.AllDialogs)
                            Exit For
                        End If
                    Next
                Else
                    FileIO.FileSystem.CopyDirectory(tv.SelectedNode.Name, fbd.SelectedPath & "\" & dInfo.Name, FileIO.UIOption.AllDialogs)
                End If
            End If
        Catch ex As Exception
            'Do nothing
        End Try

        ' The destination is refreshed only off CD-ROM and only when Nodes.Find locates a node
        ' whose Name matches the chosen path. Otherwise the copy shows up once that folder is
        ' loaded later.
        Dim fo As Folder
        With New FileSystemObject
            fo = .GetFolder(fbd.SelectedPath)
        End With
        If fo.Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
            Dim tn() As TreeNode = tv.Nodes.Find(fbd.SelectedPath, True)
            If tn.Length > 0 Then
                tn(0).Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tn(0)))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like CopyResources, but refuses CD-ROM sources before the dialog opens and refuses a
    ''' destination equal to the item's current folder. It then updates both the source and the
    ''' destination in the tree.
    ''' </summary>
    Private Sub MoveResources()
        If tv.SelectedNode.Level = 0 Then
            MsgBox("Cannot move a drive to anywhere!", vbExclamation)
            Exit Sub
        End If

        If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
            Dim fo As IWshRuntimeLibrary.File
            With New FileSystemObject
                fo = .GetFile(tv.SelectedNode.Name)
            End With
            If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox("Cannot move '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                Exit Sub
            End If
        End If

        If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
            Dim fo As Folder
            With New FileSystemObject
                fo = .GetFolder(tv.SelectedNode.Name)
            End With
            If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                MsgBox("Cannot move '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                Exit Sub
            End If
        End If

        Dim fbd As New FolderBrowserDialog
        fbd.Description = "Select the place where you want to move '" & tv.SelectedNode.Name & "'."
        fbd.ShowDialog()
        If fbd.SelectedPath.Length < 1 Then Exit Sub

        ' This is the same subfolder test as in CopyResources.
        If fbd.SelectedPath.ToLower Like tv.SelectedNode.Name.ToLower & "[\/]*" Then
            MsgBox("Cannot move '" & tv.SelectedNode.Name & "' to '" & fbd.SelectedPath & "' due to the destination folder is a subfolder of the selected folder.", vbInformation)
            Exit Sub
        End If

        Dim isFile As Boolean = FileIO.FileSystem.FileExists(tv.SelectedNode.Name)
        Try
            If isFile Then
                Dim fInfo As New FileInfo(tv.SelectedNode.Name)
                ' Moving into the same folder would change nothing, so it is refused before
                ' MoveFile. Exit Sub here leaves the tree untouched.
                If fbd.SelectedPath.ToLower = fInfo.DirectoryName.ToLower Then
                    MsgBox("Cannot move '" & tv.SelectedNode.Name & "' to '" & fbd.SelectedPath & "' due to the destination is the source folder.", vbInformation)
                    Exit Sub
                End If
                FileIO.FileSystem.MoveFile(tv.SelectedNode.Name, fbd.SelectedPath & "\" & fInfo.Name, FileIO.UIOption.AllDialogs)
            Else
                Dim dInfo As New DirectoryInfo(tv.SelectedNode.Name)
                If fbd.SelectedPath.ToLower = dInfo.Parent.FullName.ToLower Then
                    MsgBox("Cannot move '" & tv.SelectedNode.Name & "' to '" & fbd.SelectedPath & "' due to the destination is the source folder.", vbInformation)
                    Exit Sub
                End If
                FileIO.FileSystem.MoveDirectory(tv.SelectedNode.Name, fbd.SelectedPath & "\" & dInfo.Name, FileIO.UIOption.AllDialogs)
            End If
        Catch ex As Exception
            'Do nothing
        End Try

        'If it is not moved successfully, don't remove it from the tree (Use an instance of Exception to capture the operation result is not perfect, better to make sure it is removed actually)
        If isFile Then
            If Not FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then tv.SelectedNode.Remove()
        Else
            ' A folder still on disk after the attempt, for example after a cancel, is reloaded
            ' instead of removed.
            If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                tv.SelectedNode.Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
            Else
                tv.SelectedNode.Remove()
            End If
        End If

        ' The destination node, if loaded, is cleared and rebuilt so the moved item appears with
        ' its new path as Name.
        Dim fo1 As Folder
        With New FileSystemObject
            fo1 = .GetFolder(fbd.SelectedPath)
        End With
        If fo1.Drive.DriveType <> IWshRuntimeLibrary.DriveTypeConst.CDRom Then
            Dim tn() As TreeNode = tv.Nodes.Find(fbd.SelectedPath, True)
            If tn.Length > 0 Then
                tn(0).Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tn(0)))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Renames the selected item in place after the CD-ROM and name checks, and updates the node
    ''' only after confirming the new path on disk.
    ''' </summary>
    Private Sub RenameResources()
        If tv.SelectedNode.Level = 0 Then
            MsgBox("Cannot rename a drive in 1Tree Basic.", vbExclamation)
            Exit Sub
        End If

        ' CheckExisting also drops the node and skips everything below when the path has vanished.
        If CheckExisting(tv.SelectedNode) Then
            If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                Dim fo As IWshRuntimeLibrary.File
                With New FileSystemObject
                    fo = .GetFile(tv.SelectedNode.Name)
                End With
                If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                    MsgBox("Cannot rename '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                    Exit Sub
                End If
            ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                Dim fo As Folder
                With New FileSystemObject
                    fo = .GetFolder(tv.SelectedNode.Name)
                End With
                If fo.Drive.DriveType = IWshRuntimeLibrary.DriveTypeConst.CDRom Then
                    MsgBox("Cannot rename '" & tv.SelectedNode.Name & "' due to it is stored in a ROM drive.", vbExclamation)
                    Exit Sub
                End If
            End If

            Dim fnm_old As String = String.Empty, fnm_new As String = String.Empty, pth As String = String.Empty
            If FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                Dim fInfo As New FileInfo(tv.SelectedNode.Name)
                fnm_old = fInfo.Name
                pth = fInfo.DirectoryName
            ElseIf FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                Dim dInfo As New DirectoryInfo(tv.SelectedNode.Name)
                fnm_old = dInfo.Name
                pth = dInfo.Parent.FullName
            End If
            ' Makes pth end with a separator, so pth & fnm_new is a full path: "d:\a" becomes
            ' "d:\a\", while a root such as "d:\" stays as it is.
            If Strings.Right(pth, 1) <> "\" Then pth += "\"
            Do
                fnm_new = InputBox("Please input the new name for " & fnm_old, "", fnm_old).Trim
                ' Keeping the name, changing only its letter case, or clearing it cancels the
                ' rename. A name with any of the listed characters re-prompts with the old name as
                ' default.
                If fnm_new.ToLower = fnm_old.ToLower Then
                    Exit Sub
                ElseIf fnm_new.Length < 1 Then
                    Exit Sub
                ElseIf fnm_new.Contains("\") OrElse fnm_new.Contains("/") OrElse fnm_new.Contains(":") OrElse fnm_new.Contains("*") _
                    OrElse fnm_new.Contains("?") OrElse fnm_new.Contains("""") OrElse fnm_new.Contains("|") OrElse fnm_new.Contains("<") _
                    OrElse fnm_new.Contains(">") Then
                    MsgBox("The resource name can't contain any of the following characters: \/:*?""<>|", vbExclamation)
                Else
                    Exit Do
                End If
            Loop

            Try
                ' Rename throws on failure, and the GoTo jumps to the same message shown when no
                ' exception occurred but the new path cannot be found.
                Rename(tv.SelectedNode.Name, pth & fnm_new)
            Catch ex As Exception
                GoTo RenameFailed
            End Try

            If FileIO.FileSystem.DirectoryExists(pth & fnm_new) OrElse FileIO.FileSystem.FileExists(pth & fnm_new) Then
                ' On success the label swaps the old name for the new one, and Name takes the new
                ' path so later actions use it.
                tv.SelectedNode.Text = tv.SelectedNode.Text.Replace(fnm_old, fnm_new)
                tv.SelectedNode.Name = pth & fnm_new
            Else
RenameFailed:
                MsgBox("Cannot rename " & fnm_old & " to " & fnm_new & " because of the following reasons:" & vbCrLf & _
                "1. This resource is in use." & vbCrLf & _
                "2. You have not enough permission to rename it." & vbCrLf & _
                "3. The new resource name already exists in the same path.", vbExclamation)
            End If

            ' A renamed folder's children still hold paths under the old name in their Name, so
            ' they are cleared and rebuilt from the new path.
            If FileIO.FileSystem.DirectoryExists(pth & fnm_new) Then
                tv.SelectedNode.Nodes.Clear()
                tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
            End If
        End If
    End Sub

    Private Sub tv_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' A right click does not move the selection on its own. Setting it here makes cms actions,
        ' which all read tv.SelectedNode, act on the clicked node.
        If e.Button = MouseButtons.Right Then tv.SelectedNode = e.Node
    End Sub

    Private Sub cms_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cms.ItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' Cms is hidden before the chosen action runs, because actions may open dialogs or message
        ' boxes.
        cms.Visible = False
        ToolbarClicked(e.ClickedItem)
    End Sub

    'Keyboard
    Private Sub Me_KeyUp(ByVal sender As System.Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        If Not startPath Like "*Debug" Then On Error Resume Next

        ' F7 and F9 (or Alt+Enter) pass tsbOpt or tsbRun as the clicked item, so the names checked
        ' in ToolbarClicked decide the action. F12 calls Purchase directly.
        If e.KeyCode = Keys.F7 Then
            ts_ItemClicked(Me, New ToolStripItemClickedEventArgs(tsbOpt))
        ElseIf e.KeyCode = Keys.F12 Then
            Purchase()
        ElseIf (e.Alt AndAlso e.KeyCode = Keys.Enter) OrElse e.KeyCode = Keys.F9 Then
            ts_ItemClicked(Me, New ToolStripItemClickedEventArgs(tsbRun))
        End If

    End Sub

    'Neatness
    Public Sub WaitPrompt(ByVal prompt As String)
        ' WaitPrompt does not undo itself. Every caller must restore Cursor, Enabled and
        ' lProgress.Visible when its work ends, as Me_Load, tv_AfterSelect and the version check
        ' do.
        If Not startPath Like "*Debug" Then On Error Resume Next

        With Me
            'Controls disabled
            Cursor.Current = Cursors.WaitCursor
            .Enabled = False
            'Text and position of the label
            .lProgress.Visible = True
            .lProgress.Text = prompt
            ' For example, a 600x400 client area and a 200x20 label put the label at (200, 190).
            .lProgress.Location = New Point((.ClientSize.Width - .lProgress.Width) / 2, (.ClientSize.Height - .lProgress.Height) / 2)
            .lProgress.BringToFront()
            ' Refresh paints the label now, since the work that follows runs on this same thread
            ' and would hold off painting until it ends.
            .Refresh()
        End With
    End Sub

#Region "Dropdown Buttons"
    ''' <summary>
    ''' One handler serves three dropdown buttons, so all three dropdowns are closed before acting
    ''' on the clicked item's name.
    ''' </summary>
    Private Sub tsddb_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsddbLicense.DropDownItemClicked, tsddbHelp.DropDownItemClicked, tsddbReload.DropDownItemClicked
        If Not startPath Like "*Debug" Then On Error Resume Next
        tsddbLicense.HideDropDown()
        tsddbHelp.HideDropDown()
        tsddbReload.HideDropDown()
        Select Case e.ClickedItem.Name
            Case "tsmiReloadSel"
                ' Reloads a folder's children. A path that is neither folder nor file has its node
                ' dropped, and a file node is left alone.
                If FileIO.FileSystem.DirectoryExists(tv.SelectedNode.Name) Then
                    tv.SelectedNode.Nodes.Clear()
                    tv_AfterSelect(Me, New TreeViewEventArgs(tv.SelectedNode))
                ElseIf Not FileIO.FileSystem.FileExists(tv.SelectedNode.Name) Then
                    'Probably removed folder
                    tv.SelectedNode.Remove()
                End If
            Case "tsmiReloadTree"
                ' The nodes are cleared first because Me_Load only adds drive nodes, and
                ' tv_AfterSelect skips nodes that already have children.
                If MsgBox("This action will reset the resources tree, are you sure to continue?", vbQuestion + vbOKCancel) = vbOK Then
                    tv.Nodes.Clear()
                    Me_Load(Me, New EventArgs)
                End If
            Case "tsmiHelp"
                ' This item and the other address items pass the address to explorer, which opens
                ' it with the default handler.
                Shell("explorer ""http://product.example/basic.htm#instruction""", AppWinStyle.NormalFocus)
            Case "tsmiSupport"
                Shell("explorer ""http://product.example/support.htm#email""", AppWinStyle.NormalFocus)
            Case "tsmiRSupport"
                Shell("explorer ""http://product.example/support.htm#remote""", AppWinStyle.NormalFocus)
            Case "tsmiHome"
                Shell("explorer ""http://product.example/basic.htm""", AppWinStyle.NormalFocus)
            Case "tsmiSolution"
                Shell("explorer ""http://product.example/""", AppWinStyle.NormalFocus)
            Case "tsmiCHome"
                Shell("explorer ""http://www.company.example/""", AppWinStyle.NormalFocus)
            Case "tsmiCheckVersion"
                ' The three statements after CheckLatestVer undo this WaitPrompt.
                WaitPrompt("Checking the latest version, please wait...")
                SelfService.CheckLatestVer(False)
                Cursor.Current = Cursors.Default
                Me.Enabled = True
                lProgress.Visible = False
            Case "tsmiRecommend"
                Shell("explorer ""http://product.example/basic.htm#recommend""", AppWinStyle.NormalFocus)
            Case "tsmiHFB"
                Shell("explorer ""http://www.facebook.com/pages/ExamplePage/000000000000000""", AppWinStyle.NormalFocus)

            Case "tsmiHTwitter"
                Shell("explorer ""https://twitter.com/ExamplePage""", AppWinStyle.NormalFocus)

            Case "tsmiHGP"
                Shell("explorer ""https://google.com/+ExamplePage""", AppWinStyle.NormalFocus)
            Case "tsmiAbout"
                About.ShowDialog()
            Case "tsmiPurchase"
                SelfService.Purchase()
            Case "tsmiRetrieve"
                Shell("explorer ""http://product.example/support.htm#key""", AppWinStyle.NormalFocus)
            Case "tsmiInput"
                Dim key As String
                ' The key loop repeats until VerifyKey accepts the key. An empty entry leaves
                ' without changing any setting.
                Do
                    key = String.Empty
                    key = InputBox("If you have purchased a license, please input or paste the license key EXACTLY " & _
            "as shown in the license email.").Trim
                    If key.Length < 1 Then Exit Sub
                    If VerifyKey(key, licenseType) = False Then
                        MsgBox("Please input the correct license key.", vbExclamation)
                    Else
                        Exit Do
                    End If
                Loop

                ' The key is put into settings before the name prompts, but My.Settings.Save below
                ' runs only after a name has been confirmed.
                My.Settings.key = key
                Do
                    ' Which prompt is shown depends on licenseType. An empty name just asks again,
                    ' and the loop ends only when the second entry equals the first.
                    If InStrings(licenseType, New String() {"SG", "PS", "HM"}) Then
                        My.Settings.user = InputBox("Please input your name:").Trim
                    Else
                        My.Settings.user = InputBox("Please input your organization/team name:").Trim
                    End If
                    If My.Settings.user.Length >= 1 Then
                        If My.Settings.user <> InputBox("Please input the name again (for confirmation):").Trim Then
                            MsgBox("Names do not match.", vbInformation)
                        Else
                            Exit Do
                        End If
                    End If
                Loop

                My.Settings.Save()
                DisplayLicense(Me)
                MsgBox("Congratulations! Registered license successfully, thank you for your support!", vbInformation)

                'Auto-reload
                Dim ans As MsgBoxResult = MsgBox("Now, you must reload whole resources tree to see the 5+ levels, do you want to reload it now?", vbQuestion + vbOKCancel)
                ' Nodes already loaded keep their placeholder children, because tv_AfterSelect
                ' loads each node only once. A full reload is offered so that deeper levels are
                ' listed again with sizes.
                If ans = vbOK Then
                    'Reload
                    tv.Nodes.Clear()
                    Me_Load(Me, New EventArgs)
                End If
        End Select
    End Sub
#End Region

    'Execute
    Private Sub tv_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseDoubleClick
        ' Unlike the Run action in ToolbarClicked, a double-click passes the node's path to
        ' ExecFileFolder without calling CheckExisting first.
        If Not startPath Like "*Debug" Then On Error Resume Next

        'Run
        TSSIFL.Utility.TFile.ExecFileFolder(e.Node.Name)
    End Sub


    '[Sub Procedures]
    'Check path existing
    '/1 Common usage
    Private Function CheckExisting(ByRef tn As TreeNode) As Boolean
        ' Returns True when the path is a file or folder. Otherwise it warns, removes tn from the
        ' tree and returns False, after which callers must not use tn.
        If Not startPath Like "*Debug" Then On Error Resume Next

        If FileIO.FileSystem.FileExists(tn.Name) OrElse FileIO.FileSystem.DirectoryExists(tn.Name) Then
            CheckExisting = True
        Else
            MsgBox(tn.Name & vbCrLf & "no longer exists and will be removed from 1Tree Basic.", vbExclamation)
            tn.Remove()
            CheckExisting = False
        End If
    End Function

    'Sort nodes by size, largest first
    Private Class SizeSorter
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            If Not startPath Like "*Debug" Then On Error Resume Next

            ' Tags are Long for drives and numeric text elsewhere; CLng handles both. Passing y
            ' before x sorts largest first: for Tags 500 and 2000, Compare(2000, 500) = 1, so the
            ' 500 node goes after the 2000 one, and "0" placeholders sink to the end.
            Return Decimal.Compare(CLng(CType(y, TreeNode).Tag), CLng(CType(x, TreeNode).Tag))
        End Function
    End Class
End Class
