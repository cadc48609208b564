' Keeps a history of numbered snapshot files of the diagram in a subfolder of the system temp
' path, so edits can be undone and redone. Init deletes old snapshots and writes snapshot 0. Each
' StoreGraphChanges call writes the next snapshot. Undo and Redo move the nUndo and nRedo
' counters, and Load then reloads the snapshot that nUndo points to. The host form answers the
' ModeCommand, GetGraphConfig, SaveGraphInfo, CleanTagNode and RefreshButtons events. A failed
' path, load or save sets bEnabled to False, which stops later unforced saves and disables undo
' and redo.
Imports VB = Microsoft.VisualBasic
Friend Class clsLib_UndoRedo
    ''' <summary>
    ''' Number of the next snapshot file to write, so the current state is snapshot nUndo - 1.
    ''' </summary>
    Private nUndo As Integer
    ''' <summary>
    ''' Count of newer snapshots still reachable by Redo; a save after an undo sets it back to 0.
    ''' </summary>
    Private nRedo As Integer
    ''' <summary>
    ''' Cleared by any failure in UndoPath, Load or Save; CanUndo, CanRedo and unforced Save then
    ''' refuse to act.
    ''' </summary>
    Private bEnabled As Boolean
    Private frm As frmDoc
    Private af As AxAddFlow4Lib.AxAddFlow
    ''' <summary>
    ''' Records that at least one change has been stored since the last clear, even after the
    ''' control's own flag is reset.
    ''' </summary>
    Private bChanged As Boolean
    Private tempPath As String
    Public Event RefreshButtons()
    Public Event CleanTagNode()
    Public Event GetGraphConfig()
    Public Event SaveGraphInfo()
    ''' <summary>
    ''' The handler sets the ByRef flag True to make Init, Save and the cleanup routines return
    ''' without touching any file.
    ''' </summary>
    Public Event ModeCommand(ByRef bModeCommand As Boolean)

    Public Sub Init(ByRef oFrm As frmDoc)
        Dim bModeCommand As Boolean

        frm = oFrm
        af = oFrm.AddFlow1

        ' In command mode Init returns here, leaving bEnabled False and both counters at 0, so
        ' undo and redo stay unavailable.
        RaiseEvent ModeCommand(bModeCommand)
        If (bModeCommand) Then
            Exit Sub
        End If

        CleanLastNameUndoFiles()

        bEnabled = True
        nUndo = 0
        nRedo = 0
        CleanUndoFiles()
        ' Forced so snapshot 0 is written even when the control is read-only; nUndo becomes 1.
        Save(True)
        RaiseEvent RefreshButtons()
    End Sub

    Private Sub Class_Initialize_Renamed()
        tempPath = SystemTempPath() + TMP_SUBDIR
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Function GraphHasChanged() As Boolean
        GraphHasChanged = bChanged Or af.IsChanged
    End Function

    Public Sub StoreGraphChanges()
        ' Moves the control's flag into bChanged and clears it, so the next edit is seen as a
        ' separate change and gets its own snapshot.
        If (af.IsChanged) Then
            bChanged = True
            af.SetChangedFlag(False)
            Save()
        End If
    End Sub

    Public Sub ClearGraphChanges()
        bChanged = False
        af.SetChangedFlag(False)
    End Sub

    Public Function CanUndo() As Boolean
        ' nUndo must exceed 1 because nUndo - 1 is the current snapshot and an earlier one must
        ' exist; after Init (nUndo = 1) undo is off.
        CanUndo = bEnabled And nUndo > 1
        If (CanUndo) Then CanUndo = Not af.ReadOnly
    End Function

    Public Function CanRedo() As Boolean
        CanRedo = bEnabled And nRedo > 0
        If (CanRedo) Then CanRedo = Not af.ReadOnly
    End Function

    Public Sub Undo()
        If CanUndo() = False Then Exit Sub

        ' Example: with snapshots 0 and 1, nUndo = 2 drops to 0, Load reads file 000000 and nUndo
        ' ends at 1.
        nUndo -= 2
        nRedo += 1
        Load()
        nUndo = nUndo + 1
        RaiseEvent RefreshButtons()
    End Sub

    Public Sub Redo()
        If CanRedo() = False Then Exit Sub

        ' Load reads file nUndo, the snapshot just past the current one; from nUndo = 1 it reads
        ' 000001 and nUndo ends at 2.
        nRedo -= 1
        Load()
        nUndo = nUndo + 1
        RaiseEvent RefreshButtons()

    End Sub

    Private Function UndoPath(ByRef file As String) As String
        If Len(file) > 3 Then
            ' Drops the second character: for C:\Docs\A the result is tempPath followed by
            ' C\Docs\A. Shorter names return Nothing and disable undo.
            UndoPath = tempPath + Left$(file, 1) + Mid(file, 3)
        Else
            bEnabled = False
        End If
    End Function

    Private Sub Load()
        Dim file As String
        Dim nAttemps As Integer

        file = UndoPath(FileSinExtension(frm.sFullDocname)) + "." + Format(nUndo, "000000") + "." + FILE_UNDO_EXT
        af.Nodes.Clear()
        On Error GoTo loadLoadFileError
        af.LoadFile(file)
        On Error GoTo 0
        RaiseEvent GetGraphConfig()
        ' Snapshot 0 is the starting state, so reaching it clears the modified state; any other
        ' counts as a stored change.
        If (nUndo = 0) Then
            ClearGraphChanges()
        Else
            bChanged = True
            af.SetChangedFlag(True)
        End If
        Exit Sub

loadLoadFileError:
        Logout(" clsUndoRedo.Load: af.LoadFile " + file + ", Error #" + Str(Err.Number) + ": " + Err.Description)
        Select Case Err.Number
            ' Only these two error codes are retried, up to 49 times, with pending messages
            ' processed between attempts.
            Case -2147220955, 438
                nAttemps += 1
                If nAttemps < 50 Then
                    Logout("  reintento" + Str(nAttemps))
                    System.Windows.Forms.Application.DoEvents()
                    Resume
                End If
        End Select
        bEnabled = False
    End Sub

    Public Sub Save(Optional ByRef forceSave As Boolean = False)
        Dim bModeCommand As Boolean
        Dim file As String
        Dim nAttemps As Integer
        Dim sPath As String

        RaiseEvent ModeCommand(bModeCommand)
        If (bModeCommand) Then Exit Sub


        If (forceSave = False) Then
            If (af.ReadOnly) Then Exit Sub
            If (bEnabled = False) Then Exit Sub
        End If

        ' Snapshots are named after the document without its extension, plus the six-digit nUndo
        ' and FILE_UNDO_EXT, so the number is taken before the increment.
        file = UndoPath(FileSinExtension(frm.sFullDocname)) + "." + Format(nUndo, "000000") + "." + FILE_UNDO_EXT
        nUndo = nUndo + 1
        RaiseEvent SaveGraphInfo()

        On Error GoTo guardarError
        ' An existing file with that number, such as an old redo snapshot being overwritten, has
        ' its attributes cleared and is deleted first.
        If (Len(Dir(file, vbReadOnly Or vbHidden Or vbSystem))) Then
            SetAttr(file, vbNormal)
            Kill(file)
        End If

        'asegurarse que existe el path!
        sPath = RutaSinFile(file)
        If (FileExist(sPath, vbDirectory) = False) Then
            CreateNewDirectory(sPath)
        End If
        af.SaveFile(file)
        On Error GoTo 0

        'Si todo ha ido bien.
        RaiseEvent CleanTagNode()
        ' nUndo = 2 means the first change after snapshot 0, which makes undo available. A pending
        ' redo count means this save replaced the redo history.
        If (nUndo = 2) Or (nRedo > 0) Then
            nRedo = 0
            RaiseEvent RefreshButtons()
        End If
        Exit Sub

guardarError:
        Select Case Err.Number
            Case -2147417848 '0x80010108 por causa desconocida.
                nAttemps += 1
                If (nAttemps < 10) Then
                    Logout(" clsUndoRedo.Save: af.SaveFile " + file + " reintento" + Str(nAttemps))
                    Resume
                Else
                    Logout(" clsUndoRedo.Save, Error #0x80010108 : " + Err.Description)
                End If
            Case Else
                Logout(" clsUndoRedo.Save, Error #" + Str(Err.Number) + ": " + Err.Description)
        End Select
        bEnabled = False
        ' Execution resumes after the failing statement, so the rest of the routine still runs
        ' with undo disabled.
        Resume Next
    End Sub

    Public Sub CleanUndoFiles()
        Dim bModeCommand As Boolean

        RaiseEvent ModeCommand(bModeCommand)
        If (bModeCommand) Then
            Exit Sub
        End If

        CleanFiles(UndoPath(frm.sFullDocname))
    End Sub

    Private Sub CleanLastNameUndoFiles()
        Dim bModeCommand As Boolean

        RaiseEvent ModeCommand(bModeCommand)
        If (bModeCommand) Then
            Exit Sub
        End If
        CleanFiles(UndoPath(frm.sLastFullDocname))
        frm.sLastFullDocname = Nothing
    End Sub


    Private Sub CleanFiles(ByRef fileWithPath As String)
        Dim file As String
        Dim sPath As String

        If (Len(fileWithPath) = 0) Then Exit Sub

        sPath = RutaSinFile(fileWithPath)
        If (Right$(sPath, 1) <> "\") Then
            sPath = sPath + "\"
        End If
        ' The ?????? wildcard matches the six-digit snapshot numbers of this document only. Dir
        ' returns bare names, so sPath is prepended.
        file = Dir$(FileSinExtension(fileWithPath) + ".??????." + FILE_UNDO_EXT, vbReadOnly Or vbHidden Or vbSystem)
        Do While Len(file)
            file = sPath + file
            ' A file that cannot be deleted is skipped so that the loop still removes the rest.
            Try
                SetAttr(file, vbNormal)
                Kill(file)
            Catch ex As Exception

            End Try
            file = Dir()
        Loop
    End Sub

End Class
