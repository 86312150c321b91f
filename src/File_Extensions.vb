''' <summary>
''' Keeps a list of file-extension names in the shared EXTD array, using records numbered from
''' EXT_DIAG.LBound to EXT_DIAG.UBound. LoadData reads a delimited text file into that array, and
''' SaveData writes the array back out. InitializeData, DeleteRecord and DeleteData change the range
''' in place. Every entry point bumps a call count in Counter, which WriteCounters formats as a
''' report. ExecuteSave is set by DeleteData and checked by SaveData, so a DeleteData call made
''' without SaveNewData blocks later saves until another DeleteData call passes True.
''' </summary>
Module File_Extensions

    ''' <summary>
    ''' Call counts for each public routine, each raised by one per call and reported by
    ''' WriteCounters.
    ''' </summary>
    Public Counter As FileExtCounter

    Public Structure FileExtCounter
        Public LoadData As Double
        Public SaveData As Double
        Public DeleteData As Double
        Public DeleteRecord As Double
        Public Buffer As String
    End Structure

    Public EXT_DIAG As FileExtDiagnostics
    ''' <summary>
    ''' Starts as slots 0 to 99; LoadData re-dimensions it, discarding any earlier contents.
    ''' </summary>
    Public EXTD(FileExtDiagnostics.UBoundMax) As FileExtData
    ''' <summary>
    ''' Set only by DeleteData; while False, SaveData shows a message and writes nothing.
    ''' </summary>
    Public ExecuteSave As Boolean = True

    Public Structure FileExtDiagnostics
        Public File_01 As String
        Public FileBackup As String
        Public Buffer As String
        Public Index As Double

        Public LBound As Double
        Public UBound As Double

        Public ProgBarLoadData As String
        Public ProgBarSaveData As String

        ''' <summary>
        ''' Positions of the fields within one record: field 1 holds the name and field 2 is an
        ''' empty filler, so each record spans two fields.
        ''' </summary>
        Public Const LastDataField As Double = 1
        Public Const LastFillerField As Double = 2
        Public Const UBoundMax As Double = 99
    End Structure

    Public Structure FileExtData
        Public Name As String
    End Structure

    ''' <summary>
    ''' With NewRecord a new record is made after the last one; the record made or given is blanked.
    ''' </summary>
    Public Sub InitializeData(ByVal NewRecord As Boolean, Optional ByVal Index As Integer = 0)
        ' When a new record is made, the Index argument is ignored and the new top slot is blanked
        ' instead.
        If NewRecord = True Then
            EXT_DIAG.UBound = EXT_DIAG.UBound + 1
            Index = CInt(EXT_DIAG.UBound)
        End If
        EXTD(Index).Name = String.Empty
    End Sub

    Public Sub LoadData(Optional ByVal BackupFile As Boolean = False)
        Dim Arr() As String
        Dim Index As Double, FieldCount As Double, FieldPosition As Double

        Counter.LoadData = Counter.LoadData + 1
        If BackupFile = False Then
            EXT_DIAG.Buffer = Read_DataTextFile(EXT_DIAG.File_01)
        Else
            EXT_DIAG.Buffer = Read_DataTextFile(EXT_DIAG.FileBackup)
        End If

        FieldCount = Get_FieldCount(EXT_DIAG.Buffer)

        ReDim Arr(CInt(FieldCount))
        ' Sized for the loaded records plus 9999 spare slots, so InitializeData can append records
        ' without another ReDim.
        ReDim EXTD(CInt(FieldCount / 2) + 9999)

        ' Slot 0 is never saved; UBound 0 means no records.
        EXT_DIAG.LBound = 1
        EXT_DIAG.UBound = 0

        Sequential_Get_Field_String = EXT_DIAG.Buffer
        For Index = 1 To FieldCount
            Arr(CInt(Index)) = Sequential_Get_Field()
            ' FieldPosition counts the fields of a record and wraps to 0 after its filler field.
            FieldPosition = FieldPosition + 1
            ' Only a non-empty name starts a record, so UBound ends up as the count of named
            ' records.
            If FieldPosition = FileExtDiagnostics.LastDataField And Arr(CInt(Index)) <> String.Empty Then EXT_DIAG.UBound = EXT_DIAG.UBound + 1

            With EXTD(CInt(EXT_DIAG.UBound))
                Select Case FieldPosition
                    Case FileExtDiagnostics.LastDataField
                        ' An empty name is skipped, so it does not overwrite the previous record's.
                        If Arr(CInt(Index)) <> String.Empty Then .Name = Arr(CInt(Index))
                    Case FileExtDiagnostics.LastFillerField
                        FieldPosition = 0
                End Select
            End With
        Next Index
        ' A file with no named records is seeded with seven defaults and written to the main file,
        ' unless ExecuteSave blocks the write.
        If EXT_DIAG.UBound = 0 Then
            EXTD(1).Name = ".wmv"
            EXTD(2).Name = ".mpeg"
            EXTD(3).Name = ".ram"
            EXTD(4).Name = ".avi"
            EXTD(5).Name = ".mpg"
            EXTD(6).Name = ".asf"
            EXTD(7).Name = ".mov"
            EXT_DIAG.UBound = 7
            SaveData()
        End If

    End Sub

    Public Sub SaveData(Optional ByVal BackupFile As Boolean = False)
        Dim N As Double, K As Double

        Counter.SaveData = Counter.SaveData + 1

        If ExecuteSave = False Then
            MsgBox("Save not executed from procedure FileExt.SaveData." & rsvNL(2) & _
                    "Because" & rsvTab(2) & "FileExt.DeleteData.SaveNewData = False" & rsvNL(1) & _
                    "Explanation" & rsvTab(1) & "Application assumes you don't want to save over existing data!", MsgBoxStyle.Critical, "DEVELOPER REMINDER")
            Exit Sub
        End If

        EXT_DIAG.Buffer = String.Empty
        ' Each record is written as its name followed by one filler separator, with another
        ' separator between records; for example, two records .wmv and .avi give ".wmv||.avi|".
        For N = EXT_DIAG.LBound To EXT_DIAG.UBound
            With EXTD(CInt(N))
                EXT_DIAG.Buffer = EXT_DIAG.Buffer & .Name
                For K = FileExtDiagnostics.LastDataField + 1 To FileExtDiagnostics.LastFillerField
                    EXT_DIAG.Buffer = EXT_DIAG.Buffer & "|"
                Next K
            End With
            If N < EXT_DIAG.UBound Then EXT_DIAG.Buffer = EXT_DIAG.Buffer & "|"
        Next N

        If BackupFile = False Then
            Save_DataTextFile(EXT_DIAG.File_01, EXT_DIAG.Buffer)
        Else
            Save_DataTextFile(EXT_DIAG.FileBackup, EXT_DIAG.Buffer)
        End If

    End Sub

    Public Sub DeleteData(Optional ByVal BackupFile As Boolean = False, Optional ByVal SaveNewData As Boolean = False)
        Counter.DeleteData = Counter.DeleteData + 1
        ' A call that leaves SaveNewData False turns off saving for later SaveData calls.
        ExecuteSave = SaveNewData

        If SaveNewData = True Then
            If BackupFile = False Then
                DeleteFile(EXT_DIAG.File_01)
            Else
                DeleteFile(EXT_DIAG.FileBackup)
            End If
        End If

        ' Names past the new UBound stay in the array but fall outside the range that SaveData
        ' writes and the other routines use.
        EXT_DIAG.UBound = 0

    End Sub

    Public Sub DeleteRecord(ByVal RecordIndex As Double)
        Dim N As Double

        Counter.DeleteRecord = Counter.DeleteRecord + 1
        ' Deleting the top record only needs the count lowered.
        If RecordIndex = EXT_DIAG.UBound Then GoTo NoShift_1

        ' Each later name moves down one slot; for example, with UBound 3, deleting record 2
        ' copies record 3 into slot 2 and leaves UBound at 2.
        For N = RecordIndex To EXT_DIAG.UBound - 1
            With EXTD(CInt(N))
                .Name = EXTD(CInt(N + 1)).Name
            End With
        Next N

NoShift_1:
        EXT_DIAG.UBound = EXT_DIAG.UBound - 1

    End Sub

    Public Function WriteCounters() As String
        'Description: 
        ' Dumps counter buffer for a module.

        With Counter
            ' Rebuilds Counter.Buffer from scratch on each call, replacing the previous report.
            Counter.Buffer = rsvNL(1)
            Counter.Buffer = Counter.Buffer & "===============================" & rsvNL(1)
            Counter.Buffer = Counter.Buffer & "Counter from FileExt Module" & rsvNL(1)
            Counter.Buffer = Counter.Buffer & "-------------------------------" & rsvNL(2)
            Counter.Buffer = Counter.Buffer & "LoadData.................. " & .LoadData & rsvNL(1)
            Counter.Buffer = Counter.Buffer & "SaveData.................. " & .SaveData & rsvNL(1)
            Counter.Buffer = Counter.Buffer & "DeleteData................ " & .DeleteData & rsvNL(1)
            Counter.Buffer = Counter.Buffer & "DeleteRecord.............. " & .DeleteRecord & rsvNL(1)
        End With
        Return Counter.Buffer

    End Function

End Module
