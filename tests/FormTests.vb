' Start, finding the Cockpit, choosing a drive and the button, in the test process, through Form1 as the program joins it (needs the stand-in server and an X display).

'---- All tests share the X display, one at a time. Xvfb here, under load, now and then drops a new connection that takes
'---- the number of one just closed, and a WinForms start closes libgdiplus's connection right before it opens its own.
'---- So the test process opens the display once, before any test, with a pause between the two.
<CollectionDefinition("X display")>
Public Class XDisplay
    Implements ICollectionFixture(Of XDisplay), IDisposable

    Private ReadOnly form As Form

    Public Sub New()
        Using New Bitmap(1, 1)
        End Using
        Threading.Thread.Sleep(1000)
        form = New Form()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub
End Class

<Collection("X display")>
Public Class FormTests
    Implements IDisposable

    Private ReadOnly drives As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Private form As Form1

    Private Sub StartForm(ParamArray labels() As String)
        For Each label In labels
            Directory.CreateDirectory(Path.Combine(drives, label))
        Next
        Environment.SetEnvironmentVariable("COCKPIT_DRIVES", drives)
        form = New Form1()
        form.Show()
    End Sub

    Private Sub CheckDrive()
        GetType(Form1).GetMethod("check_drive", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
    End Sub

    Private Function Boxes() As CheckBox()
        Return {"cb_DE", "cb_EN", "cb_FR", "cb_SND"}.Select(Function(name) CType(form.Controls(name), CheckBox)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        form?.Dispose()
        Directory.Delete(drives, True)
    End Sub

    <Fact>
    Public Sub Start_ShowsTheServedVersion()
        StartForm()
        Assert.Equal(File.ReadAllText(Path.Combine(Stubs(), "update-server", "version.txt")), form.Controls("Version").Text)
    End Sub

    <Fact>
    Public Sub CheckDrive_ListsRemovableDrives_SelectsTheCockpit_OffersAllPacks()
        StartForm("ZALDELIN", "OTHER")
        CheckDrive()
        Dim list = CType(form.Controls("l_drive"), ComboBox)
        Assert.Equal({"OTHER", "ZALDELIN"}, list.Items.Cast(Of String)().Select(Function(name) Path.GetFileName(name.TrimEnd("/"c))).OrderBy(Function(name) name))
        Assert.Equal(Path.Combine(drives, "ZALDELIN") + "/", list.Text)
        Assert.Equal("START", form.Controls("Button1").Text)
        Assert.All(Boxes(), Sub(box) Assert.True(box.Checked AndAlso box.Visible))
    End Sub

    <Fact>
    Public Sub CheckDrive_WithVersionViAndAudio_ChecksNoPack()
        StartForm("ZALDELIN")
        File.WriteAllText(Path.Combine(drives, "ZALDELIN", "version.vi"), "2.11")
        Directory.CreateDirectory(Path.Combine(drives, "ZALDELIN", "AUDIO", "EN"))
        CheckDrive()
        Assert.All(Boxes(), Sub(box) Assert.False(box.Checked))
    End Sub

    <Fact>
    Public Sub ChoosingADrive_ShowsItsLabel()
        StartForm("ZALDELIN", "OTHER")
        CheckDrive()
        Dim list = CType(form.Controls("l_drive"), ComboBox)
        list.SelectedIndex = list.Items.IndexOf(Path.Combine(drives, "OTHER") + "/")
        Assert.Equal("OTHER", form.Controls("lbl_DRIVE_NAME").Text)
    End Sub

    <Fact>
    Public Sub Button_TurnsToGoOnlyWithADriveChosen()
        StartForm("OTHER")
        CheckDrive()
        CType(form.Controls("Button1"), Button).PerformClick()
        Assert.Equal("CONNECT", form.Controls("Button1").Text)
        form.Controls("l_drive").Text = Path.Combine(drives, "OTHER") + "/"
        CType(form.Controls("Button1"), Button).PerformClick()
        Assert.Equal("GO", form.Controls("Button1").Text)
        Assert.Equal(Color.Red, form.Controls("Button1").BackColor)
    End Sub

    <Fact>
    Public Sub Unzip_WithoutTheArchive_Fails()
        StartForm("ZALDELIN")
        Dim unzip = GetType(Form1).GetMethod("unzip_data", BindingFlags.NonPublic Or BindingFlags.Instance)
        Assert.Throws(Of TargetInvocationException)(Sub() unzip.Invoke(form, {Path.Combine(drives, "ZALDELIN"), Path.Combine(drives, "FW.zip")}))
    End Sub

    Private Shared Function Stubs(<Runtime.CompilerServices.CallerFilePath> Optional source As String = "") As String
        Return Path.Combine(Path.GetDirectoryName(source), "..", "stubs")
    End Function
End Class
