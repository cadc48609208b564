Option Strict Off
Option Explicit On

Module modLib_StringHandling
	
	'-----------------------------------------------------------------------------------------------------
	'Function: FillSpaces
	
	'Purpose:   Blank spaces (chr 20) are replaced with '_' and only these characters are
	'           returned. (NO CTL-Characters (ex: CR, LF, etc) will be returned.
	'           -> preparation for pasting inside the HSM-list of the driver.
	
	'Accepts:   String with the text to be converted.
	'Returns:   Converted string.
	'-----------------------------------------------------------------------------------------------------
	Public Function FillSpaces(ByRef sToFill As String) As String
		
		Dim i As Integer
		FillSpaces = vbNullString
		' Every character other than a space is copied unchanged, including control characters.
		For i = 1 To Len(sToFill)
			Select Case Mid(sToFill, i, 1)
				Case " "
					FillSpaces = FillSpaces & "_"
				Case Else
					FillSpaces = FillSpaces & Mid(sToFill, i, 1)
			End Select
		Next 
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: ValidString
	
	'Purpose:   Check if the given string can be used as a variable name of the HSM.
	'
	'Accepts:   String to validate
	'Returns:   True if the string complies with the format or false if not.
	'
	'Calls:     -
	'-----------------------------------------------------------------------------------------------------
	Public Function ValidString(ByRef sToCheck As String) As Boolean
		
		'check the name. It must comply to the schema: ^[a-z|A-Z][a-z|0-9|A-Z|_]*$ (reg, expr)
		' thus: - must not be empty
		'       - must not contain resoved words (*, ?, +, etc)
		'       - must not start with a number
		
		Dim c As String
		
		'assume it's a good string
		ValidString = True
		
		'if the string is empty -> not valid
		If Len(sToCheck) = 0 Then
			ValidString = False
			'if it contains reserved words -> not valid
		ElseIf InStr(sToCheck, "*") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "?") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "+") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "-") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "|") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "&") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "!") Then 
			ValidString = False
		ElseIf InStr(sToCheck, ";") Then 
			ValidString = False
		ElseIf InStr(sToCheck, ",") Then 
			ValidString = False
		ElseIf InStr(sToCheck, "/") Then 
			ValidString = False
			'if it starts with a number -> not valid
		Else
			c = Left(sToCheck, 1)
			' Only the first character is checked for a digit.
			If c >= "0" And c <= "9" Then ValidString = False
		End If
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: SubstTabBySpaces
	
	'Purpose:   Replace TABs by Spaces.
	'           - In VBA this function is enabled due the collapse of the columns in a
	'             multiline textbox. The RichTexBox doesn't this problem and may not need this
	'             function, but may be usefull.
	'
	'Accepts:   - String to work with, Number of Spaces each tab will be replaced with.
	'Returns:   The formated string where the tabs where replaced by spaces.
	'
	'Calls:     -
	'           * update
	'                - Updated to do a better multiline tab processing.
	'-----------------------------------------------------------------------------------------------------
	Public Function SubstTabBySpaces(ByRef s As String, Optional ByRef spacesPerTab As Short = 4) As String
		Dim c As String
		Dim i As Integer
		Dim n As Integer
		Dim col As Integer

		' Text without tabs is returned unchanged, line ends included.
		If InStr(s, vbTab) Then
			col = 0
			For i = 1 To Len(s)
				c = Mid(s, i, 1)

				Select Case c

					' Every LF is dropped and every CR gives a CRLF, so only CR starts a new line
					' and resets the column.
					Case vbLf

					Case vbCr
						SubstTabBySpaces = SubstTabBySpaces & vbCrLf
						col = 0

					Case vbTab

						' Insert the spaces that, when added to col, will bring it
						' to the next tab stop.
						n = spacesPerTab - col Mod spacesPerTab

						' Increase col by that many spaces (n).
						col = col + n

						' Add the spaces to the retstring.
						SubstTabBySpaces = SubstTabBySpaces & Space(n)

					Case Else
						' Just add the character to retstring and
						' increase col.
						SubstTabBySpaces = SubstTabBySpaces & c
						col = col + 1

				End Select
			Next i
		Else
			SubstTabBySpaces = s
		End If
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: RemoveQuotationMarks
	
	'Purpose:   Removes leading and trailing quotation marks.
	'
	'Accepts:   String to be cheked.
	'Returns:   String without initial and ending quotationmarks (if they were there).
	'           The string with the quatationmarks if they weren't.
	'-----------------------------------------------------------------------------------------------------
	Public Function RemoveQuotationMarks(ByRef texto As String) As String
		
		RemoveQuotationMarks = texto   'initialization of result
		' At least two characters are required so a lone quote is not read as both ends; a string
		' of two quotes gives "".
		If Len(texto) >= 2 Then
			If (Left(texto, 1) = Chr(34)) And (Right(texto, 1) = Chr(34)) Then
				RemoveQuotationMarks = Mid(texto, 2, Len(texto) - 2)
			End If
		End If
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: AddOffset
	
	'Purpose:   Pads the string with trailing spaces up to the given offset.
	'
	'Accepts:   String to pad and the offset to reach.
	'Returns:   The string padded with spaces (unchanged if already long enough).
	'-----------------------------------------------------------------------------------------------------
	Public Function AddOffset(ByRef s As String, ByRef offSet As Integer) As String
		
		AddOffset = s
		' E.g. "ab" with offset 5 gives "ab   "; a longer string is returned as is.
		If offSet > Len(s) Then
			AddOffset = AddOffset & Space(offSet - Len(s))
		End If
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: Indent
	
	'Purpose:   Indent all lines of a given code by the number of spaces passed as
	'           parameter.
	'
	'Accepts:   Text to be indented by n spaces, n parameter
	'Returns:   String with indented code
	'
	'Calls:     -
	'-----------------------------------------------------------------------------------------------------
	Public Function Indent(ByRef origen As String, ByRef nSpaces As Integer, Optional ByRef bSpaceInitial As Boolean = True) As String
		
		Dim i As Integer
		Dim c As String
		
		' Empty input returns Nothing, which VB string functions treat as empty.
		If Len(origen) Then
			'first line is always indented
			Indent = CStr(IIf(bSpaceInitial, Space(nSpaces), Nothing))
			'indent all the rest
			For i = 1 To Len(origen)
				c = Mid(origen, i, 1)
				Select Case c
					Case vbCr
						Indent = Indent & vbCrLf & Space(nSpaces)
					Case vbLf
						' Do nothing
					Case Else
						Indent = Indent & c
				End Select
			Next 
			' RTrim drops the indent added after a final line break, so text ending in CRLF still
			' ends in CRLF. E.g. "a" CRLF "b" with 2 gives "  a" CRLF "  b".
			Indent = RTrim(Indent)
		End If
		
	End Function
		
	'-----------------------------------------------------------------------------------------------------
	'Function: RemoveTrailingCrLf
	
	'Purpose:   Remove trailing Vbcr and Vblf
	'
	'Accepts:   String to be cleaned
	'Returns:   String without the passed characters
	'-----------------------------------------------------------------------------------------------------
	Public Function RemoveTrailingCrLf(ByVal s As String) As String
		
		Dim c As String
		
		If Len(s) Then
			c = Right(s, 1)
			' Removes at most one line end; a CR is removed only when it precedes the final LF, so
			' a lone trailing CR stays.
			If c = vbLf Then
				s = Left(s, Len(s) - 1)
				c = Right(s, 1)
				If c = vbCr Then s = Left(s, Len(s) - 1)
			End If
			RemoveTrailingCrLf = s
		End If
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: LeadingSpcCrLf
	
	'Purpose:   Indent the line and add a CRLF in the begining. Usefull in cases
	'           where user-code will be marked down.
	'
	'Accepts:   Code to indent and number of spaces
	'Returns:   Code indented and with a CRLF in front
	'
	'Calls:     Indent
	'-----------------------------------------------------------------------------------------------------
	Public Function LeadingSpcCrLf(ByRef origen As String, ByRef nSpaces As Integer) As String
		
		Dim s As String : s = Indent(origen, nSpaces)
		If Len(s) Then
			If Left(s, 1) = vbCr Then
				LeadingSpcCrLf = s
			Else
				LeadingSpcCrLf = vbCrLf & s
			End If
			' Indent ends with LF only when the source ended with a line break; otherwise a CRLF
			' is appended. E.g. "x" with 2 gives CRLF "  x" CRLF.
			If Right(s, 1) <> vbLf Then LeadingSpcCrLf = LeadingSpcCrLf & vbCrLf
		Else
			'there are no visible characters
			LeadingSpcCrLf = vbCrLf
		End If
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: GetCommandLine
	
	'Purpose:   Replacement for the original CommandLine function. It handles quotationmarks
	'           are correct way.
	'
	'Accepts:   A string with the command line or nothing.
	'           - If nothing was passed the VB function command() is called to get the command line.
	'Returns:   Array with the tokens found.
	'-----------------------------------------------------------------------------------------------------
	Public Function GetCommandLine(Optional ByRef cmdLine As String = "") As String()
		' Index 0 always stays empty; tokens start at 1, so UBound equals the token count.
		Dim sReturn(0) As String
		Dim bInsideBlank As Boolean
		Dim bInsideQuotes As Boolean
		Dim i As Short
		' Short counters make a command line longer than 32767 characters overflow in CShort.
		Dim j As Short
		Dim k As Short
		Dim c As String

		k = 0
		bInsideBlank = False  'initialization of auxiliar variable

		If Len(cmdLine) = 0 Then
			'if no string is passed get the commandline from the system
			cmdLine = Command()
		End If

		'create the array with all tokens
		j = CShort(Len(cmdLine))
		For i = 1 To j
			c = Mid(cmdLine, i, 1)

			Select Case (c)

				' Tokens split on spaces and tabs outside quotes; a quote only switches quoting
				' and is dropped, so "c:\my dir\a.hsm" is one token.
				Case """"
					bInsideQuotes = Not bInsideQuotes
				Case (" "), vbTab  'are tokens separators so nothing more will be executed
					If bInsideQuotes And bInsideBlank Then
						sReturn(k) = sReturn(k) & c
					Else
						bInsideBlank = False
					End If

				Case Else  'these are the actual tokens to be included in the array
					If bInsideBlank = False Then
						k = k + 1
						ReDim Preserve sReturn(k)
						bInsideBlank = True
					End If
					sReturn(k) = sReturn(k) & c
			End Select
		Next i

		GetCommandLine = Microsoft.VisualBasic.Compatibility.VB6.Support.CopyArray(sReturn)
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: MarcadoresAnsiC
	
	'Purpose:   Change markers (ex: //Start...//End) format to ANSI C.
	'           ex:  //Start -> /*Start*/
	'
	'Accepts:   Origin text
	'Returns:   Codified text.
	'
	'Calls:     MarcadorToANSIC
	'-----------------------------------------------------------------------------------------------------
	Public Function MarcadoresAnsiC(ByRef origen As String, ByRef maxLimit As Integer, Optional ByRef addCrLf As Boolean = True) As String
		
		Dim i As Integer
		Dim c As String
		Dim line As String
		
		For i = 1 To Len(origen)
			c = Mid(origen, i, 1)
			Select Case c
				' Each line is converted on its own; CR ends a line and becomes CRLF, while LF is
				' dropped.
				Case vbCr
					MarcadoresAnsiC = MarcadoresAnsiC & MarcadorToAnsiC(line, maxLimit) & vbCrLf
					line = vbNullString
					c = vbNullString
				Case vbLf
					c = vbNullString
			End Select
			line = line & c
		Next 
		
		MarcadoresAnsiC = MarcadoresAnsiC & MarcadorToAnsiC(line, maxLimit)
		If addCrLf Then MarcadoresAnsiC = MarcadoresAnsiC & vbCrLf
		
	End Function
	
	'-----------------------------------------------------------------------------------------------------
	'Function: MarcadorToAnsiC
	
	'Purpose:   Translate each line with a marker to an ANSI format while keeping the
	'           indentation.
	'
	'Accepts:   String with one line to reformat and the max size of the marker lines.
	'           - First all markers will be reformated. After the translation there are some lines
	'             with less characters than others. To keep an alignation all lines will have a
	'             minimum size. This minimun size is MaxLimit.
	'Returns:   Single lin marker converted to ANSI C format
	'-----------------------------------------------------------------------------------------------------
	Private Function MarcadorToAnsiC(ByRef line As String, ByRef maxLimit As Integer) As String
		
		Dim i As Integer
		Dim s As String
		
		i = InStr(line, "//")
		If i = 1 Then
			s = "/*" & Mid(line, i + 2)
			i = maxLimit - Len(s)
			If i < 0 Then i = 0
			s = s & Space(i) & "*/"
		ElseIf i Then 
			If InStrRev(line, "*/") > i Then
				s = line
			Else
				s = Left(line, i - 1) & "/*" & Mid(line, i + 2) & " */"
			End If
		Else
			s = line
		End If
		
		MarcadorToAnsiC = s
		
	End Function
	
End Module
