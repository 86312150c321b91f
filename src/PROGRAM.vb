Module PROGRAM

    ' Folder beside the program that holds only the written movie pages; ends in a separator.
    Public HTMLDirectory As String

    Public Sub Main()
        HTMLDirectory = IO.Path.Combine(Application.StartupPath, "HTML") & IO.Path.DirectorySeparatorChar
        IO.Directory.CreateDirectory(HTMLDirectory)

        EXT_DIAG.File_01 = IO.Path.Combine(Application.StartupPath, "MovieExtensions.dat")
        LoadData()

        Application.Run(New frmMain())
    End Sub

End Module
