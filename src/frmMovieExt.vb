Public Class frmMovieExt

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' List the kept extensions, which are read from index 1.
    Private Sub ShowExtensions()
        Dim Index As Integer
        lstExt.Items.Clear()
        For Index = 1 To EXT_DIAG.UBound
            lstExt.Items.Add(EXTD(Index).Name)
        Next
    End Sub

    Private Sub frmMovieExt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowExtensions()
    End Sub

    ' Add the typed extension after the last one and save the list.
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Textbox_IsEmpty(txtExt) = True Then
            MsgBox("Type the movie extension you would like to add, such as .avi", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "Add Extension")
            Exit Sub
        End If

        InitializeData(True)
        EXTD(CInt(EXT_DIAG.UBound)).Name = Trim(txtExt.Text)
        SaveData()

        txtExt.Text = String.Empty
        ShowExtensions()
    End Sub

    ' Remove the selected extension; the list is 0-based and the records start at 1.
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstExt.SelectedIndex < 0 Then
            MsgBox("Select the movie extension you would like to remove.", MsgBoxStyle.OKOnly Or MsgBoxStyle.Exclamation, "Remove Extension")
            Exit Sub
        End If

        DeleteRecord(lstExt.SelectedIndex + 1)
        SaveData()
        ShowExtensions()
    End Sub

    ' Throw the list away; LoadData then seeds and saves the default extensions.
    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        DeleteData(SaveNewData:=True)
        LoadData()
        ShowExtensions()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
