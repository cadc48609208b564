Option Strict Off
Option Explicit On

Module modLib_Rutas
	
	Private Structure SECURITY_ATTRIBUTES
		Dim nLength As Integer
		Dim lpSecurityDescriptor As Integer
		Dim bInheritHandle As Integer
	End Structure

	Private Declare Function GetTempPath Lib "kernel32.dll" Alias "GetTempPathA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
	Private Declare Function CreateDirectory Lib "kernel32" Alias "CreateDirectoryA" (ByVal lpPathName As String, ByRef lpSecurityAttributes As SECURITY_ATTRIBUTES) As Integer
	
	'---------------------------------------------------------------------------------------
	' Function: SystemTempPath
	
	' Purpose:  Return the path to the TEMP/TMP dir of the current user of this terminal
	'           or the taskID if we're in TS.
	
	' Accepts:  <nothing>
	' Returns:  The string to the temp dir ending with a backslash.
	'           If no temp path can found, drive C: is returned.
	'---------------------------------------------------------------------------------------
	Public Function SystemTempPath() As String
		
		Dim s As String : s = Space(260)
		' GetTempPath returns the length written without the terminating null, zero on failure, or
		' the size needed when 260 is too small; only 1 to 259 is used, e.g. "C:\Temp\" returns 8.
		Dim ln As Short : ln = CShort(GetTempPath(260, s))
		If (0 < ln And ln < 260) Then
			SystemTempPath = Left(s, ln)
		Else
			SystemTempPath = "c:\"
		End If
		
	End Function
	
	'---------------------------------------------------------------------------------------
	' Function: CreateNewDirectory
	
	' Purpose:  Creates a new path based on a given path. Already existing pathdirectories
	'           will not be created.
	
	' Accepts:  A string as a path (absolute or relative) ended or not by backslash.
	' Returns:  <nothing>
	'---------------------------------------------------------------------------------------
	Public Sub CreateNewDirectory(ByRef NewDirectory As String)
		
		Dim cur_pos As Short
		Dim new_directory As String
		Dim sa As SECURITY_ATTRIBUTES
		
		'ensure the path ends with a backslash; slashes count as separators too, as in the other
		'path functions here, so every level of "/a/b\c" is created
		new_directory = Replace(NewDirectory, "/", "\")
		If Right(new_directory, 1) <> "\" Then new_directory = new_directory & "\"
		
		cur_pos = 1
		' Creates every level in turn, e.g. "a\b\c" becomes "a\b\c\" and calls CreateDirectory for
		' "a\", "a\b\" and "a\b\c\". Levels that already exist make the call return zero, and the
		' result is ignored. Positions are held in a Short, so a backslash beyond position 32767
		' raises an overflow.
		Do While InStr(CInt(cur_pos), new_directory, "\") <> 0
			
			cur_pos = CShort(InStr(CInt(cur_pos), new_directory, "\"))
			Dim path As String : path = Left(new_directory, cur_pos)
			cur_pos = cur_pos + 1
			
			' nLength is the structure size, 12 for three 4-byte fields; a zero descriptor
			' requests default security.
			sa.lpSecurityDescriptor = 0 : sa.bInheritHandle = 0 : sa.nLength = Len(sa)
			CreateDirectory(path, sa)
			
		Loop 
		
	End Sub
	
	'---------------------------------------------------------------------------------------
	' Function: FileSinRutaNiExtension

	' Purpose:  Returns the filename without path and extension

	' Accepts:  A string with a pathfile
	' Returns:  Filename without path and extension
	'---------------------------------------------------------------------------------------
	Public Function FileSinRutaNiExtension(ByRef sPathFile As String) As String
		
		Dim iP1, iP2 As Integer
		Dim sTmp As String
		
		iP1 = Math.Max(InStrRev(sPathFile, "\"), InStrRev(sPathFile, "/"))
		iP2 = InStrRev(sPathFile, ".")
		sTmp = Right(sPathFile, Len(sPathFile) - iP1)
		
		' A dot only counts as an extension if it follows the last backslash (or slash). E.g. "c:\d\f.hsm"
		' has iP1 5 and iP2 7, so Left("f.hsm", 1) gives "f"; "c:\v.1\f" gives "f".
		If iP2 > iP1 Then
			FileSinRutaNiExtension = Left(sTmp, iP2 - iP1 - 1)
		Else
			FileSinRutaNiExtension = sTmp
		End If
		
	End Function

	'---------------------------------------------------------------------------------------
	' Function: FileSinRuta
	
	' Purpose:  Returns a string with the filename and extension but without Path
	
	' Accepts:  A string with a pathfile
	' Returns:  Filename with extension and without path
	'---------------------------------------------------------------------------------------
	Public Function FileSinRuta(ByRef sPathFile As String) As String
		
		' Without a backslash or slash the whole string is returned.
		FileSinRuta = Right(sPathFile, Len(sPathFile) - Math.Max(InStrRev(sPathFile, "\"), InStrRev(sPathFile, "/")))
		
	End Function
	
	'---------------------------------------------------------------------------------------
	' Function: RutaSinFile
	
	' Purpose:  Returns a string with only the path (no backslash at the end)
	
	' Accepts: A string with a pathfile
	' Returns: String with path and no filename or backslash at the end
	'---------------------------------------------------------------------------------------
	Public Function RutaSinFile(ByRef sPathFile As String) As String
		
		Dim w As Integer : w = Math.Max(InStrRev(sPathFile, "\"), InStrRev(sPathFile, "/"))
		' A backslash within the first four characters of a drive path is kept so the root stays
		' "c:\". E.g. "c:\f.txt" gives "c:\", "c:\d\f" gives "c:\d", "d\f" gives "d", and a name
		' without a backslash gives "".
		If w > 4 Then
			w = w - 1
		ElseIf InStrRev(sPathFile, ":") = 0 And w > 0 Then 
			w = w - 1
		End If
		RutaSinFile = Left(sPathFile, w)
		
	End Function

	'---------------------------------------------------------------------------------------
	' Function: FileSinExtension

	' Purpose:  Returns a string with path and filename without the extension

	' Accepts: A string with a pathfile
	' Returns: String with path and filename but without backslash or extension
	'---------------------------------------------------------------------------------------
	Public Function FileSinExtension(ByRef sPathFile As String) As String
		
		Dim w As Integer
		
		w = InStrRev(sPathFile, ".")
		' Cuts at the last dot of the file name, e.g. "c:\d\f.hsm" gives "c:\d\f"; a name
		' without one, such as "c:\d.x\f", is returned unchanged.
		If w <= InStrRev(sPathFile, "\") Or w <= InStrRev(sPathFile, "/") Then w = Len(sPathFile) + 1
		If w Then w = w - 1
		FileSinExtension = Left(sPathFile, w)
		
	End Function

	'---------------------------------------------------------------------------------------
	' Function: FileConRuta

	' Purpose:  Returns a string with the current path prefix (if legal) and the filename
	'           and extension. All combinations are possible, providing that the filename
	'           is not a root directory. Therefor it's necessary to set the filename with
	'           a backslash prefix if it IS a root directory (ex: "\Windows").
	'           * path\filename -> curdir\path\filename
	'           * d:\filename   -> d:\filename
	'           * \filename     -> curdir\filename
	'           * .\filename    -> curdir\filename

	' Accepts:  A string with a pathfile
	' Returns:  String with path and filename
	'---------------------------------------------------------------------------------------
	Public Function FileConRuta(ByRef sPathFile As String) As String
		
		If InStr(sPathFile, ":\") Or Left(sPathFile, 1) = "\" Or Left(sPathFile, 1) = "/" Then
			
			'the path is absolut. Nothing to do
			FileConRuta = sPathFile
			
		Else
			
			'prefix the current dir, joined with this system's separator
			Dim s As String : s = CurDir()
			Dim sep As String : sep = IO.Path.DirectorySeparatorChar
			' A trailing separator, as in a root like "C:\", is removed so joining does not give a
			' double one.
			If Right(s, 1) = sep Then s = Left(s, Len(s) - 1)
			If Left(sPathFile, 2) = ".\" Then
				' ".\f" becomes curdir & sep & "f".
				s = s & sep & Mid(sPathFile, 3)
			Else
				s = s & sep & sPathFile
			End If
			FileConRuta = s
			
		End If
		
	End Function
	
	'---------------------------------------------------------------------------------------
	' Procedure: EliminaFile
	
	' Purpose:  Delete files.

	' Accepts:  The file to be deleted
	' Returns:  <nothing>
	'
	' Calls:    FileExist
	'---------------------------------------------------------------------------------------
	Public Sub EliminaFile(ByRef file As String)
		
		If FileExist(file) Then
			' Attributes are cleared first because Kill fails on read-only files.
			SetAttr(file, FileAttribute.Normal)
			Kill(file)
		End If
		
	End Sub
	
	'---------------------------------------------------------------------------------------
	' Function: FileExists

	' Purpose:  Checks if a file exists or not.
	
	' Accepts:  The filename 
	' Returns:  True if exists, false otherwise
	
	' Bug: not failsafe. Returns true for substrings of files
	'      (ex: works is a substring of workspace.txt -> return true)
	'---------------------------------------------------------------------------------------
	Public Function FileExist(ByRef sFilename As String, Optional ByRef attributos As FileAttribute = FileAttribute.Normal) As Boolean
		
		' Dir raises on malformed names or missing drives; the error is suppressed so sDir stays
		' empty and the result is False.
		On Error Resume Next
		Dim sDir As String : sDir = Dir(sFilename, attributos)
		On Error GoTo 0
		
		' Dir returns only the name part, so it is compared case-insensitively with the tail of
		' the given path.
		If Len(sDir) = 0 Then
			'file cannot be found
			FileExist = False
		Else
			'file found
			FileExist = Right(UCase(sFilename), Len(sDir)) = UCase(sDir)
		End If
		
	End Function
	'---------------------------------------------------------------------------------------
	' Procedure: DirTree
	
	' Purpose:   Searches for all files in a given path with the given
	'            filepattern. The function is recursive and calles itself
	'            for all directories found in the path hierarchie.
	
	' Accepts:   The start path, the pattern, an array with the result
	'            and the sequence number two start filling the result array.
	
	' Bug:       - Files with the same pattern are returned sorted.
	'              The same is returned for directories.
	'            - Masks probably don't work. (ex: Dir(w*.exe))
	'---------------------------------------------------------------------------------------
	Public Sub DirTree(ByVal rutaBase As String, ByRef filePatron As String, ByRef sR() As String, ByRef top As Integer)
		
		' rutaBase must be passed without a trailing backslash, or paths get a double one.
		rutaBase = rutaBase & "\"
		
		'look for all files
		Dim sTmpF As String : sTmpF = Dir(rutaBase & filePatron, FileAttribute.ReadOnly)
		' The ReadOnly attribute makes Dir return read-only files as well as normal ones.
		Do While Len(sTmpF) <> 0
			'create the total filepath
			sTmpF = rutaBase & sTmpF
			'store the filename
			top = top + 1
			' Results start at index top + 1, and index 0 is never written by this routine; top
			' ends as the index of the last entry.
			ReDim Preserve sR(top)
			sR(top) = sTmpF
			'next result
			sTmpF = Dir()
		Loop 
		
		'look for all directories
		sTmpF = Dir(rutaBase, FileAttribute.Directory)
		
		Dim attrib As Short
		
		Dim sTmpD() As String
		Dim j As Integer
		Do While Len(sTmpF) <> 0
			' "." and ".." are skipped so the walk never re-enters the same folder or climbs to
			' its parent.
			If (sTmpF <> ".") And (sTmpF <> "..") Then
				'create the total filepath
				sTmpF = rutaBase & sTmpF
				'store the filename if it's a dir
				attrib = GetAttr(sTmpF)
				' Dir with the Directory attribute also returns plain files, so GetAttr keeps only
				' directories.
				If attrib And vbDirectory Then
					j = j + 1
					ReDim Preserve sTmpD(j)
					sTmpD(j) = sTmpF
				End If
			End If
			'next result
			sTmpF = Dir()
		Loop 
		
		'search recursively for all files in subdirectories
		Dim i As Integer
		' Subdirectories are gathered into sTmpD before recursing because Dir keeps one shared
		' enumeration; a recursive Dir call during the scan would reset the outer listing.
		For i = 1 To j
			'do we continu looking?
			DirTree(sTmpD(i), filePatron, sR, top)
		Next 
		
	End Sub

End Module
