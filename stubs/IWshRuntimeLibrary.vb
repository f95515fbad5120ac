' Stand-in for the Windows Script Host's FileSystemObject (IWshRuntimeLibrary, a COM library that
' can't be had here): only the members the program calls, doing the real work on System.IO.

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

        Public Function GetDrive(ByVal name As String) As Drive
            Return New Drive(New DriveInfo(name))
        End Function
    End Class

    Public Class Drive
        Private ReadOnly _info As DriveInfo

        Friend Sub New(ByVal info As DriveInfo)
            _info = info
        End Sub

        Public ReadOnly Property DriveType As DriveTypeConst
            Get
                Select Case _info.DriveType
                    Case IO.DriveType.Removable : Return DriveTypeConst.Removable
                    Case IO.DriveType.Fixed : Return DriveTypeConst.Fixed
                    Case IO.DriveType.Network : Return DriveTypeConst.Remote
                    Case IO.DriveType.CDRom : Return DriveTypeConst.CDRom
                    Case IO.DriveType.Ram : Return DriveTypeConst.RamDisk
                    Case Else : Return DriveTypeConst.UnknownType
                End Select
            End Get
        End Property

        ''' <summary>The share a network drive is mapped to; empty for a local drive.</summary>
        Public ReadOnly Property ShareName As String
            Get
                If _info.DriveType <> IO.DriveType.Network Then Return String.Empty
                Return _info.VolumeLabel
            End Get
        End Property

        ''' <summary>The mounted drive that holds path: the longest drive root it starts with.</summary>
        Friend Shared Function Holding(ByVal path As String) As Drive
            Dim best As DriveInfo = Nothing
            For Each di As DriveInfo In DriveInfo.GetDrives
                If path.StartsWith(di.Name, StringComparison.OrdinalIgnoreCase) AndAlso (best Is Nothing OrElse di.Name.Length > best.Name.Length) Then best = di
            Next
            Return New Drive(best)
        End Function
    End Class

    ''' <summary>What a folder and a file share: the full path, the name and the drive that holds it.</summary>
    Public MustInherit Class Item(Of TInfo As FileSystemInfo)
        Protected ReadOnly _info As TInfo

        Friend Sub New(ByVal info As TInfo)
            _info = info
        End Sub

        Public ReadOnly Property Path As String
            Get
                Return _info.FullName
            End Get
        End Property

        Public ReadOnly Property Name As String
            Get
                Return _info.Name
            End Get
        End Property

        Public ReadOnly Property Drive As Drive
            Get
                Return Drive.Holding(_info.FullName)
            End Get
        End Property
    End Class

    Public Class Folder
        Inherits Item(Of DirectoryInfo)

        Friend Sub New(ByVal info As DirectoryInfo)
            MyBase.New(info)
        End Sub

        ''' <summary>
        ''' Bytes of every file in the whole subtree. Throws where something can't be read; links to
        ''' folders are not followed.
        ''' </summary>
        Public ReadOnly Property Size As Object
            Get
                Return SubtreeSize(_info)
            End Get
        End Property

        Private Shared Function SubtreeSize(ByVal dir As DirectoryInfo) As Long
            Dim total As Long
            For Each fi As FileInfo In dir.GetFiles
                total += fi.Length
            Next
            For Each sd As DirectoryInfo In dir.GetDirectories
                If (sd.Attributes And FileAttributes.ReparsePoint) = 0 Then total += SubtreeSize(sd)
            Next
            Return total
        End Function

        Public ReadOnly Property SubFolders As Items(Of Folder)
            Get
                Return New Items(Of Folder)(_info.GetDirectories.Select(Function(d) New Folder(d)))
            End Get
        End Property

        Public ReadOnly Property Files As Items(Of File)
            Get
                Return New Items(Of File)(_info.GetFiles.Select(Function(f) New File(f)))
            End Get
        End Property
    End Class

    Public Class File
        Inherits Item(Of FileInfo)

        Friend Sub New(ByVal info As FileInfo)
            MyBase.New(info)
        End Sub

        Public ReadOnly Property Size As Object
            Get
                Return _info.Length
            End Get
        End Property
    End Class

    ''' <summary>A folder's subfolders or files, listed when read: reading throws where the folder can't be listed.</summary>
    Public Class Items(Of T)
        Implements IEnumerable

        Private ReadOnly _items As List(Of T)

        Friend Sub New(ByVal items As IEnumerable(Of T))
            _items = items.ToList
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator
        End Function
    End Class

End Namespace
