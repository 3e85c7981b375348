' Stand-in for the TSSIFL.Utility library: string matching, opening an item as Windows does, and a
' plain message in place of the shell's Properties sheet.
Namespace TSSIFL.Utility

    Public Module General
        ''' <summary>True when value equals one of the list, exactly as written.</summary>
        Public Function InStrings(ByVal value As String, ByVal ParamArray list() As String) As Boolean
            Return Array.IndexOf(list, value) >= 0
        End Function
    End Module

    Public Module TFile
        ''' <summary>Opens a file or folder the way Windows does it: explorer "path".</summary>
        Public Sub ExecFileFolder(ByVal path As String)
            Shell("explorer """ & path & """", AppWinStyle.NormalFocus)
        End Sub

        ''' <summary>Shows the item's properties over the window of the handle.</summary>
        Public Sub ShowProperty(ByVal handle As IntPtr, ByVal path As String)
            Dim info As FileSystemInfo
            Dim kind As String, size As Long
            If Directory.Exists(path) Then
                info = New DirectoryInfo(path)
                kind = "Folder"
                size = New IWshRuntimeLibrary.FileSystemObject().GetFolder(path).Size
            Else
                info = New FileInfo(path)
                kind = "File"
                size = CType(info, FileInfo).Length
            End If
            MessageBox.Show(Control.FromHandle(handle), _
                "Location: " & info.FullName & vbCrLf & _
                "Type: " & kind & vbCrLf & _
                "Size: " & size.ToString("#,0") & " bytes" & vbCrLf & _
                "Created: " & info.CreationTime.ToString() & vbCrLf & _
                "Modified: " & info.LastWriteTime.ToString() & vbCrLf & _
                "Accessed: " & info.LastAccessTime.ToString() & vbCrLf & _
                "Attributes: " & info.Attributes.ToString(), _
                info.Name & " Properties")
        End Sub
    End Module

End Namespace
