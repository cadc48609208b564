''' <summary>
''' Accepts file paths through the text of the hidden form's button: a click queues that text if
''' mainFrm judges it a valid file, then resets the button to READY_TO_RECEIVE. Queued paths fill
''' stoppedInstances from index 1 upward. The retry timer opens them newest first, one per tick,
''' through mainFrm.FileOpen_Renamed, then restores and raises the main window. Each Stopped call
''' makes ticks skip opening until matching Running calls bring the counter back to zero, and the
''' timer turns itself off once the queue is empty.
''' </summary>
Friend Class frmLib_LinkInstance
	Inherits System.Windows.Forms.Form
	Dim disableOpenFile As Integer
	
	
	Private Sub cmdPrevInstance_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevInstance.Click
		If mainFrm.IsThisAValidFile((cmdPrevInstance.Text)) Then
			Pile((cmdPrevInstance.Text))
			
		End If
		cmdPrevInstance.Text = READY_TO_RECEIVE
	End Sub
	Private Sub frmLib_LinkInstance_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		disableOpenFile = 0
		Me.Text = READY_TO_RECEIVE
		cmdPrevInstance.Text = READY_TO_RECEIVE
		Me.Visible = False
		
		Me.Tag = READY_TO_RECEIVE
	End Sub
	Private Sub OpenThisFile(ByRef sFile As String)
		
		mainFrm.FileOpen_Renamed(sFile)
		
		ShowWindow(mainFrm.Handle.ToInt32, SW_SHOWNORMAL)
		' Making the main window topmost and then not topmost raises it without leaving it pinned
		' above other windows.
		SetWindowPos(mainFrm.Handle.ToInt32, HWND_TOPMOST, 0, 0, 0, 0, SWP_SHOWWIN_NOMOV_NOSIZ)
		SetWindowPos(mainFrm.Handle.ToInt32, HWND_NOTOPMOST, 0, 0, 0, 0, SWP_SHOWWIN_NOMOV_NOSIZ)
		
		
		
	End Sub
	
	Private Sub tmrRetry_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRetry.Tick
		If disableOpenFile Then Exit Sub
		If Me.numStoppedInstances Then
			OpenThisFile(stoppedInstances(Me.numStoppedInstances))
			stoppedInstances(Me.numStoppedInstances) = vbNullString
			numStoppedInstances = numStoppedInstances - 1
		End If
		tmrRetry.Enabled = numStoppedInstances > 0
		
	End Sub
	
	Private Sub Pile(ByRef sFile As String)
		numStoppedInstances = numStoppedInstances + 1
		ReDim Preserve stoppedInstances(numStoppedInstances)
		stoppedInstances(numStoppedInstances) = sFile
		tmrRetry.Enabled = True
	End Sub
	
	Private stoppedInstances() As String
	Private numStoppedInstances As Integer
	
	
	
	Public Sub Stopped()
		disableOpenFile = disableOpenFile + 1
		tmrRetry.Enabled = True
	End Sub
	
	Public Sub Running()
		disableOpenFile = disableOpenFile - 1
	End Sub
End Class
