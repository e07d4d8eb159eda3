' Stand-in for the Cockpit device (a removable drive), compiled off Windows only: under Mono,
' System.IO.DriveInfo lists mount points alone. The drives are the folders inside the folder that
' the environment variable COCKPIT_DRIVES names; a folder's name is its volume label.
Public Class DriveInfo
    Private ReadOnly folder As String

    Private Sub New(folder As String)
        Me.folder = folder
    End Sub

    Public Shared Function GetDrives() As DriveInfo()
        Dim drives = Environment.GetEnvironmentVariable("COCKPIT_DRIVES")
        If String.IsNullOrEmpty(drives) OrElse Not IO.Directory.Exists(drives) Then Return New DriveInfo() {}
        Return IO.Directory.GetDirectories(drives).Select(Function(d) New DriveInfo(IO.Path.GetFullPath(d))).ToArray()
    End Function

    Public ReadOnly Property Name As String
        Get
            Return folder + "/"
        End Get
    End Property

    Public ReadOnly Property IsReady As Boolean
        Get
            Return IO.Directory.Exists(folder)
        End Get
    End Property

    Public ReadOnly Property DriveType As IO.DriveType = IO.DriveType.Removable

    Public ReadOnly Property VolumeLabel As String
        Get
            Return IO.Path.GetFileName(folder)
        End Get
    End Property
End Class
