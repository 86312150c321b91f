Module Common_Routines

    ' The buffer that Sequential_Get_Field reads from; each call removes the field it returns.
    Public Sequential_Get_Field_String As String

    Private RandomGenerator As New Random()

    Public Function rsvNL(ByVal Count As Integer) As String
        Return Replace(Space(Count), " ", vbNewLine)
    End Function

    Public Function rsvTab(ByVal Count As Integer) As String
        Return StrDup(Count, vbTab)
    End Function

    ' Gives String.Empty when the file does not exist yet.
    Public Function Read_DataTextFile(ByVal FileName As String) As String
        If IO.File.Exists(FileName) = False Then Return String.Empty
        Return IO.File.ReadAllText(FileName)
    End Function

    Public Sub Save_DataTextFile(ByVal FileName As String, ByVal Text As String)
        IO.File.WriteAllText(FileName, Text)
    End Sub

    Public Sub DeleteFile(ByVal FileName As String)
        IO.File.Delete(FileName)
    End Sub

    Public Sub DeleteFilesInDirectory(ByVal Directory As String)
        Dim FileName As String
        For Each FileName In IO.Directory.GetFiles(Directory)
            DeleteFile(FileName)
        Next
    End Sub

    ' Counts the pipe-separated fields: ".avi||.mov|" has four, an empty buffer none.
    Public Function Get_FieldCount(ByVal Buffer As String) As Integer
        If Buffer = String.Empty Then Return 0
        Return Split(Buffer, "|").Length
    End Function

    Public Function Sequential_Get_Field() As String
        Dim Place As Integer = InStr(Sequential_Get_Field_String, "|")

        If Place = 0 Then
            Sequential_Get_Field = Sequential_Get_Field_String
            Sequential_Get_Field_String = String.Empty
        Else
            Sequential_Get_Field = Strings.Left(Sequential_Get_Field_String, Place - 1)
            Sequential_Get_Field_String = Mid(Sequential_Get_Field_String, Place + 1)
        End If
    End Function

    Public Function Textbox_IsEmpty(ByVal Box As TextBox) As Boolean
        Return Trim(Box.Text) = String.Empty
    End Function

    ' A whole number from Low to High.
    Public Function RandomNumber(ByVal Low As Integer, ByVal High As Integer) As Integer
        Return RandomGenerator.Next(Low, High + 1)
    End Function

    ' Mono's Process.Start refuses an .html file, so on Unix the page is handed to xdg-open.
    Public Sub OpenBrowser(ByVal Page As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & Page & """")
        Else
            Process.Start(Page)
        End If
    End Sub

End Module
