' Reads the program's command line and decides how the editor should start, recording the choice
' in action and the file path in fileToOpen. ProcessCmdLine must run before either is read. It may
' show the help box and end the whole process instead of returning.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class clsCmdLine
	
	Public fileToOpen As String
	
	Private hAction As tipoCmdLineActionList
	
	Enum tipoCmdLineActionList
		CLAL_NULL = 0
		CLAL_OPEN_NEW_EMPTY = 1
		CLAL_OPEN_FILE = 2
		CLAL_OPEN_FILE_IN_PREV_INSTANCE = 3
		CLAL_HIDDEN_PROCESS = 4
	End Enum
	
    Private Sub Class_Initialize_Renamed()
        hAction = tipoCmdLineActionList.CLAL_NULL
	End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	
	Public Property action() As tipoCmdLineActionList
		Get
			action = hAction
		End Get
		Set(ByVal Value As tipoCmdLineActionList)
            hAction = Value
		End Set
	End Property
	
	Public Sub ProcessCmdLine()
		Dim arg() As String
		Dim bHidden, bFindFile As Boolean
		Dim i As Short
		Dim sArgUpper As String
		
		arg = VB6.CopyArray(GetCommandLine(""))
		
		' A result whose upper bound is 0 counts as no arguments. The loop below starts at index
		' 1, so element 0 is never checked as an argument.
		If UBound(arg) = 0 Then
			action = tipoCmdLineActionList.CLAL_OPEN_NEW_EMPTY
		Else
			For i = 1 To UBound(arg)
				' Switches are compared in upper case, so /h and /H behave alike, while a file
				' path is kept in its original case.
				sArgUpper = UCase(arg(i))
				If sArgUpper = "/?" Then
					Call HelpMessage()
				ElseIf sArgUpper = "/H" Then 
                    bHidden = True
                Else
                    ' The file test comes before the switch patterns, and a later valid file
                    ' replaces an earlier one in fileToOpen. Patterns like "/[OE]?*" need at least
                    ' one character after /O or /E.
                    If mainFrm.IsThisAValidFile(arg(i)) Then
                        fileToOpen = arg(i)
                        bFindFile = True
                    ElseIf sArgUpper = "/C" Or sArgUpper Like "/C[SPA]" Or sArgUpper = "/LS" Or sArgUpper = "/HL" Or sArgUpper = "/W" Or sArgUpper Like "/[OE]?*" Or sArgUpper Like "/D[+-]" Or sArgUpper Like "/AC[+-]" Then
                        ' Another switch of the help text: accepted, and the file still opens.
                    Else
                        Call HelpMessage()
                        Logout("ProcessCmdLine: Invalid command line")
                        End
                    End If
				End If
			Next i
			
			If bFindFile Then
				If bHidden Then
                    action = tipoCmdLineActionList.CLAL_HIDDEN_PROCESS
                Else
                    ' The process list includes this one, so an upper bound above 0 means at least
                    ' two running copies. With only this copy running, the array has one entry and
                    ' bound 0, and the file opens here.
                    action = IIf(UBound(Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName)) > 0, tipoCmdLineActionList.CLAL_OPEN_FILE_IN_PREV_INSTANCE, tipoCmdLineActionList.CLAL_OPEN_FILE)
				End If
			Else
				Call HelpMessage()
                Logout("ProcessCmdLine: No file to open")
                End
			End If
		End If
		
	End Sub
	
    Private Sub HelpMessage()
        MsgBox(VB6.GetEXEName() & " file.hsm [/?][/C[S|P|A]][/H[L]][/W][/O<path>][/E<path>][/D+|-]" & vbNewLine & " /C   generates default C-code" & vbNewLine & " /CS  generates ""switch case"" code" & vbNewLine & " /CP  generates ""direct pointer"" code" & vbNewLine & " /CA  generates ""pointer array"" code" & vbNewLine & " /LS  generates list" & vbNewLine & " /H   generates HTML" & vbNewLine & " /HL generates HTML with" & vbNewLine & "         links in the same path" & vbNewLine & " /W  generates WMF" & vbNewLine & " /O   output path" & vbNewLine & " /E   error file output path" & vbNewLine & " /D+  with debug info" & vbNewLine & " /D-  without debug info" & vbNewLine & " /AC+ ANSI comments: ""/* */""" & vbNewLine & " /AC- not ANSI comments: ""//  """ & vbNewLine & " /?   Help" & vbNewLine, MsgBoxStyle.Information, "Command line help")
    End Sub
End Class
