' Hands a string to another window: it looks for a top-level window of class ThunderRT6FormDC
' whose title equals READY_TO_RECEIVE, restores it if minimized and brings it to the front. It
' then finds that window's child command button with the same caption, writes the string into the
' button's caption and sends it a click.
Option Strict Off
Option Explicit On

Friend Class clsLib_PrevInstance
	
	Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As Integer) As Integer
	Private Declare Function SendMessageStr Lib "user32" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
	Private Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
	Private Declare Function FindWindowEx Lib "user32" Alias "FindWindowExA" (ByVal hWnd1 As Integer, ByVal hWnd2 As Integer, ByVal lpsz1 As String, ByVal lpsz2 As String) As Integer
	Private Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As Integer) As Integer
	Private Declare Function IsIconic Lib "user32" (ByVal hwnd As Integer) As Integer
	Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
	
	Private Const WM_SETTEXT As Short = &HC
	Private Const BM_CLICK As Short = &HF5
	Private Const SW_RESTORE As Short = 9
	
	Public Sub ProcessNewInstances(ByRef stringToSend As String)
		
		Dim hFrm, hButton As Integer
		
		' If no such window exists, the sub only logs and returns without sending anything.
		hFrm = FindWindow("ThunderRT6FormDC", READY_TO_RECEIVE)
		If hFrm = 0 Then
			Logout("ProcessNewInstances: hFrm not found")
		Else
			
			If IsIconic(hFrm) Then ShowWindow(hFrm, SW_RESTORE)
			SetForegroundWindow(hFrm)
			
			' Polls until the child button appears, calling DoEvents between tries so this process
			' keeps handling its own messages while waiting.
			Do Until hButton
				hButton = FindWindowEx((hFrm), (0), "ThunderRT6CommandButton", READY_TO_RECEIVE)
				If hButton = 0 Then
					Logout("ProcessNewInstances: hButton not found")
					System.Windows.Forms.Application.DoEvents()
				End If
			Loop 
			
			' The caption is set before BM_CLICK so the new text is already on the button when its
			' click runs in the other window.
			Call SendMessageStr(hButton, WM_SETTEXT, 0, stringToSend)
			Call SendMessage(hButton, BM_CLICK, 0, 0)
			
		End If
		
	End Sub
End Class
