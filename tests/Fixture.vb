''' <summary>A folder of known files and folders for each test, under /tmp, reached through the tree.</summary>
Friend Class Sandbox
    Implements IDisposable
    Friend ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "t" & Path.GetRandomFileName().Replace(".", ""))).FullName

    Friend Function Make(ByVal name As String, Optional ByVal bytes As Integer = -1) As String
        Dim p As String = Path.Combine(Dir, name)
        If bytes < 0 Then Directory.CreateDirectory(p) Else File.WriteAllBytes(p, New Byte(bytes - 1) {})
        Return p
    End Function

    ''' <summary>Selects the node of a path, opening the tree from its drive down as a person does;
    ''' the folders on the way are read afresh.</summary>
    Friend Function Open(ByVal target As String) As TreeNode
        Dim node As TreeNode = MainWindow.tv.Nodes.Cast(Of TreeNode).First(Function(n) n.Name = "/")
        MainWindow.tv.SelectedNode = node
        Dim parts() As String = target.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 1 To parts.Length
            Dim p As String = "/" & String.Join("/", parts.Take(i))
            node = node.Nodes.Cast(Of TreeNode).FirstOrDefault(Function(n) n.Name = p)
            If node Is Nothing Then Return Nothing
            If i < parts.Length Then node.Nodes.Clear()
            MainWindow.tv.SelectedNode = node
        Next
        Return node
    End Function

    ''' <summary>The node of a path as the tree holds it now.</summary>
    Friend Function Find(ByVal target As String) As TreeNode
        Return MainWindow.tv.Nodes.Find(target, True).Single()
    End Function

    Friend Function Texts(ByVal node As TreeNode) As String()
        Return node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
    End Sub
End Class
