' Appends timestamped lines to log, error and print files, and any I/O error is silently dropped
' at the Hell labels. LogError also copies its text into the log. PrintFile writes to whatever
' path BorraPrintFile last set, so that call must come first.
Imports Microsoft.VisualBasic.Compatibility.VB6

Module modLib_Log
	
	Private prnFile As String
	
    Public pathErrOUT As String

	Public Sub Logout(ByRef texto As String)

        On Error GoTo Hell

		Dim fileNum As Short
		fileNum = FreeFile
		FileOpen(fileNum, FILE_LOG, OpenMode.Append)
		' The instance handle in hex tags each entry with the module instance that wrote it.
		PrintLine(fileNum, "[" & Hex(GetHInstance.ToInt32) & "|" & Now & "]:" & texto)
		FileClose(fileNum)
		
		Exit Sub
		
Hell: 
	End Sub

    Public Sub BorraLogout()
        If FileExist(FILE_LOG, FileAttribute.Normal) Then
            Kill(FILE_LOG)
        End If
    End Sub
	
	Public Sub LogError(ByRef texto As String)
		
		Dim fileNum As Short
		Dim path As String

        ' With pathErrOUT empty, path stays empty and FILE_ERR is used as given. Otherwise a
        ' trailing backslash is ensured, so C:\logs becomes C:\logs\.
        If Len(pathErrOUT) Then
            If Right(pathErrOUT, 1) = "\" Then
                path = pathErrOUT
            Else
                path = pathErrOUT & "\"
            End If
        End If

        On Error GoTo Hell

		fileNum = FreeFile
		FileOpen(fileNum, path & FILE_ERR, OpenMode.Append)
		PrintLine(fileNum, "[" & Now & "]:" & texto)
		FileClose(fileNum)
		
        Logout(texto)

		Exit Sub
		
Hell: 
	End Sub

    Public Sub PrintFile(ByRef texto As String)

        Dim fileNum As Short

        On Error GoTo Hell

        fileNum = FreeFile
        FileOpen(fileNum, prnFile, OpenMode.Append)
        PrintLine(fileNum, texto)
        FileClose(fileNum)

        Exit Sub
Hell:

    End Sub

    Sub BorraPrintFile(ByRef file As String)

        ' The path is stored even when no file exists yet, so later PrintFile calls start a fresh
        ' file.
        prnFile = file
        If FileExist(file, FileAttribute.Normal) Then
            Kill(file)
        End If

    End Sub

End Module
