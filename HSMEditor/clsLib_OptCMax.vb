' Loads, applies and saves the look and behaviour settings of a CodeMax editor control. It uses
' two stores: GetSetting/SaveSetting under the section "cMax", keyed by the assembly name, for the
' scalar options, and the INI file Coder.ini in the application folder for the colour table and
' the word lists of a custom language. The constructor reads both stores into fields and registers
' that language as "my_C". GetConfig then pushes the fields into a control, and SetConfig copies
' the user's changes back into the fields. Class_Terminate_Renamed writes the fields and the
' colour table back to their stores.
Option Strict Off
Option Explicit On

Imports CodeMax
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' Owns one language object and one CodeMax Globals object, both created in the constructor, so
''' RegisterCustomLanguage and GetConfig depend on the constructor having run first.
''' </summary>
Friend Class clsLib_OptCMax

       ''' <summary>
       ''' One entry of the colour table. Back and Fore are integer colour values, and Font is a
       ''' style code cast to cmFontStyle in GetConfig (the defaults use 0 normal, 1 bold, 2
       ''' italic).
       ''' </summary>
       Private Structure Color
           Dim Back As Integer
           Dim Fore As Integer
           Dim Font As Integer
       End Structure

       ''' <summary>
       ''' c holds 18 entries, indices 0 to 17, and each index is tied to a fixed colour item in
       ''' GetConfig. sFile is the full path of the INI file used by ReadINI, WriteINI and the
       ''' colour and list routines.
       ''' </summary>
       Private c(17) As Color, sFile As String
	
	'***persistent vars
	Dim displayWhiteSpace As Boolean
	Dim fontName As String
	Dim fontSize As Short
	Dim autoIndentMode As Short
	Dim tabSize As Short
	Dim expandTabs As Boolean
	Dim normalizeCase As Boolean
	Dim smoothScrolling As Boolean
	Dim displayLeftMargin As Boolean
	Dim lineToolTips As Boolean
	Dim enableDragDrop As Boolean
	Dim enableColumnSel As Boolean
	Dim overtypeCaret As Boolean
	Dim colorSyntax, hScrollVisible, vScrollVisible, enableHSplitter, enableVSplitter, lineNumbering As Boolean
	Dim globals_Renamed As CodeMax.Globals
	Dim lang As CodeMax.Language

	''' <summary>
	''' The ANSI profile API. Both calls take the section, key and file name as plain strings.
	''' </summary>
	Private Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
	Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

	''' <summary>
	''' The order of steps matters: sFile must be set before ReadColors and RegisterCustomLanguage
	''' read the INI file, and lang and globals_Renamed must exist before RegisterCustomLanguage
	''' fills and registers them.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		' Gives a fresh table of 18 zeroed entries, so any colour the INI file lacks stays 0 until
		' LoadDefaultColors overwrites the whole table.
		ReDim c(17)
		lang = New CodeMax.Language
		globals_Renamed = New CodeMax.Globals
		sFile = VB6.GetPath & "\Coder.ini"
		displayWhiteSpace = ReadBoolReg("displayWhiteSpace", False)
		'settings from Options dialog
		fontName = GetSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "fontName", "Courier New")
		' CShort converts the stored text, so a non-numeric value saved under this key throws here
		' and stops construction. The same holds for autoIndentMode and tabSize.
		fontSize = CShort(GetSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "fontSize", CStr(10)))
		autoIndentMode = CShort(GetSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "autoIndentMode", CStr(1)))
		tabSize = CShort(GetSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "tabSize", CStr(4)))
		expandTabs = ReadBoolReg("expandTabs", True)
		normalizeCase = ReadBoolReg("normalizeCase", True)
		smoothScrolling = ReadBoolReg("smoothScrolling", False)
		displayLeftMargin = ReadBoolReg("displayLeftMargin", False)
		lineToolTips = ReadBoolReg("lineToolTips", False)
		enableDragDrop = ReadBoolReg("enableDragDrop", True)
		enableColumnSel = ReadBoolReg("enableColumnSel", False)
		overtypeCaret = ReadBoolReg("overtypeCaret", True)
		colorSyntax = ReadBoolReg("colorSyntax", True)
		hScrollVisible = ReadBoolReg("hScrollVisible", True)
		vScrollVisible = ReadBoolReg("vScrollVisible", True)
		enableHSplitter = ReadBoolReg("enableHSplitter", True)
		enableVSplitter = ReadBoolReg("enableVSplitter", True)
		lineNumbering = ReadBoolReg("lineNumbering", True)

		' Fills c from the INI file, or falls back to the built-in defaults when any key is
		' missing.
		ReadColors()

		RegisterCustomLanguage()
	End Sub
	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Private Sub Class_Terminate_Renamed()
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "displayWhiteSpace", CStr(displayWhiteSpace))
		'settings from Options dialog
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "fontName", (fontName))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "fontSize", CStr(fontSize))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "autoIndentMode", CStr(autoIndentMode))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "tabSize", CStr(tabSize))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "expandTabs", CStr(expandTabs))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "normalizeCase", CStr(normalizeCase))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "smoothScrolling", CStr(smoothScrolling))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "displayLeftMargin", CStr(displayLeftMargin))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "lineToolTips", CStr(lineToolTips))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "enableDragDrop", CStr(enableDragDrop))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "enableColumnSel", CStr(enableColumnSel))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "overtypeCaret", CStr(overtypeCaret))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "colorSyntax", CStr(colorSyntax))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "hScrollVisible", CStr(hScrollVisible))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "vScrollVisible", CStr(vScrollVisible))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "enableHSplitter", CStr(enableHSplitter))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "enableVSplitter", CStr(enableVSplitter))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly().GetName().Name, "cMax", "lineNumbering", CStr(lineNumbering))

		SaveColors()
	End Sub
       ''' <summary>
       ''' Returns the text stored for a key, or sDefault when the key or file is absent. The API
       ''' copies at most 255 characters into a buffer of NUL characters and returns the count
       ''' copied, and Left trims the buffer to that count.
       ''' </summary>
       Private Function ReadINI(ByRef sSection As String, ByRef sKeyName As String, ByRef sDefault As String, ByRef sFilename As String) As String

           Dim lpRetValue As Integer, lpReturnedString As String

           lpReturnedString = New String(Chr(0), 255)

           ' Mono's string marshalling for Declare fails on Nothing; "" means the same to the API.
           If sDefault Is Nothing Then sDefault = ""
           lpRetValue = GetPrivateProfileString(sSection, sKeyName, sDefault, lpReturnedString, Len(lpReturnedString), sFilename)
           ' Example: a stored value "32768" makes the API return 5, so Left yields "32768"
           ' without the trailing NULs.
           ReadINI = Left(lpReturnedString, lpRetValue)
       End Function

	''' <summary>
	''' Passes straight through to WritePrivateProfileString, which adds the section and key if they
	''' are not yet in the file.
	''' </summary>
	Private Sub WriteINI(ByRef sSection As String, ByRef sKeyName As String, ByRef sNewString As String, ByRef sFilename As String)

		Dim lpRetValue As Integer
		lpRetValue = WritePrivateProfileString(sSection, sKeyName, sNewString, sFilename)

	End Sub
	''' <summary>
	''' Reads a Boolean saved as text. Only text equal to CStr(True) gives True, and any other
	''' stored text gives False. The default is passed as text, so a missing key returns sDefault.
	''' </summary>
	Private Function ReadBoolReg(ByRef sKeyName As String, ByRef sDefault As Boolean) As Boolean

		On Error GoTo ReadBoolReg_err
		Dim sProgram As String
		sProgram = System.Reflection.Assembly.GetExecutingAssembly().GetName().Name

		' Class_Terminate_Renamed stores Booleans with CStr, so the values written there compare
		' correctly here.
		If GetSetting(sProgram, "cMax", sKeyName, CStr(sDefault)) = CStr(True) Then
			ReadBoolReg = True
		Else
			ReadBoolReg = False
		End If

ReadBoolReg_End: 
		Exit Function

' On any error the user sees a message, the failure is logged, and the caller receives the default
' value.
ReadBoolReg_err: 
		MsgBox("Error: " & vbCrLf & Err.Description)
		Logout(" clsOptCMax.WriteBoolReg, sKeyName=" & sKeyName & ": Error #" & Str(Err.Number) & ": " & Err.Description)
		ReadBoolReg = sDefault
           Err.Clear()
		Resume ReadBoolReg_End
	End Function
	''' <summary>
	''' Writes three keys per entry into [Colors] (clr&lt;i&gt;bg, clr&lt;i&gt;fr and
	''' clr&lt;i&gt;fnt), 54 keys in all for indices 0 to 17, each written as decimal text.
	''' </summary>
	Private Sub SaveColors()

		Dim i As Integer, s As String

		For i = 0 To 17
			s = Convert.ToString(c(i).Back)
               WriteINI("Colors", "clr" & VB6.Format(i) & "bg", s, sFile)
               s = Convert.ToString(c(i).Fore)
               WriteINI("Colors", "clr" & VB6.Format(i) & "fr", s, sFile)
               s = CStr(c(i).Font)
               WriteINI("Colors", "clr" & VB6.Format(i) & "fnt", s, sFile)
		Next 

	End Sub
       ''' <summary>
       ''' Reads the same 54 keys in the same order. The first empty value stops the loop, which
       ''' leaves i at the failing index.
       ''' </summary>
       Private Sub ReadColors()

           Dim i As Integer
           Dim s As String

           For i = 0 To 17
               s = ReadINI("Colors", "clr" & VB6.Format(i) & "bg", vbNullString, sFile)
               If s.Length <> 0 Then
                   c(i).Back = CInt(s)
               Else
                   Exit For
               End If
               s = ReadINI("Colors", "clr" & VB6.Format(i) & "fr", vbNullString, sFile)
               If s.Length <> 0 Then
                   c(i).Fore = CInt(s)
               Else
                   Exit For
               End If
               s = ReadINI("Colors", "clr" & VB6.Format(i) & "fnt", vbNullString, sFile)
               If s.Length <> 0 Then
                   c(i).Font = CInt(s)
               Else
                   Exit For
               End If
           Next i
           ' A full pass leaves i at 18 and skips this branch. Example: if clr5fr is missing, the
           ' loop exits with i = 5, the defaults replace every entry, and entries 0 to 4 read from
           ' the file are also discarded.
           If i <= 17 Then
               LoadDefaultColors()
               MsgBox("Application INI File was damaged. Working default values.")
           End If
       End Sub
       ''' <summary>
       ''' Collects the numbered keys base1, base2 and so on from section itemName, stopping at the
       ''' first empty or missing one. The values are joined with line feeds. Example: k1 "if", k2
       ''' "else" and a missing k3 give "if" &amp; vbLf &amp; "else". A gap such as k1 then k3
       ''' returns only k1. If base1 is missing, no value is assigned and the function returns
       ''' Nothing.
       ''' </summary>
       Private Function ReadListOf(ByRef itemName As String, ByRef baseIdentifier As String) As String

           Dim i As Integer, s As String, a As String

           On Error GoTo ReadListOf_Err
           Do
               i += 1
               s = ReadINI(itemName, baseIdentifier & VB6.Format(i), vbNullString, sFile)
               If Len(s) = 0 Then
                   Exit Do
               End If
               a = a & vbLf & s
           Loop
           ' Every value is prefixed with vbLf, so Mid from position 2 drops the single leading
           ' separator.
           If Len(a) Then ReadListOf = Mid(a, 2)

ReadListOf_End: 
           Exit Function

ReadListOf_Err: 
           ' Any error ends the read and returns whatever value has been assigned so far.
           Resume ReadListOf_End

       End Function
	''' <summary>
	''' Colour values put red in the low byte, as the comments show: 255 is red, 65535 is yellow and
	''' 16711680 is blue.
	''' </summary>
	Private Sub LoadDefaultColors()

		c(0).Back = - 1
		c(0).Fore = - 1
		c(0).Font = 0 'normal
		c(1).Back = - 1
		c(1).Fore = 32768
		c(1).Font = 2 'italic
		c(2).Back = 0 'black
		c(2).Fore = 16777215 'white
		c(2).Font = 0 'normal
		c(3).Back = 0 'black
		c(3).Fore = 16777215 'white
		c(3).Font = 0 'normal
		c(4).Back = 0 'black
		c(4).Fore = 65535 'yellow
		c(4).Font = 0 'normal
		c(5).Back = - 1
		c(5).Fore = 16711680 'blue
		c(5).Font = 1 'bold
		c(6).Back = 0 'black
		c(6).Fore = 16777215 'white
		c(6).Font = 0 'normal
		c(7).Back = 10526880 'lightgray
		c(7).Fore = 1052688 'darkgray
		c(7).Font = 0 'normal
		c(8).Back = - 1
		c(8).Fore = 8388608 'navy
		c(8).Font = 0 'normal
		c(9).Back = - 1
		c(9).Fore = 255 'red
		c(9).Font = 0 'normal
		c(10).Back = - 1
		c(10).Fore = 16711680 'blue
		c(10).Font = 0 'normal
		c(11).Back = - 1
		c(11).Fore = 8388736 'darkviolet
		c(11).Font = 0 'normal
		c(12).Back = - 1
		c(12).Fore = 128 'maroon
		c(12).Font = 0 'normal
		c(13).Back = - 1
		c(13).Fore = 255 'red
		c(13).Font = 0 'normal
		c(14).Back = - 1
		c(14).Fore = 16711680 'blue
		c(14).Font = 0 'normal
		c(15).Back = - 1
		c(15).Fore = 0 'black
		c(15).Font = 1 'bold
		c(16).Back = - 1
		c(16).Fore = 0 'black
		c(16).Font = 0 'normal
		c(17).Back = 0 'black
		c(17).Fore = 16777215 'white
		c(17).Font = 0 'normal
		' Writes the defaults back so the next ReadColors finds all 54 keys and no longer reports
		' damage.
		SaveColors()

	End Sub

	''' <summary>
	''' Builds the language from INI sections. Each section has its own key prefix, so the start and
	''' end lists of the multi-line comments can both use "c" without clashing.
	''' </summary>
	Private Sub RegisterCustomLanguage()

		Dim hk As New HotKey

		lang.CaseSensitive = True
		lang.Keywords = ReadListOf("keywords", "k")
		lang.Style = cmLangStyle.cmLangStyleProcedural
		lang.Operators = ReadListOf("operators", "o")
		lang.SingleLineComments = ReadListOf("singleLineComments", "c")
		lang.MultiLineComments1 = ReadListOf("multiLineCommentsStart", "c")
		lang.MultiLineComments2 = ReadListOf("multiLineCommentsEnd", "c")
		lang.ScopeKeywords1 = ReadListOf("scopeKeywordsStart", "s")
		lang.ScopeKeywords2 = ReadListOf("scopeKeywordsEnd", "s")
		lang.StringDelims = ReadListOf("stringDelims", "d")
		lang.EscapeChar = ReadListOf("escapeChar", "c")
		lang.TerminatorChar = ReadListOf("terminatorChar", "c")
		lang.TagAttributeNames = ReadListOf("tagAttributeNames", "a")
		lang.TagElementNames = ReadListOf("tagElementNames", "e")
		lang.TagEntities = ReadListOf("tagEntities", "e")

		' Clears every registered language first, so "my_C" is the only one registered through
		' this Globals object.
		globals_Renamed.UnregisterAllLanguages()

		globals_Renamed.RegisterLanguage("my_C", lang)

		' Unregisters the hotkey whose first key is "q", as set on a new HotKey.
		hk.VirtKey1 = "q"
		globals_Renamed.UnregisterHotKey(hk)

	End Sub
	''' <summary>
	''' Applies the stored fields and the colour table to the given control. This relies on the
	''' constructor having registered "my_C" for the Language assignment.
	''' </summary>
	Public Sub GetConfig(ByRef cMax As AxCodeMax.AxCodeMax)

		cMax.Language = "my_C"

		'Print line numbers (helps with debugging LONG custom syntax definitions!)
		cMax.LineNumberStyle = CodeMax.cmLineNumStyle.cmDecimal

		'settings from this form
		cMax.DisplayWhitespace = displayWhiteSpace

		'settings from Options dialog
		cMax.Font = VB6.FontChangeName(cMax.Font, fontName)
		' FontChangeSize is applied to the font already renamed on the line above, so the control
		' ends up with both the new name and the new size.
		cMax.Font = VB6.FontChangeSize(cMax.Font, fontSize)
		' autoIndentMode is stored as a Short and cast back to the enum, so a stored number
		' outside the enum's values passes through unchanged.
		cMax.AutoIndentMode = CType(autoIndentMode, CodeMax.cmAutoIndentMode)
		cMax.TabSize = tabSize
		cMax.ExpandTabs = expandTabs
		cMax.NormalizeCase = normalizeCase
		cMax.SmoothScrolling = smoothScrolling
		cMax.DisplayLeftMargin = displayLeftMargin
           cMax.LineToolTips = lineToolTips
		cMax.EnableDragDrop = enableDragDrop
		cMax.EnableColumnSel = enableColumnSel
		cMax.OvertypeCaret = overtypeCaret
		cMax.ColorSyntax = colorSyntax
		cMax.HScrollVisible = hScrollVisible
		cMax.VScrollVisible = vScrollVisible
		cMax.EnableHSplitter = enableHSplitter
		cMax.EnableVSplitter = enableVSplitter
		cMax.LineNumbering = lineNumbering

		'color the parts of the syntax
		'SetColor/SetFontStyle have to be called by hand
		'each and everytime you change the Font color or bold, italic, underline status
		cMax.SetColor(CodeMax.cmColorItem.cmClrBookmark, CUInt(c(0).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrBookmarkBk, CUInt(c(0).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrCommentBk, CUInt(c(1).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrComment, CUInt(c(1).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrHDividerLines, CUInt(c(2).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrVDividerLines, CUInt(c(3).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrHighlightedLine, CUInt(c(4).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrKeyword, CUInt(c(5).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrKeywordBk, CUInt(c(5).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrLeftMargin, CUInt(c(6).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrLineNumber, CUInt(c(7).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrLineNumberBk, CUInt(c(7).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrNumber, CUInt(c(8).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrNumberBk, CUInt(c(8).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrOperator, CUInt(c(9).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrOperatorBk, CUInt(c(9).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrScopeKeyword, CUInt(c(10).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrScopeKeywordBk, CUInt(c(10).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrString, CUInt(c(11).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrStringBk, CUInt(c(11).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagElementName, CUInt(c(12).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagElementNameBk, CUInt(c(12).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagEntity, CUInt(c(13).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagEntityBk, CUInt(c(13).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagAttributeName, CUInt(c(14).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagAttributeNameBk, CUInt(c(14).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagText, CUInt(c(15).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTagTextBk, CUInt(c(15).Back And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrText, CUInt(c(16).Fore And &HFFFFFFFFL))
		cMax.SetColor(CodeMax.cmColorItem.cmClrTextBk, CUInt(c(16).Back And &HFFFFFFFFL))

		'set the Font style
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyComment, CType(c(1).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyLineNumber, CType(c(7).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyNumber, CType(c(8).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyOperator, CType(c(9).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyScopeKeyword, CType(c(10).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyString, CType(c(11).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyTagElementName, CType(c(12).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyTagEntity, CType(c(13).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyTagAttributeName, CType(c(14).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyKeyword, CType(c(5).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyTagText, CType(c(15).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyNumber, CType(c(8).Font, CodeMax.cmFontStyle))
		cMax.SetFontStyle(CodeMax.cmFontStyleItem.cmStyText, CType(c(16).Font, CodeMax.cmFontStyle))

	End Sub

	''' <summary>
	''' The inverse of GetConfig: reads the options the user may have changed in the editor back
	''' into the persistent fields.
	''' </summary>
	Public Sub SetConfig(ByRef cMax As AxCodeMax.AxCodeMax)
		' Only scalar options are read back from the control. The colour table c changes only
		' through ReadColors and LoadDefaultColors.
		displayWhiteSpace = cMax.DisplayWhitespace
		fontName = cMax.Font.Name
		' Font.Size is a Single, and CShort rounds to the nearest even number on a tie. Example:
		' 10.5 becomes 10 and 11.5 becomes 12.
		fontSize = CShort(cMax.Font.Size)
		autoIndentMode = CShort(cMax.AutoIndentMode)
		' The control's value is narrowed to Short, so it must fit that range or the conversion
		' throws.
		tabSize = CShort(cMax.TabSize)
		expandTabs = cMax.ExpandTabs
		normalizeCase = cMax.NormalizeCase
		smoothScrolling = cMax.SmoothScrolling
		displayLeftMargin = cMax.DisplayLeftMargin
		lineToolTips = cMax.LineToolTips
		enableDragDrop = cMax.EnableDragDrop
		enableColumnSel = cMax.EnableColumnSel
		overtypeCaret = cMax.OvertypeCaret
		colorSyntax = cMax.ColorSyntax
		hScrollVisible = cMax.HScrollVisible
		vScrollVisible = cMax.VScrollVisible
		enableHSplitter = cMax.EnableHSplitter
		enableVSplitter = cMax.EnableVSplitter
		lineNumbering = cMax.LineNumbering
	End Sub
End Class
