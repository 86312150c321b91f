Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' NoError means no mode prompt is pending, and the other two name the option the flash timer
    ''' last painted red; the value is held in the Integer ChooseErrorDisplay.
    ''' </summary>
    Private Enum ChooseErrorDisplays
        NoError
        SourceCode
        HyperLink
    End Enum
#Region " On Form Load "
    ''' <summary>
    ''' Stays True until the first frmMain_Load pass ends, so chkDelete_Click ignores clicks while
    ''' the saved setting is applied.
    ''' </summary>
    Dim Form_Load As Boolean = True      ' Determine if the form is loading.
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Ctr As Integer, DependencyFile_INFO As IO.FileInfo
        Dim FileCtr As Integer
        ' This local array shadows the MovieHTML_Name field, so the names gathered here serve only
        ' the clean-up below and the list of written pages is untouched.
        Dim MovieHTML_Name(99) As String

        ' Reads the choice saved by frmMain_Closing, defaulting to True when no setting exists
        ' yet.
        chkDelete.Checked = GetSetting("Jalveto", "Movies from HTML Source", "Delete_Checked", True)

        Dim DependencyFolder_INFO As New IO.DirectoryInfo(PROGRAM.HTMLDirectory)

        ' DELETE ANY FILES WE FIND.
        For Each DependencyFile_INFO In DependencyFolder_INFO.GetFiles
            ' Names are stored from index 1; the local array grows past 99 when more files are found.
            FileCtr = FileCtr + 1 ' Dimension the array of files found in the folder and save the names of the targets to be deleted.
            If FileCtr > UBound(MovieHTML_Name) Then ReDim Preserve MovieHTML_Name(FileCtr)
            MovieHTML_Name(FileCtr) = DependencyFile_INFO.FullName
        Next
        ' Files are removed only once at least twenty have built up; with 19 or fewer, nothing is
        ' deleted here.
        If FileCtr >= 20 Then
            For Ctr = 1 To FileCtr
                DeleteFile(MovieHTML_Name(Ctr))
            Next
        End If

        Form_Load = False
    End Sub

    ''' <summary>
    ''' Paths of pages written by lnkCreate, kept from index 1 with MovieHTML_Count as the last used
    ''' slot; slot 0 stays unused.
    ''' </summary>
    Private MovieHTML_Name(99) As String
    Private MovieHTML_Count As Integer
#End Region
    ' Application Close
    Private Sub frmMain_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' The setting is saved before the clean-up, so it is kept even if deletion throws.
        SaveSetting("Jalveto", "Movies from HTML Source", "Delete_Checked", chkDelete.Checked)

        If chkDelete.Checked = True Then
            DeleteFilesInDirectory(PROGRAM.HTMLDirectory)
        End If

    End Sub
    ' Lets clear the screen for re-use.
    Private Sub lnkClear_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClear.LinkClicked

        lstURL.Items.Clear()
        ' The grey background marks the list as idle; a scan sets it back to the window colour.
        lstURL.BackColor = SystemColors.Control

        ' Emptying the box raises txtSource_TextChanged, whose empty-text branch clears the list
        ' again and disables lnkCreate.
        txtSource.Text = String.Empty
        txtSource.Select()

    End Sub
    ' Check the users file extensions(file types) that we will be gathering from the HTML source.
    Private Sub lnkOpen_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkOpen.LinkClicked
        Dim objfrmMovieExt As New frmMovieExt()
        objfrmMovieExt.ShowDialog()
    End Sub
#Region " Radio button, form load; auto choose HyperLink & Dont allow deselection "
    Private Sub chkDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelete.Click
        ' The box has AutoCheck off, so each click flips it here once; clicks while loading are ignored.
        If Form_Load = True Then Exit Sub
        If chkDelete.Checked = False Then
            chkDelete.Checked = True
        Else
            chkDelete.Checked = False
        End If
    End Sub
#End Region
#Region " On Change Of Source "
    ' Source code has been typed into the textbox.
    Private Sub txtSource_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSource.TextChanged
        Dim FileExtension, MovieExt_STR, URL As String
        Dim FoundMovie As Boolean
        Dim CHR_INDEX As Double, MovieExt_INDEX As Integer
        Dim UserTextSource As String, UserTextSourceUPPER As String

        Const LESSTHAN = "<!--"
        Const LESSTHANHTML = "<HTML>"
        Const LESSTHANDocType = "<!DOCTYPE"
        Const HTTPPATH = "HTTP"
        Const GREATERTHANHTML = "</HTML>"


        ' The form stays disabled for the whole scan, which can include a network fetch; each
        ' normal exit below re-enables it.
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        If Textbox_IsEmpty(txtSource) = True Then
            lstURL.Items.Clear()
            lnkCreate.Enabled = False
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' Trimmed and upper-cased once so the markers below match regardless of case and
        ' surrounding spaces; this copy is used only for detection.
        UserTextSourceUPPER = UCase(Trim(txtSource.Text))

        ' A leading comment, <HTML> or <!DOCTYPE, or a trailing </HTML>, selects source code, and
        ' a leading HTTP selects hyperlink. Anything else, such as text starting with <div>, keeps
        ' whichever option was already checked. Checking an option raises its CheckedChanged
        ' handler.
        If Strings.Left(UserTextSourceUPPER, Len(LESSTHAN)) = LESSTHAN Then
            rbSource.Checked = True
        ElseIf Strings.Left(UserTextSourceUPPER, Len(LESSTHANHTML)) = LESSTHANHTML Then
            rbSource.Checked = True
        ElseIf Strings.Left(UserTextSourceUPPER, Len(LESSTHANDocType)) = LESSTHANDocType Then
            rbSource.Checked = True
        ElseIf Strings.Right(UserTextSourceUPPER, Len(GREATERTHANHTML)) = GREATERTHANHTML Then
            rbSource.Checked = True
        ElseIf Strings.Left(UserTextSourceUPPER, Len(HTTPPATH)) = HTTPPATH Then
            rbHyperLink.Checked = True
        End If

        If rbHyperLink.Checked = True Then
            ' Fetch the source code from the link provided; a link that can't be fetched, such as one
            ' still being typed, gives no source.
            Try
                UserTextSource = Inet.OpenURL(txtSource.Text)
            Catch
                UserTextSource = String.Empty
            End Try
        ElseIf rbSource.Checked = True Then
            ' Use the source code provided by the user.
            UserTextSource = Trim(txtSource.Text)
        Else
            ' Reached only when neither option is checked and no marker matched; the timer then
            ' flashes both options until one is picked.
            MsgBox("Please choose Hyperlink or Source Code.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Critical, "Error!")
            tmrChooseError.Enabled = True
            Me.Cursor = Cursors.Default
            Me.Enabled = True
            Exit Sub
        End If

        ' The list is rebuilt from scratch on every change, so typing one character re-runs the
        ' whole scan.
        lstURL.Items.Clear()
        lstURL.BackColor = SystemColors.Window

        ' Cleared before scanning so later radio changes stop re-running this handler until
        ' tmrChooseError sets it again.
        ChooseErrorDisplay = ChooseErrorDisplays.NoError

        ' For each extension from index 1, every character position is tested. Matches are
        ' substrings anywhere, and each occurrence adds its own list item, so a link that appears
        ' twice is listed twice.
        For MovieExt_INDEX = 1 To EXT_DIAG.UBound
            MovieExt_STR = UCase(EXTD(MovieExt_INDEX).Name)
            For CHR_INDEX = 1 To Len(UserTextSource)
                FileExtension = UCase(Mid(UserTextSource, CHR_INDEX, Len(MovieExt_STR)))
                If MovieExt_STR = FileExtension Then
                    ' Passes the position of the extension's last character. For example, .MOV
                    ' matched at 15 passes 15+4-1 = 18, so the returned link ends with the
                    ' extension.
                    URL = FetchEntireURL(UserTextSource, CHR_INDEX + Len(MovieExt_STR) - 1, FileExtension)
                    ' Unresolved hits are still listed with their extension but do not count as
                    ' found movies.
                    If URL = "-1" Then
                        lstURL.Items.Add("<Could not resolve movie link> (" & MovieExt_STR & ")")
                    Else
                        lstURL.Items.Add(URL)
                        FoundMovie = True
                    End If
                End If
            Next
        Next

        ' FoundMovie is set only by a resolved link, so a list holding only unresolved entries
        ' also gets this marker.
        If FoundMovie = False Then
            lstURL.Items.Add("<NO MOVIE LINKS/EXTENSIONS FOUND!!!>")
            Beep()
        End If

        ' Only allow the linklabel to have access to the 
        ' "Create HTML code for Target" label if movies found.
        lnkCreate.Enabled = FoundMovie

        Me.Cursor = Cursors.Default
        Me.Enabled = True

    End Sub
    ' Function FetchEntireURL
    Private Function FetchEntireURL(ByVal URL As String, ByVal Index As Double, ByVal Extension As String) As String
        Dim OriginalURL As String, HTTP_Found As Boolean, CHR_INDEX As Integer
        OriginalURL = URL
        URL = UCase(URL)
        HTTP_Found = False
        ' At most 250 characters are examined, and the walk stops before position 0.
        While CHR_INDEX < 250 And HTTP_Found = False And Index >= 1
            CHR_INDEX = CHR_INDEX + 1
            If Mid(URL, Index, Len("HTTP://")) = "HTTP://" Then
                HTTP_Found = True
            End If
            ' Prepending happens after the test, so the matching h is included before the loop
            ' ends.
            FetchEntireURL = Mid(OriginalURL, Index, 1) & FetchEntireURL
            Index = Index - 1
        End While
        If CHR_INDEX >= 250 Or CHR_INDEX = 0 Or HTTP_Found = False Then FetchEntireURL = "-1"
    End Function
    ' Encode text so it can be written into the generated HTML page.
    Private Function HtmlEncodeText(ByVal Text As String) As String
        ' The ampersand is replaced first, because doing it later would turn the &lt; made below
        ' into &amp;lt;. For example, a<b&c becomes a&lt;b&amp;c.
        Text = Replace(Text, "&", "&amp;")
        Text = Replace(Text, "<", "&lt;")
        Text = Replace(Text, ">", "&gt;")
        Text = Replace(Text, """", "&quot;")
        Text = Replace(Text, "'", "&#39;")
        HtmlEncodeText = Text
    End Function
#End Region
#Region " On Link Click, Create Our Movie HTML File "
    ' Create the source code to embed the movie into a webpage.
    Private Sub lnkCreate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCreate.LinkClicked
        Dim FileName, FileSource As String, CharPlace As Integer, RawFileName As String, I As Integer
        Dim DisplayName As String
        ' With nothing selected, SelectedItem is Nothing, which VB compares equal to an empty
        ' string, so this guard catches an empty selection.
        If lstURL.SelectedItem = String.Empty Then
            MsgBox("Make sure you select a would a URL you would like to display!")
            lblAlert.Visible = True
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False

        For I = 0 To lstURL.SelectedItems.Count - 1
            FileName = Me.lstURL.SelectedItems.Item(I)
            RawFileName = String.Empty : CharPlace = Len(FileName)
            Do Until CharPlace < 1 OrElse (Mid(FileName, CharPlace, 1) = "\" Or Mid(FileName, CharPlace, 1) = "/")
                RawFileName = Mid(FileName, CharPlace, 1) & RawFileName
                CharPlace = CharPlace - 1
            Loop
            DisplayName = HtmlEncodeText(RawFileName)
            FileName = HtmlEncodeText(FileName)

            ' A single selection gets a complete page. With several, the first item opens html and
            ' body, the last closes them, and the rest add only their block; two items use just
            ' the first and last branches.
            If lstURL.SelectedItems.Count = 1 Then ' Only One Selection
                FileSource = FileSource & "<html>"
                FileSource = FileSource & "<body>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<center>"
                FileSource = FileSource & "<embed src=""" & FileName & """ autostart=false controls=true loop=false width=300 height=300></embed>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<a href=""" & FileName & """>Download Movie.." & DisplayName & "</a>"
                FileSource = FileSource & "</center>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "</body>"
                FileSource = FileSource & "</html>"
            ElseIf I = 0 Then  ' First Selection
                FileSource = FileSource & "<html>"
                FileSource = FileSource & "<body>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<center>"
                FileSource = FileSource & "<embed src=""" & FileName & """ autostart=false controls=true loop=false width=300 height=300></embed>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<a href=""" & FileName & """>Download Movie.." & DisplayName & "</a>"
                FileSource = FileSource & "</center>"
            ElseIf I = lstURL.SelectedItems.Count - 1 Then  ' Ending to source code
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<center>"
                FileSource = FileSource & "<embed src=""" & FileName & """ autostart=false controls=true loop=false width=300 height=300></embed>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<a href=""" & FileName & """>Download Movie.." & DisplayName & "</a>"
                FileSource = FileSource & "</center>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "</body>"
                FileSource = FileSource & "</html>"
            Else
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<center>"
                FileSource = FileSource & "<embed src=""" & FileName & """ autostart=false controls=true loop=false width=300 height=300></embed>"
                FileSource = FileSource & "<br />"
                FileSource = FileSource & "<a href=""" & FileName & """>Download Movie.." & DisplayName & "</a>"
                FileSource = FileSource & "</center>"
            End If
        Next I

        MovieHTML_Count = MovieHTML_Count + 1
        ' One page is written per click, named with a random number from 1 to 9999. The name is
        ' appended straight to the directory path, so that path must end in a separator. Names are
        ' kept from index 1, and the array grows past 99 when more pages are written.
        If MovieHTML_Count > UBound(MovieHTML_Name) Then ReDim Preserve MovieHTML_Name(MovieHTML_Count)
        MovieHTML_Name(MovieHTML_Count) = PROGRAM.HTMLDirectory & "Get_Movie_" & RandomNumber(1, 9999) & ".html"

        ' The same path goes to the save and to the browser, so the page shown is the file just
        ' written.
        Save_DataTextFile(MovieHTML_Name(MovieHTML_Count), FileSource)
        OpenBrowser(MovieHTML_Name(MovieHTML_Count))

        Me.Enabled = True : Me.Cursor = Cursors.Arrow

    End Sub
#End Region
    ' Needed to get textbox highlighting to work.
    Private Sub tmrLoad_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrLoad.Tick
        ' Disabled first so the tick runs the load routine once, repeating its clean-up and
        ' setting read.
        tmrLoad.Enabled = False
        frmMain_Load(sender, e)
    End Sub

#Region " When We Change What Box (source/hyperlink) Help If"
    ' Help signal the user if we are using Hyperlink and source code
    Dim ChooseErrorDisplay As Integer
    ' Force HyerLink choice
    Private Sub rbHyperLink_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbHyperLink.CheckedChanged
        ' Any option change stops the flashing and restores both colours. The scan re-runs with
        ' the new mode only while a prompt is pending, that is, after at least one timer tick.
        tmrChooseError.Enabled = False : rbSource.ForeColor = Color.Black : rbHyperLink.ForeColor = Color.Black
        If ChooseErrorDisplay = ChooseErrorDisplays.NoError Then Exit Sub
        txtSource_TextChanged(sender, e)
    End Sub
    ' Force Source code choice
    Private Sub rbSource_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSource.CheckedChanged
        ' Mirrors rbHyperLink_CheckedChanged for the source-code option.
        tmrChooseError.Enabled = False : rbSource.ForeColor = Color.Black : rbHyperLink.ForeColor = Color.Black
        If ChooseErrorDisplay = ChooseErrorDisplays.NoError Then Exit Sub
        txtSource_TextChanged(sender, e)
    End Sub
    ' Flash the fore color of the options to be selected.
    Private Sub tmrChooseError_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrChooseError.Tick
        ' Alternates the red highlight on each tick; the first tick after NoError takes the Else
        ' branch, so the hyperlink option turns red first.
        If ChooseErrorDisplay = ChooseErrorDisplays.HyperLink Then
            ChooseErrorDisplay = ChooseErrorDisplays.SourceCode
            rbSource.ForeColor = Color.Red : rbHyperLink.ForeColor = Color.Black
        Else
            ChooseErrorDisplay = ChooseErrorDisplays.HyperLink
            rbSource.ForeColor = Color.Black : rbHyperLink.ForeColor = Color.Red
        End If
    End Sub
#End Region

#Region " Help Information "
    Private Sub lblAbout_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblAbout.LinkClicked
        Dim objfrmAbout As New frmAbout
        objfrmAbout.ShowDialog()
    End Sub
    ' How to use the program.
    Private Sub lblHowTo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHowTo.LinkClicked
        Dim objfrmHowTo As New frmHowTo
        objfrmHowTo.ShowDialog()
    End Sub
#End Region

End Class
