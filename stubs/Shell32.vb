' Stand-in for the Windows Shell's Shell32 (COM "Shell.Application"), compiled off Windows only:
' just what unzip_data calls, with the zip extraction done for real by System.IO.Compression.

Namespace Shell32

    <Runtime.InteropServices.ProgId("Shell.Application")>
    Public Class Shell
        '---- a folder for a directory or a .zip file; Nothing where the path does not exist
        Public Function [NameSpace](vDir As Object) As Folder
            If IO.Directory.Exists(vDir) OrElse IO.File.Exists(vDir) Then Return New Folder(vDir)
            Return Nothing
        End Function
    End Class

    Public Class Folder
        Private ReadOnly path As String

        Friend Sub New(path As String)
            Me.path = path
        End Sub

        '---- the zip's top-level entries
        Public Function Items() As FolderItem()
            Using zip = ZipFile.OpenRead(path)
                Return zip.Entries.Select(Function(entry) entry.FullName.Split("/"c)(0)).Distinct().Select(Function(name) New FolderItem(path, name)).ToArray()
            End Using
        End Function

        '---- copies the item, a file or a folder with everything under it, replacing what is there
        Public Sub CopyHere(vItem As FolderItem, vOptions As Object)
            Using zip = ZipFile.OpenRead(vItem.zipPath)
                For Each entry In zip.Entries
                    If entry.FullName = vItem.name OrElse entry.FullName.StartsWith(vItem.name + "/") Then
                        Dim target = IO.Path.Combine(path, entry.FullName)
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
                        If Not entry.FullName.EndsWith("/") Then entry.ExtractToFile(target, True)
                    End If
                Next
            End Using
        End Sub
    End Class

    Public Class FolderItem
        Friend ReadOnly zipPath As String
        Friend ReadOnly name As String

        Friend Sub New(zipPath As String, name As String)
            Me.zipPath = zipPath
            Me.name = name
        End Sub
    End Class

End Namespace
