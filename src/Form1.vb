Imports System.Diagnostics
Imports System.IO
Imports Microsoft.VisualBasic

Public Class Form1
    ''' <summary>
    ''' running is the progress flag shared by Button1_Click and Timer1_Tick: 0 means idle, 1 means
    ''' an update is in progress, and 2 means finished.
    ''' </summary>
    Dim file_nbr As Integer
    Dim bytes() As Byte
    Dim running As Integer
    Dim re_install_all_language_packs As Integer
    ''' <summary>
    ''' Base address for every download. File names such as "version.txt" and "FW.zip" are appended
    ''' to it with no separator, so the configured value has to end with one.
    ''' </summary>
    Dim download_location As String = ConfigurationManager.AppSettings("download_location")
    ''' <summary>
    ''' Holds the text of version.vi from the stick. check_drive fills it and Timer1_Tick reads it
    ''' to choose the firmware file. It stays "" when the file is missing or offline mode is on, so
    ''' the version branches in Timer1_Tick fall through to the image.bin download.
    ''' </summary>
    Dim version_vi As String = ""


    ''' <summary>
    ''' Prepares a fresh session. It clears the scratch folder under My Documents, fetches the
    ''' server's version number into the Version label, and hides the language check boxes until
    ''' check_drive has looked at the stick. If version.txt cannot be fetched, the program ends,
    ''' because later version checks depend on it.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        running = 0

        Button1.BackColor = Color.LightGray

        ' Removes any leftover scratch folder from an earlier run. Archives left there must not be
        ' mistaken for this run's downloads.
        If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n") Then
            My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n", FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If

        Try
            ' Overwrite is True and the timeout is 5000 ms. The file is read straight back, so
            ' Version.Text holds the raw server text, including any trailing characters it may
            ' contain.
            My.Computer.Network.DownloadFile(download_location + "version.txt", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\version.txt", True, 5000)
            Version.Text = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\version.txt")
        Catch ex As Exception
            ' End stops the whole application at once. This message-then-End pattern is how every
            ' failure in this form is handled.
            MsgBox("Can't download version.txt" + vbNewLine + ex.Message)
            End
        End Try

        ' The boxes stay hidden until check_drive finds that the stick lacks version.vi or usable
        ' AUDIO language folders.
        cb_EN.Visible = False
        cb_DE.Visible = False
        cb_FR.Visible = False
        cb_SND.Visible = False
        Button1.Text = "CONNECT"
        Button1.BackColor = Color.LightGray
    End Sub

    ''' <summary>
    ''' Called on every timer tick. It only scans while l_drive still shows "---". As soon as a
    ''' removable drive with the expected volume label is found, l_drive.Text becomes that drive's
    ''' name (for example "E:\"), and later ticks skip the scan entirely. Every path on the stick is
    ''' built by appending directly to that name, for example "E:\" + "AUDIO\DE".
    ''' </summary>
    Private Sub check_drive()
        Dim myDrives() As DriveInfo
        '---- Find all drives
        If (l_drive.Text = "---") Then

            ' The list is rebuilt on each unmatched scan, so drives that appear or disappear
            ' between ticks are reflected. Only ready removable drives are listed.
            myDrives = DriveInfo.GetDrives()
            l_drive.Items.Clear()
            If (Not IsNothing(myDrives)) Then
                For Each Drive In myDrives
                    If Drive.IsReady = True Then
                        If (Drive.DriveType = DriveType.Removable) Then
                            l_drive.Items.Add(Drive.Name)

                            ' Only a drive whose volume label matches this fixed text is selected
                            ' automatically. Other removable drives are only listed.
                            If (Drive.VolumeLabel = "ZALDELIN") Then
                                l_drive.Text = Drive.Name
                                ' HaveInternetConnection may show its own message box, so this can
                                ' pop up while the timer is scanning.
                                If HaveInternetConnection() = False Then
                                    Button1.Text = "NO INTERNET"
                                Else
                                    Button1.Text = "START"
                                    Button1.BackColor = Color.LightGray
                                    '---- create tmp directory
                                    If cb_OFFLINE.Checked = False Then
                                        Try
                                            ' In online mode the scratch folder must exist before
                                            ' Timer1_Tick downloads the archives into it.
                                            System.IO.Directory.CreateDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n")
                                        Catch ex As Exception
                                            MsgBox("Can't create tmp directory" + vbNewLine + ex.Message)
                                            End
                                        End Try

                                        '---- wrong FW... decide which language is "missing"
                                        If Not My.Computer.FileSystem.FileExists(l_drive.Text + "version.vi") Then
                                            ' With no version.vi on the stick, a full language set
                                            ' is assumed to be needed. All three languages are
                                            ' ticked only when the user has none ticked, so an
                                            ' existing choice is kept.
                                            If cb_EN.Checked = False And cb_DE.Checked = False And cb_FR.Checked = False Then
                                                cb_EN.Checked = True
                                                cb_DE.Checked = True
                                                cb_FR.Checked = True
                                            End If
                                            ' Sounds are always selected in this case, whatever
                                            ' the language choice.
                                            cb_SND.Checked = True
                                            cb_EN.Visible = True
                                            cb_DE.Visible = True
                                            cb_FR.Visible = True
                                            cb_SND.Visible = True
                                        Else
                                            ' When version.vi exists, every component is
                                            ' deselected, and only the AUDIO check below can
                                            ' select them again.
                                            cb_EN.Checked = False
                                            cb_DE.Checked = False
                                            cb_FR.Checked = False
                                            cb_SND.Checked = False
                                            cb_SND.Checked = False

                                            ' The stick's version text is stored for Timer1_Tick,
                                            ' which uses it to pick the firmware download.
                                            version_vi = My.Computer.FileSystem.ReadAllText(l_drive.Text + "version.vi")
                                            ' Mid(..., 2) drops the first character of the server
                                            ' text. For example, a label of "v2.12" gives "2.12",
                                            ' which then matches a version.vi containing "2.12".
                                            ' Answering No ends the program without changing
                                            ' anything.
                                            If (version_vi = Mid(Version.Text, 2)) Then
                                                If MsgBox("Cockpit is already on " + Version.Text + " Update anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                                    End
                                                End If
                                            End If
                                        End If
                                        ' Lets the form repaint and handle input before the scan
                                        ' continues.
                                        Application.DoEvents()
                                    End If

                                    ' Runs in offline mode too. If AUDIO is missing, or it has
                                    ' none of the DE, EN and FR subfolders, all four components
                                    ' are selected and shown. This overrides the clearing done
                                    ' above.
                                    If (My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO") = False) Or (My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO" + "\DE") = False And My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO" + "\EN") = False And My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO" + "\FR") = False) Then
                                        cb_EN.Checked = True
                                        cb_DE.Checked = True
                                        cb_FR.Checked = True
                                        cb_SND.Checked = True
                                        cb_EN.Visible = True
                                        cb_DE.Visible = True
                                        cb_FR.Visible = True
                                        cb_SND.Visible = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Extracts every top-level entry of a zip archive into outputFolder through the Windows Shell.
    ''' Callers rely on the FileNotFoundException raised for a missing archive, which they turn into
    ''' a message and program exit.
    ''' </summary>
    Private Sub unzip_data(outputFolder As String, inputZip As String)

        '---- https://stackoverflow.com/questions/14759879/how-to-extract-zip-folders-using-shell32-in-visual-basic
        Dim vShellApp As Shell32.Shell = CreateObject("Shell.Application")

        ' Returns Nothing when outputFolder does not exist. Timer1_Tick creates AUDIO beforehand
        ' for this reason.
        Dim vTargetFolder As Shell32.Folder = vShellApp.NameSpace(outputFolder) '---- Папка в которую разархивируется файл
        Button1.Text = "Extract"
        ' Opening the zip as a Shell namespace lets its contents be enumerated like a folder. A
        ' path that cannot be opened gives Nothing, which leads to the exception below.
        Dim vSource As Shell32.Folder = vShellApp.NameSpace(inputZip)           '---- Путь к файлу архива

        If (Not IsNothing(vSource)) Then
            For Each vItem As Shell32.FolderItem In vSource.Items()             '---- Перебираем файлы в архиве
                ' Each top-level item carries its subfolders with it, so an archive whose root
                ' holds a DE folder produces AUDIO\DE. The numeric argument is a set of Shell copy
                ' option flags passed unchanged.
                vTargetFolder.CopyHere(vItem, 784)
            Next
        Else
            Throw New FileNotFoundException("Archive not found", inputZip)
        End If

    End Sub

    ''' <summary>
    ''' Pings the host named in the app settings. A ping with no reply returns False silently. An
    ''' exception, such as a missing or unresolvable host, shows a message and also returns False.
    ''' </summary>
    Public Function HaveInternetConnection() As Boolean
        Try
            Return My.Computer.Network.Ping(ConfigurationManager.AppSettings("ping_host"))
        Catch
            MsgBox("No internet connection")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Drives the whole update. Each tick first retries drive detection. The update itself starts
    ''' only after Button1_Click has set the button text to "GO" while running is 0 and a drive is
    ''' selected. It then runs from start to finish inside this one tick and ends the program.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' Does nothing once a drive has been chosen, because check_drive only scans while l_drive
        ' shows "---".
        check_drive()
        Application.DoEvents()

        '---- run the update
        If (l_drive.Text <> "---") And running = 0 And Button1.Text = "GO" Then
            ' Changing the text from "GO" and setting running to 1 keeps ticks that fire during
            ' the DoEvents calls below from starting the update a second time.
            Button1.Text = "Check..."
            Application.DoEvents()
            running = 1
            ' Offline mode skips every download. The later delete and extract steps still run, so
            ' the archives must already be in the scratch folder. If one is missing, unzip_data
            ' throws and the program ends.
            If cb_OFFLINE.Checked = False Then
                '---- Download files
                Dim installed As System.Version = Nothing
                ' Chooses one update file from the stick's version. "2.10" gets a sound update
                ' file. Text that parses as 2.11 or higher gets FW_NEW.UPD; for example, "2.12"
                ' compares as major 2, minor 12 > 11. Text equal to the server version also gets
                ' FW_NEW.UPD. Anything else, such as "2.9", where minor 9 < 11, or an empty or
                ' unparsable string, gets image.bin.
                If version_vi = "2.10" Then
                    ' The presence of a French audio folder on the stick decides between the
                    ' FW_FGE.UPD and FW_GE.UPD downloads.
                    If (My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO\FR")) Then
                        '---- EU
                        Button1.Text = "Download new sounds"
                        Application.DoEvents()
                        Try
                            My.Computer.Network.DownloadFile(download_location + "FW_FGE.UPD", l_drive.Text + "\FW_FGE.UPD", True, 5000)
                        Catch ex As Exception
                            MsgBox("Can't download FW_FGE.UPD" + vbNewLine + ex.Message)
                            End
                        End Try

                    Else
                        '---- US
                        Button1.Text = "Download new sounds"
                        Application.DoEvents()
                        Try
                            ' The FW_GE.UPD download is written to the stick under the name
                            ' FW_FGE.UPD, the same target name as the other branch.
                            My.Computer.Network.DownloadFile(download_location & "FW_GE.UPD", l_drive.Text & "\FW_FGE.UPD", True, 5000)
                        Catch ex As Exception
                            MsgBox("Can't download FW_GE.UPD" + vbNewLine + ex.Message)
                            End
                        End Try

                    End If
                ElseIf (System.Version.TryParse(version_vi, installed) AndAlso installed >= New System.Version(2, 11)) Or (version_vi = Mid(Version.Text, 2)) Then
                    '---- EU
                    Button1.Text = "Download new firmware"
                    Application.DoEvents()
                    Try
                        My.Computer.Network.DownloadFile(download_location + "FW_NEW.UPD", l_drive.Text + "\FW_NEW.UPD", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download FW_NEW.UPD" + vbNewLine + ex.Message)
                        End
                    End Try

                Else
                    '---- EU
                    Button1.Text = "Download image.bin"
                    Application.DoEvents()
                    Try
                        ' Fallback for sticks whose version is missing, unrecognised, or below
                        ' 2.11 (other than "2.10").
                        My.Computer.Network.DownloadFile(download_location + "image.bin", l_drive.Text + "\image.bin", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download image.bin" + vbNewLine + ex.Message)
                        End
                    End Try
                End If

                '----------------------------------------------------------------------------------------------------------------
                If cb_SND.Checked = True Then
                    ' SND.zip is fetched only when sounds are selected. FW.zip below is fetched on
                    ' every online run.
                    Button1.Text = "Download SND.zip"
                    Application.DoEvents()
                    Try
                        My.Computer.Network.DownloadFile(download_location & "SND.zip", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\SND.zip", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download SND.zip" + vbNewLine + ex.Message)
                        End
                    End Try

                End If

                Button1.Text = "Download FW.zip"
                Application.DoEvents()
                Try
                    My.Computer.Network.DownloadFile(download_location + "FW.zip", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\FW.zip", True, 5000)
                Catch ex As Exception
                    MsgBox("Can't download FW.zip" + vbNewLine + ex.Message)
                    End
                End Try

                ' Each language archive is downloaded only for its ticked box. The extraction step
                ' later uses the same boxes to decide what to unpack.
                If (cb_DE.Checked) Then
                    Button1.Text = "Download DE.zip"
                    Application.DoEvents()
                    Try
                        My.Computer.Network.DownloadFile(download_location + "DE.zip", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\DE.zip", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download DE.zip" + vbNewLine + ex.Message)
                        End
                    End Try

                End If

                If (cb_EN.Checked) Then
                    Button1.Text = "Download EN.zip"
                    Application.DoEvents()
                    Try
                        My.Computer.Network.DownloadFile(download_location + "EN.zip", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\EN.zip", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download EN.zip" + vbNewLine + ex.Message)
                        End
                    End Try

                End If

                If (cb_FR.Checked) Then
                    Button1.Text = "Download FR.zip"
                    Application.DoEvents()
                    Try
                        My.Computer.Network.DownloadFile(download_location + "FR.zip", My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\FR.zip", True, 5000)
                    Catch ex As Exception
                        MsgBox("Can't download FR.zip" + vbNewLine + ex.Message)
                        End
                    End Try

                End If
            End If
            Dim shell = CreateObject("Shell.Application")

            '---------------------------------------------------------------------------------------------
            '----- Delete everything

            Button1.Text = "Delete"
            Application.DoEvents()
            ' Only the selected language and sound folders are deleted. Unselected ones stay
            ' untouched. Deleting first means files missing from a new archive cannot linger
            ' beside the freshly extracted ones.
            If My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO") Then
                If (cb_DE.Checked AndAlso My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO\DE")) Then
                    Try
                        My.Computer.FileSystem.DeleteDirectory(l_drive.Text + "AUDIO\DE", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        MsgBox("Can't delete AUDIO/DE" + vbNewLine + ex.Message)
                        End
                    End Try

                End If
                If (cb_EN.Checked AndAlso My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO\EN")) Then
                    Try
                        My.Computer.FileSystem.DeleteDirectory(l_drive.Text + "AUDIO\EN", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        MsgBox("Can't delete AUDIO/EN" + vbNewLine + ex.Message)
                        End
                    End Try
                End If
                If (cb_FR.Checked AndAlso My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO\FR")) Then
                    Try
                        My.Computer.FileSystem.DeleteDirectory(l_drive.Text + "AUDIO\FR", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        MsgBox("Can't delete AUDIO/FR" + vbNewLine + ex.Message)
                        End
                    End Try
                End If
                If (cb_SND.Checked AndAlso My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO\SND")) Then
                    Try
                        My.Computer.FileSystem.DeleteDirectory(l_drive.Text + "AUDIO\SND", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        MsgBox("Can't delete AUDIO/SND" + vbNewLine + ex.Message)
                        End
                    End Try

                End If

            End If

            ' The FW folder is removed whenever it exists, regardless of the check boxes, because
            ' FW.zip is always extracted afterwards.
            If (My.Computer.FileSystem.DirectoryExists(l_drive.Text + "FW")) Then
                Try
                    My.Computer.FileSystem.DeleteDirectory(l_drive.Text + "FW", FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch ex As Exception
                    MsgBox("Can't delete FW" + vbNewLine + ex.Message)
                    End
                End Try

            End If

            '----- make missing directories (if applicable)
            If (My.Computer.FileSystem.DirectoryExists(l_drive.Text + "AUDIO") = False) Then
                Try
                    ' AUDIO must exist before extraction, since the Shell namespace for a missing
                    ' target folder is Nothing.
                    System.IO.Directory.CreateDirectory(l_drive.Text + "AUDIO")
                Catch ex As Exception
                    MsgBox("Can't create AUDIO" + vbNewLine + ex.Message)
                    End
                End Try

            End If

            '---- unzip
            '---------------------------------------------------------------------------------------------
            Dim outputFolder As String
            Dim inputZip As String
            Button1.Text = "Copy Audio"
            Application.DoEvents()

            ' Language archives go into AUDIO, where each archive's own top-level folders form the
            ' subfolders. Extraction follows the same ticked boxes as the deletion step, so a
            ' folder is only removed when its replacement is unpacked.
            If (cb_DE.Checked = True) Then
                outputFolder = l_drive.Text + "AUDIO"
                inputZip = (My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\DE.zip")
                Try
                    unzip_data(outputFolder, inputZip)
                Catch ex As Exception
                    MsgBox("Can't unzip DE.zip" + vbNewLine + ex.Message)
                    End
                End Try
                '---------------------------------------------------------------------------------------------
            End If

            If (cb_FR.Checked = True) Then
                outputFolder = l_drive.Text + "AUDIO"
                inputZip = (My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\FR.zip")
                Try
                    unzip_data(outputFolder, inputZip)
                Catch ex As Exception
                    MsgBox("Can't unzip FR.zip" + vbNewLine + ex.Message)
                    End
                End Try
                '---------------------------------------------------------------------------------------------
            End If

            If (cb_EN.Checked = True) Then
                outputFolder = l_drive.Text + "AUDIO"
                inputZip = (My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\EN.zip")
                Try
                    unzip_data(outputFolder, inputZip)
                Catch ex As Exception
                    MsgBox("Can't unzip EN.zip" + vbNewLine + ex.Message)
                    End
                End Try
                '---------------------------------------------------------------------------------------------
            End If

            outputFolder = l_drive.Text + "AUDIO"
            ' Sounds are extracted last among the audio archives, into the same AUDIO folder.
            If (cb_SND.Checked = True) Then
                inputZip = (My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\SND.zip")
                Try
                    unzip_data(outputFolder, inputZip)
                Catch ex As Exception
                    MsgBox("Can't unzip SND.zip" + vbNewLine + ex.Message)
                    End
                End Try

            End If

            '-------------------------------------------------------------------------------------------------------------------
            '-----  unzip FW
            Button1.Text = "Copy FW"
            Application.DoEvents()
            ' FW.zip is unpacked into the root of the stick rather than into AUDIO.
            outputFolder = l_drive.Text
            inputZip = (My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n\FW.zip")
            Try
                unzip_data(outputFolder, inputZip)
            Catch ex As Exception
                MsgBox("Can't unzip FW.zip" + vbNewLine + ex.Message)
                End
            End Try

            If My.Computer.FileSystem.DirectoryExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n") Then
                Try
                    ' The scratch folder is removed so the next start of the program does not see
                    ' stale archives.
                    My.Computer.FileSystem.DeleteDirectory(My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\tmp12skljdfgkjf94n", FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch ex As Exception
                    MsgBox("Can't delete" + vbNewLine + ex.Message)
                    End
                End Try

            End If

            ' Marks the run as finished before the final message. End then closes the program, so
            ' no further tick runs.
            running = 2
            Button1.Text = "DONE"
            Button1.BackColor = Color.Green
            Application.DoEvents()
            MsgBox("Termiated, quit program now")
            End
        End If
    End Sub

    ''' <summary>
    ''' The internet check comes first, so an offline machine never arms the update. When idle with
    ''' a drive selected, the click only sets "GO". Timer1_Tick looks for that text and does the
    ''' actual work on its next tick.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If HaveInternetConnection() = False Then
            Button1.Text = "NO INTERNET"
            Button1.BackColor = Color.LightGray
            Exit Sub
        End If
        If (running = 0) And (l_drive.Text <> "---") Then
            Button1.Text = "GO"
            Button1.BackColor = Color.Red
            Exit Sub
        End If
        ' Resets a finished run to idle so the button reads START again.
        If running = 2 Then
            Button1.Text = "START"
            Button1.BackColor = Color.LightGray
            running = 0
        End If
    End Sub

    ''' <summary>
    ''' Handles a drive picked by hand from the list. It shows that drive's volume label and
    ''' refreshes the button state, but it does not change version_vi or the component selection.
    ''' </summary>
    Private Sub l_drive_SelectedIndexChanged(sender As Object, e As EventArgs) Handles l_drive.SelectedIndexChanged
        Dim myDrives() As DriveInfo

        myDrives = DriveInfo.GetDrives()

        lbl_DRIVE_NAME.Text = ""
        For Each Drive In myDrives
            If Drive.IsReady = True Then
                ' l_drive.Text holds a root name such as "E:\", and it is compared with
                ' DriveInfo.Name, which has the same form.
                If (Drive.DriveType = DriveType.Removable) AndAlso (Drive.Name = l_drive.Text) Then
                    lbl_DRIVE_NAME.Text = Drive.VolumeLabel
                    If HaveInternetConnection() = False Then
                        Button1.Text = "NO INTERNET"
                    Else
                        Button1.Text = "START"
                        Button1.BackColor = Color.LightGray
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Opens a help page in the default browser. German wins when several languages are ticked,
    ''' then French, and otherwise the default page is used.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        If cb_DE.Checked Then
            System.Diagnostics.Process.Start("http://www.device-updates.example/home-d/Home.html")

        ElseIf cb_FR.Checked Then
            System.Diagnostics.Process.Start("http://www.device-updates.example/home-f/Home.html")
        Else
            System.Diagnostics.Process.Start("http://www.device-updates.example/home/Home.html")
        End If
    End Sub

    Private Sub cb_OFFLINE_CheckedChanged(sender As Object, e As EventArgs) Handles cb_OFFLINE.CheckedChanged

    End Sub
End Class
