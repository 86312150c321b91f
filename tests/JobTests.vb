' Each job runs through frmMain and its dialogs as the program joins them, on a folder of its own.
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' The extension file as the tests expect it after seeding: each of the seven names is followed
    ''' by an empty field, so ".wmv||.mpeg|" splits into ".wmv", "", ".mpeg", "" and so on.
    ''' </summary>
    Private Const Defaults As String = ".wmv||.mpeg||.ram||.avi||.mpg||.asf||.mov|"
    ''' <summary>
    ''' A new random folder per test instance keeps pages and the extension file of one test away
    ''' from every other run and from the program's own folder.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "movies-" & Guid.NewGuid().ToString("N"))
    Private Main As frmMain

    ''' <summary>
    ''' Repeats the setup that Main does before Application.Run, but points it at the temporary
    ''' folder; LoadData runs with no extension file there, and the last test checks that it seeds
    ''' the defaults.
    ''' </summary>
    Public Sub New()
        PROGRAM.HTMLDirectory = IO.Path.Combine(Folder, "HTML") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(PROGRAM.HTMLDirectory)
        EXT_DIAG.File_01 = IO.Path.Combine(Folder, "MovieExtensions.dat")
        LoadData()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The form is disposed before its folder is deleted recursively.
        If Main IsNot Nothing Then Main.Dispose()
        IO.Directory.Delete(Folder, True)
    End Sub

    Private Function ShowMain() As frmMain
        ' Each call builds a fresh frmMain, so its Load code runs again on Show; the startup
        ' cleanup test relies on this.
        If Main IsNot Nothing Then Main.Dispose()
        Main = New frmMain()
        Main.Show()
        Return Main
    End Function

    Private Function Pages() As String()
        Return IO.Directory.GetFiles(PROGRAM.HTMLDirectory)
    End Function

    Private Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        ' Calls a non-public instance method such as OnClick by name, so the control raises its
        ' event as a user action would.
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {Args})
    End Sub

    Private Shared Sub ClickLink(ByVal Link As LinkLabel)
        ' The event args carry no link, so handlers are expected not to read one.
        Raise(Link, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
    End Sub

    ' Opens a modal dialog through Open, runs Work on it once it shows; Work must close it with its own button.
    Private Shared Sub WithDialog(Of T As Form)(ByVal Open As Action, ByVal Work As Action(Of T))
        ' Open blocks inside the dialog's modal loop, so Work has to run from a timer that ticks
        ' within that loop.
        Dim Seen As T = Nothing, Failure As Exception = Nothing, Ticks As Integer
        Using Waiter As New Timer() With {.Interval = 100}
            AddHandler Waiter.Tick,
                Sub()
                    Dim Dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible)
                    Ticks += 1
                    ' No visible T yet, so this tick only counts.
                    If Dialog Is Nothing Then Return
                    If Seen Is Nothing Then
                        Seen = Dialog
                        ' A failure is stored rather than thrown, so the dialog can still close
                        ' and the error surfaces after Open returns.
                        Try
                            Work(Dialog)
                        Catch ex As Exception
                            Failure = ex
                        End Try
                    ElseIf Ticks > 50 Then
                        Failure = If(Failure, New Exception(GetType(T).Name & " stayed open"))
                        Dialog.Close()
                    End If
                End Sub
            ' Started before Open, because Open does not return until the dialog closes.
            Waiter.Start()
            Open()
        End Using
        ' Seen stays Nothing when no visible T ever appeared, so Work never ran.
        Assert.NotNull(Seen)
        If Failure IsNot Nothing Then Throw Failure
    End Sub

    <Fact>
    Public Sub PastedSourceListsEachMovieLinkAndEnablesCreate()
        ' Only the text changes; no button is pressed. The expected order puts .avi before .MOV,
        ' matching the extension list rather than the page, and the upper-case extension still
        ' matches.
        ShowMain().txtSource.Text = "<html><a href=""http://h/b.MOV"">b</a> <embed src=""http://h/dir/a.avi""></html>"

        Assert.True(Main.rbSource.Checked)
        Assert.Equal(New String() {"http://h/dir/a.avi", "http://h/b.MOV"}, Main.lstURL.Items.Cast(Of String)())
        Assert.True(Main.lnkCreate.Enabled)
    End Sub

    <Fact>
    Public Sub SourceWithoutResolvableLinksReportsThemAndKeepsCreateDisabled()
        ' The relative .avi link is reported with its extension upper-cased, and notes.txt has no
        ' movie extension.
        ShowMain().txtSource.Text = "<!-- page --><a href=""rel/a.avi"">a</a> notes.txt"

        Assert.Equal(New String() {"<Could not resolve movie link> (.AVI)", "<NO MOVIE LINKS/EXTENSIONS FOUND!!!>"}, Main.lstURL.Items.Cast(Of String)())
        Assert.False(Main.lnkCreate.Enabled)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub HyperLinkListsTheMovieLinksOfTheServedPage()
        ' Port 0 lets the system pick a free port, which is released again so HttpListener can
        ' take it.
        Dim Probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Probe.Start()
        Dim Url As String = "http://127.0.0.1:" & CType(Probe.LocalEndpoint, Net.IPEndPoint).Port & "/page.html"
        Probe.Stop()
        Using Server As New Net.HttpListener()
            Server.Prefixes.Add(Url.Replace("page.html", String.Empty))
            Server.Start()
            ' Serves exactly one request, then the task ends.
            Dim Serving = Threading.Tasks.Task.Run(
                Sub()
                    Dim Context = Server.GetContext()
                    Dim Body = Text.Encoding.UTF8.GetBytes("<html><a href=""http://127.0.0.1/v/one.mpg"">1</a><a href=""http://127.0.0.1/v/two.wmv"">2</a></html>")
                    Context.Response.OutputStream.Write(Body, 0, Body.Length)
                    Context.Response.Close()
                End Sub)

            ShowMain().txtSource.Text = Url
            Serving.Wait(5000)
        End Using

        Assert.True(Main.rbHyperLink.Checked)
        ' .wmv comes before .mpg, again following the extension list order.
        Assert.Equal(New String() {"http://127.0.0.1/v/two.wmv", "http://127.0.0.1/v/one.mpg"}, Main.lstURL.Items.Cast(Of String)())
        Assert.True(Main.lnkCreate.Enabled)

        ' The server is gone, so this fetch fails: nothing is listed and the form is usable again.
        Main.txtSource.Text = Url & "?again"
        ' The listener stopped when the Using block ended.
        Assert.Equal(New String() {"<NO MOVIE LINKS/EXTENSIONS FOUND!!!>"}, Main.lstURL.Items.Cast(Of String)())
        Assert.False(Main.lnkCreate.Enabled)
        Assert.True(Main.Enabled)
    End Sub

    <Fact>
    Public Sub CreateWritesOnePageEmbeddingEachSelectedLink()
        ' With the .avi, .mpg, .mov list order, indices 0 and 2 select clip.avi and b&c.mov.
        ShowMain().txtSource.Text = "<html>http://h/m/clip.avi http://h/skip.mpg http://h/x/b&c.mov</html>"
        Main.lstURL.SetSelected(0, True)
        Main.lstURL.SetSelected(2, True)

        ClickLink(Main.lnkCreate)

        Dim Page As String = Assert.Single(Pages())
        Assert.Matches("Get_Movie_\d+\.html$", Page)
        Dim Source As String = IO.File.ReadAllText(Page)
        Assert.StartsWith("<html><body>", Source)
        Assert.EndsWith("</body></html>", Source)
        Assert.Contains("<embed src=""http://h/m/clip.avi""", Source)
        Assert.Contains("<a href=""http://h/m/clip.avi"">Download Movie..clip.avi</a>", Source)
        ' The ampersand is written as &amp; both in the href and in the link text.
        Assert.Contains("<a href=""http://h/x/b&amp;c.mov"">Download Movie..b&amp;c.mov</a>", Source)
        Assert.DoesNotContain("skip.mpg", Source)
    End Sub

    <Fact>
    Public Sub ExtensionsDialogRemovesRestoresAndAddsAndTheFileFollows()
        ' The file's text after each of the three steps, compared once the dialog has closed.
        Dim Files As New List(Of String)
        ShowMain()

        WithDialog(Of frmMovieExt)(
            Sub() ClickLink(Main.lnkOpen),
            Sub(Dialog)
                ' Index 0 is record 1, .wmv, which is missing from the first saved text.
                Dialog.lstExt.SelectedIndex = 0
                Dialog.btnRemove.PerformClick()
                Files.Add(IO.File.ReadAllText(EXT_DIAG.File_01))
                Dialog.btnDefaults.PerformClick()
                Files.Add(IO.File.ReadAllText(EXT_DIAG.File_01))
                Dialog.txtExt.Text = ".mp4"
                Dialog.btnAdd.PerformClick()
                Files.Add(IO.File.ReadAllText(EXT_DIAG.File_01))
                ' Seven defaults at indices 0 to 6, so the added name is the eighth item.
                Assert.Equal(".mp4", Dialog.lstExt.Items(7))
                Dialog.btnClose.PerformClick()
            End Sub)

        ' The added record follows the last record's empty field: ".mov|" becomes ".mov||.mp4|".
        Assert.Equal(New String() {".mpeg||.ram||.avi||.mpg||.asf||.mov|", Defaults, Defaults & "|.mp4|"}, Files)
        ' The main form uses the new extension right after the dialog closes.
        Main.txtSource.Text = "<html>http://h/new.mp4</html>"
        Assert.Equal(New String() {"http://h/new.mp4"}, Main.lstURL.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub AboutAndHowToOpenFromTheirLinksAndCloseWithOK()
        ShowMain()
        ' Each OK button must close its dialog, or WithDialog reports it as left open.
        WithDialog(Of frmAbout)(Sub() ClickLink(Main.lblAbout), Sub(Dialog) Dialog.btnOK.PerformClick())
        WithDialog(Of frmHowTo)(Sub() ClickLink(Main.lblHowTo), Sub(Dialog) Dialog.btnOK.PerformClick())
    End Sub

    <Fact>
    Public Sub DeleteBoxFlipsOncePerClickAndClosingDeletesPagesOnlyWhenChecked()
        Dim Checked As Boolean = ShowMain().chkDelete.Checked
        ' Two clicks must restore the start state, so each click flips the box exactly once.
        Raise(Main.chkDelete, "OnClick", EventArgs.Empty)
        Assert.Equal(Not Checked, Main.chkDelete.Checked)
        Raise(Main.chkDelete, "OnClick", EventArgs.Empty)
        Assert.Equal(Checked, Main.chkDelete.Checked)

        IO.File.WriteAllText(PROGRAM.HTMLDirectory & "Get_Movie_1.html", "<html></html>")
        ' Makes sure the box is unchecked before closing.
        If Checked Then Raise(Main.chkDelete, "OnClick", EventArgs.Empty)
        Main.Close()
        Assert.Single(Pages())

        ' A new form starts unchecked whatever the last one had.
        Assert.False(ShowMain().chkDelete.Checked)
        Raise(Main.chkDelete, "OnClick", EventArgs.Empty)
        Main.Close()
        Assert.Empty(Pages())
    End Sub

    <Fact>
    Public Sub StartUpDeletesTwentyOrMoreLeftoverPagesAndKeepsFewer()
        ' Nineteen leftover pages stay at startup; the twentieth makes the next startup delete
        ' them all.
        For Page As Integer = 1 To 19
            IO.File.WriteAllText(PROGRAM.HTMLDirectory & "Get_Movie_" & Page & ".html", String.Empty)
        Next
        ShowMain()
        Assert.Equal(19, Pages().Length)

        IO.File.WriteAllText(PROGRAM.HTMLDirectory & "Get_Movie_20.html", String.Empty)
        ShowMain()
        Assert.Empty(Pages())
    End Sub

    <Fact>
    Public Sub LoadDataSeedsTheDefaultsAndRoundTripsTheSavedLayout()
        Assert.Equal(Defaults, IO.File.ReadAllText(EXT_DIAG.File_01))

        IO.File.WriteAllText(EXT_DIAG.File_01, ".avi||.mov|")
        LoadData()
        ' Two names give records 1 and 2.
        Assert.Equal(2.0, EXT_DIAG.UBound)
        Assert.Equal(".mov", EXTD(2).Name)
        ' The file is deleted first, so the text written back comes from the records held in
        ' memory.
        IO.File.Delete(EXT_DIAG.File_01)
        SaveData()
        Assert.Equal(".avi||.mov|", IO.File.ReadAllText(EXT_DIAG.File_01))
    End Sub

End Class
