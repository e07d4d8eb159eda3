' Stand-in for one member of the Visual Basic runtime, compiled off Windows only: Mono's
' My.Computer.Network.DownloadFile does not create a missing target folder, as .NET's does.
Namespace My

    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As New MyNetwork
    End Class

    Friend Class MyNetwork
        Inherits Devices.Network

        Public Shadows Sub DownloadFile(address As String, destinationFileName As String, userName As String, password As String)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(destinationFileName))
            MyBase.DownloadFile(address, destinationFileName, userName, password)
        End Sub
    End Class

End Namespace
