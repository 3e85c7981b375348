' Stand-in for Windows' COM scripting library (IWshRuntimeLibrary): the FileSystemObject members that
' the program calls, doing the work with System.IO on this machine's mounts.
Namespace IWshRuntimeLibrary

    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class FileSystemObject
        Public Function GetFolder(ByVal path As String) As Folder
            If Not Directory.Exists(path) Then Throw New DirectoryNotFoundException(path)
            Return New Folder(New DirectoryInfo(path))
        End Function

        Public Function GetFile(ByVal path As String) As File
            If Not IO.File.Exists(path) Then Throw New FileNotFoundException(path)
            Return New File(New FileInfo(path))
        End Function

        Public Function GetDrive(ByVal driveName As String) As Drive
            ' Any path is accepted here and resolved to the mount that holds it, whereas the
            ' scripting library's GetDrive takes only a drive letter, a drive root or a network
            ' share.
            Return Drive.Holding(driveName)
        End Function
    End Class

    Public Class Drive
        Private ReadOnly _info As DriveInfo

        Private Sub New(ByVal info As DriveInfo)
            _info = info
        End Sub

        ''' <summary>The mount that holds the path: the longest root that starts it.</summary>
        Friend Shared Function Holding(ByVal path As String) As Drive
            Dim full As String = IO.Path.GetFullPath(path)
            Dim best As DriveInfo = Nothing
            For Each d As DriveInfo In DriveInfo.GetDrives()
                Dim root As String = d.Name.TrimEnd("/"c, "\"c) & IO.Path.DirectorySeparatorChar
                If (full & IO.Path.DirectorySeparatorChar).StartsWith(root, StringComparison.Ordinal) Then
                    If best Is Nothing OrElse d.Name.Length > best.Name.Length Then best = d
                End If
            Next
            If best Is Nothing Then Throw New DriveNotFoundException(path)
            Return New Drive(best)
        End Function

        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                Select Case _info.DriveType
                    Case IO.DriveType.CDRom : Return DriveTypeConst.CDRom
                    Case IO.DriveType.Fixed : Return DriveTypeConst.Fixed
                    Case IO.DriveType.Network : Return DriveTypeConst.Remote
                    Case IO.DriveType.Removable : Return DriveTypeConst.Removable
                    Case IO.DriveType.Ram : Return DriveTypeConst.RamDisk
                    Case Else : Return DriveTypeConst.UnknownType
                End Select
            End Get
        End Property

        ''' <summary>A network mount's share: the source it was mounted from, as /proc/mounts gives it.</summary>
        Public ReadOnly Property ShareName As String
            Get
                If _info.DriveType <> IO.DriveType.Network OrElse Not IO.File.Exists("/proc/mounts") Then Return String.Empty
                For Each line As String In IO.File.ReadAllLines("/proc/mounts")
                    Dim parts() As String = line.Split(" "c)
                    If parts.Length > 1 AndAlso parts(1).Replace("\040", " ") = _info.Name Then Return parts(0).Replace("\040", " ")
                Next
                Return String.Empty
            End Get
        End Property
    End Class

    Public Class Folder
        Private ReadOnly _info As DirectoryInfo

        Friend Sub New(ByVal info As DirectoryInfo)
            _info = info
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _info.Name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return _info.FullName
            End Get
        End Property

        Public ReadOnly Property Drive As Drive
            Get
                Return Drive.Holding(_info.FullName)
            End Get
        End Property

        ''' <summary>Throws where the folder can't be listed.</summary>
        Public ReadOnly Property SubFolders As List(Of Folder)
            Get
                ' This gives a List indexed by position, unlike the scripting library, whose
                ' SubFolders is a Folders collection keyed by folder name; Files at 145 differs
                ' the same way.
                Return _info.GetDirectories().Select(Function(d) New Folder(d)).ToList()
            End Get
        End Property

        ''' <summary>Throws where the folder can't be listed.</summary>
        Public ReadOnly Property Files As List(Of File)
            Get
                Return _info.GetFiles().Select(Function(f) New File(f)).ToList()
            End Get
        End Property

        ''' <summary>The bytes of all files below; symbolic links are not followed, and an unreadable folder throws.</summary>
        Public ReadOnly Property Size As Long
            Get
                Return Total(_info)
            End Get
        End Property

        Private Shared Function Total(ByVal dir As DirectoryInfo) As Long
            Dim sum As Long = 0
            If (dir.Attributes And FileAttributes.ReparsePoint) <> 0 Then Return 0
            For Each entry As FileSystemInfo In dir.GetFileSystemInfos()
                If TypeOf entry Is DirectoryInfo Then
                    sum += Total(CType(entry, DirectoryInfo))
                ElseIf (entry.Attributes And FileAttributes.ReparsePoint) = 0 Then
                    sum += CType(entry, FileInfo).Length
                End If
            Next
            Return sum
        End Function
    End Class

    Public Class File
        Private ReadOnly _info As FileInfo

        Friend Sub New(ByVal info As FileInfo)
            _info = info
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _info.Name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return _info.FullName
            End Get
        End Property

        Public ReadOnly Property Size As Long
            Get
                Return _info.Length
            End Get
        End Property

        Public ReadOnly Property Drive As Drive
            Get
                Return Drive.Holding(_info.FullName)
            End Get
        End Property
    End Class

End Namespace
