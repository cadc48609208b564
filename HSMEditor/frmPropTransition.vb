' Edits one transition link's priority, condition, action and self-transition flag in a modal
' dialog. Initialize stores the link and its helpers, then sizes and centres the window from saved
' settings. It fills and locks the boxes through LoadBoxes, which also takes a snapshot of the
' starting values, then shows the form modally and disposes it once the dialog is closed. OK
' compares the boxes with that snapshot and writes all four values back when any of them differ. A
' priority change is written earlier, as soon as the user confirms it on leaving the priority box.
' Closing the form saves the window size for the next Initialize.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Friend Class frmPropTransition
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' A form becomes the shared default instance only when DefInstance is building it, or when no
	''' default exists yet and this form type is the entry point. Any failure of that reflection
	''' check is swallowed, so construction still goes on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' F2 in a code editor opens the name repository.
		AddHandler txtCondicion.KeyDownEvent, Function(sender, e) txtCondicion_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtAccion.KeyDownEvent, Function(sender, e) txtAccion_KeyDown(e.control, e.keyCode, e.shift)
	End Sub
	
	''' <summary>
	''' This holds the shared default instance. DefInstance's getter sets m_InitializingDefInstance
	''' around the construction so that the constructor registers the new form.
	''' </summary>
	Private Shared m_vb6FormDefInstance As frmPropTransition
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmPropTransition
		Get
			' A disposed default is replaced. Initialize disposes the form after each use, so the
			' next DefInstance access builds a fresh form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPropTransition
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmPropTransition)
			m_vb6FormDefInstance = Value
		End Set
	End Property
	
	''' <summary>
	''' These layout sizes are in twips for the default window. The Resize handler adds any growth
	''' beyond the default window size to them.
	''' </summary>
	Private Const DEF_WND_HEIGHT As Single = 6735
	Private Const DEF_WND_WIDTH As Single = 8505
	
	Private Const DEF_CMD_OK_TOP As Single = 5880
	Private Const DEF_CMD_CANCEL_TOP As Single = 5880
	
	Private Const DEF_TAB_HEIGHT As Single = 5175
	Private Const DEF_TAB_WIDTH As Single = 8175
	Private Const DEF_TXT_HEIGHT As Single = 4440
	Private Const DEF_TXT_WIDTH As Single = 7935
	
	''' <summary>
	''' This snapshot of the editable values is taken by MemorizeInitialState and compared by
	''' HasChanged.
	''' </summary>
	Private Structure typeOldState
		Dim priority As String
		Dim condition As String
		Dim action As String
		Dim entryExitSelfTr As Boolean
	End Structure
	
	Private old As typeOldState
	Private link As AddFlow4Lib.afLink
	Private lk As clsLink
	Private rep As frmRepository
	
	''' <summary>
	''' The order of steps matters. The fields must be set before LoadBoxes reads through lk and
	''' link, and ShowDialog blocks until the form closes.
	''' </summary>
	Public Sub Initialize(ByRef oLink As AddFlow4Lib.afLink, ByRef oLk As clsLink, ByRef oRep As frmRepository, ByRef haveCondition As Boolean, ByRef readOnly_Renamed As Boolean)
		
		Dim wndHeight As Single
		Dim wndWidth As Single
		
		
		link = oLink
		lk = oLk
		rep = oRep
		
		wndHeight = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropTrans", "WndHeight", CStr(DEF_WND_HEIGHT)))
		wndWidth = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropTrans", "WndWidth", CStr(DEF_WND_WIDTH)))
		
		' Closed saves 0 for both values whenever the window was not in the Normal state, so that
		' pair reopens the dialog maximized.
		If wndWidth = 0 And wndHeight = 0 Then
			WindowState = System.Windows.Forms.FormWindowState.Maximized
		Else
			Me.Height = Compatibility.VB6.TwipsToPixelsY(wndHeight)
			Me.Width = Compatibility.VB6.TwipsToPixelsX(wndWidth)
		End If
		
		' The window is centred in twips and converted back to pixels. For example, a
		' 15000-twip-high screen and a 6735-twip window give a top of 4132.5 twips.
		Me.Top = Compatibility.VB6.TwipsToPixelsY((Compatibility.VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - Compatibility.VB6.PixelsToTwipsY(Me.Height)) / 2)
		Me.Left = Compatibility.VB6.TwipsToPixelsX((Compatibility.VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - Compatibility.VB6.PixelsToTwipsX(Me.Width)) / 2)
		
		' The condition tab opens first when there is a condition to edit; otherwise the action
		' tab opens.
		If haveCondition Then
			SSTab1.SelectedIndex = 0
		Else
			SSTab1.SelectedIndex = 1
		End If
		LoadBoxes(haveCondition, readOnly_Renamed)
		
		' These linkInst calls bracket the modal ShowDialog, so Running follows only after the
		' dialog has closed.
		Call linkInst.Stopped()
	
		Me.ShowDialog()
		Call linkInst.Running()
		Dispose() ' closed, the dialog is unloaded, as in VB6; none is left for the finalizer at exit
		
	End Sub
	''' <summary>
	''' The window is never allowed below the default size. For example, a window 7735 twips high
	''' gives higher = 1000, which moves both buttons to 6880, makes the tab 6175 high and makes
	''' both code editors 5440 high.
	''' </summary>
	Private Sub frmPropTransition_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		With Me
			Dim higher As Single
			Dim wider As Single
			
			higher = Compatibility.VB6.PixelsToTwipsY(.Height) - DEF_WND_HEIGHT
			If higher < 0 Then
				.Height = Compatibility.VB6.TwipsToPixelsY(DEF_WND_HEIGHT)
				higher = 0
			End If
			wider = Compatibility.VB6.PixelsToTwipsX(.Width) - DEF_WND_WIDTH
			If wider < 0 Then
				.Width = Compatibility.VB6.TwipsToPixelsX(DEF_WND_WIDTH)
				wider = 0
			End If
			
			.cmdValidar.Top = Compatibility.VB6.TwipsToPixelsY(DEF_CMD_OK_TOP + higher)
			.cmdCancelar.Top = Compatibility.VB6.TwipsToPixelsY(DEF_CMD_CANCEL_TOP + higher)
			
			.SSTab1.Height = Compatibility.VB6.TwipsToPixelsY(DEF_TAB_HEIGHT + higher)
			.SSTab1.Width = Compatibility.VB6.TwipsToPixelsX(DEF_TAB_WIDTH + wider)
			
			.txtCondicion.Height = Compatibility.VB6.TwipsToPixelsY(DEF_TXT_HEIGHT + higher)
			.txtCondicion.Width = Compatibility.VB6.TwipsToPixelsX(DEF_TXT_WIDTH + wider)
			.txtAccion.Height = .txtCondicion.Height
			.txtAccion.Width = .txtCondicion.Width
			
		End With
		
	End Sub
	
	
	Private Sub MemorizeInitialState()
		
		old.priority = txtPrioridad.Text
		old.condition = txtCondicion.Text
		old.action = txtAccion.Text
		old.entryExitSelfTr = (chkSelfTransition.CheckState = System.Windows.Forms.CheckState.Checked)
		
	End Sub
	
	''' <summary>
	''' Any one difference among the four values counts as a change.
	''' </summary>
	Private Function HasChanged() As Boolean
		
		HasChanged = old.priority <> txtPrioridad.Text Or old.condition <> txtCondicion.Text Or old.action <> txtAccion.Text Or old.entryExitSelfTr <> (chkSelfTransition.CheckState = System.Windows.Forms.CheckState.Checked)
		
	End Function
	
	''' <summary>
	''' In read-only mode every control is locked. Otherwise the action stays editable, while the
	''' priority, the condition and the checkbox are editable only when bHaveCondition is set.
	''' </summary>
	Private Sub LoadBoxes(ByRef bHaveCondition As Boolean, ByRef bReadOnly As Boolean)
		
		If bReadOnly Then
			cmdValidar.Enabled = False
			txtPrioridad.ReadOnly = True
			txtPrioridad.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)
			txtCondicion.ReadOnly = True
			txtCondicion.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))
			chkSelfTransition.Enabled = False
			txtAccion.ReadOnly = True
			txtAccion.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))
		Else
			cmdValidar.Enabled = True
			If bHaveCondition Then
				txtPrioridad.ReadOnly = False
				txtPrioridad.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_UNLOCKED)
				txtCondicion.ReadOnly = False
				txtCondicion.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))
				chkSelfTransition.Enabled = True
			Else
				txtPrioridad.ReadOnly = True
				txtPrioridad.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)
				txtCondicion.ReadOnly = True
				txtCondicion.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))
				chkSelfTransition.Enabled = False
			End If
			txtAccion.ReadOnly = False
			txtAccion.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))
		End If
		
			
		' The editor settings are applied before the texts are loaded.
		cMax.GetConfig(txtCondicion)
		cMax.GetConfig(txtAccion)
		
		txtPrioridad.Text = lk.GetData(clsLink.tipoLink.LNK_PRIORITY, link)
		txtCondicion.Text = lk.GetData(clsLink.tipoLink.LNK_CONDITIONS, link)
		txtAccion.Text = lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, link)
		
		' The checkbox is shown only when the link starts and ends on the same object.
		chkSelfTransition.Visible = (link.Org Is link.Dst)
		' Any stored value other than "N" checks the box.
		chkSelfTransition.CheckState = IIf(lk.GetData(clsLink.tipoLink.LNK_ENTRY_EXIT_ON_SELF_TRANS, link) <> "N", System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
		
		' This must run after the boxes are filled so that HasChanged compares against the loaded
		' values.
		MemorizeInitialState()
		
	End Sub
	
	
	
	''' <summary>
	''' Sizes are stored in twips under the "PropTrans" section, which Initialize reads back.
	''' </summary>
	Private Sub frmPropTransition_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
		
		Dim newHeight As Single
		Dim newWidth As Single
		
		If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
			newHeight = Compatibility.VB6.PixelsToTwipsY(Me.Height)
			newWidth = Compatibility.VB6.PixelsToTwipsX(Me.Width)
		Else
			newHeight = 0
			newWidth = 0
		End If
		
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropTrans", "WndHeight", CStr(newHeight))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropTrans", "WndWidth", CStr(newWidth))
		
	End Sub
	
	
	''' <summary>
	''' Pressing Enter in the priority box moves the focus to the condition editor.
	''' </summary>
	Private Sub txtPrioridad_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPrioridad.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = System.Windows.Forms.Keys.Enter Then
			
			txtCondicion.Focus()
			
		End If
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' The typed text goes through Val and is rounded to an Integer, then reformatted. For example,
	''' "abc" becomes 0 and is rejected, and "12.7" becomes "13". Only the range 1 to 9999 is
	''' accepted.
	''' </summary>
	Private Sub txtPrioridad_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPrioridad.Leave
		
		Dim newPriority As Integer
		newPriority = Val(txtPrioridad.Text)
		
		txtPrioridad.Text = VB6.Format(newPriority)
		
		If 0 >= newPriority Or newPriority > 9999 Then
			MsgBox("Illegal priority, try other different")
			txtPrioridad.Focus()
			Exit Sub
		End If
		
		' The comparison uses the reformatted text, so typing "007" over a stored "7" does not
		' prompt.
		If old.priority <> txtPrioridad.Text Then
			If MsgBox("This can reorganize all priorities of this node", MsgBoxStyle.OKCancel, "The priority has changed") = MsgBoxResult.Ok Then
				' A raised priority is written one higher, so the transition already there ends below.
				lk.PutData(VB6.Format(Val(txtPrioridad.Text) + IIf(Val(txtPrioridad.Text) > Val(old.priority), 1, 0)), clsLink.tipoLink.LNK_PRIORITY, link)
				' After normalization the final number is read back, and the snapshot is updated
				' so that OK does not count this change again. Cancel does not undo it, because it
				' has already been written.
				lk.NormalizeTransitionPriority(link.Org, link)
				lk.ShowAllTransitionDataOfANode((link.Org))
				txtPrioridad.Text = lk.GetData(clsLink.tipoLink.LNK_PRIORITY, link)
				old.priority = txtPrioridad.Text
				lk.ShowData(link)
			Else
				
				txtPrioridad.Text = old.priority
				
			End If
		End If
	End Sub
	
	
	''' <summary>
	''' The four values are written together only when HasChanged reports a difference; otherwise OK
	''' just closes.
	''' </summary>
	Private Sub cmdValidar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidar.Click
		
		
		If HasChanged() Then
			lk.PutData(txtPrioridad.Text, clsLink.tipoLink.LNK_PRIORITY, link)
			lk.PutData(txtCondicion.Text, clsLink.tipoLink.LNK_CONDITIONS, link)
			lk.PutData(txtAccion.Text, clsLink.tipoLink.LNK_ACTIONS_MEALLY, link)
			lk.PutData(IIf(chkSelfTransition.CheckState = System.Windows.Forms.CheckState.Checked, "Y", "N"), clsLink.tipoLink.LNK_ENTRY_EXIT_ON_SELF_TRANS, link)
			
			lk.ShowData(link)
		End If
		Me.Close()
		
	End Sub
	
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
		
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' GetConfig on entering and SetConfig on leaving are paired for each code editor.
	''' </summary>
	Private Sub txtCondicion_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCondicion.Enter
		cMax.GetConfig(txtCondicion)
	End Sub
	
	''' <summary>
	''' The condition is trimmed and passed through MarcadoresAnsiC, then through SubstTabBySpaces
	''' with 4.
	''' </summary>
	Private Sub txtCondicion_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCondicion.Leave
		cMax.SetConfig(txtCondicion)
		txtCondicion.Text = SubstTabBySpaces(MarcadoresAnsiC(Trim(txtCondicion.Text), 0, False), 4)
	End Sub
	
	Private Sub txtAccion_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccion.Enter
		cMax.GetConfig(txtAccion)
	End Sub
	
	Private Sub txtAccion_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccion.Leave
		
		cMax.SetConfig(txtAccion)
		' Unlike the condition, the action skips MarcadoresAnsiC and is only trimmed and passed
		' through SubstTabBySpaces.
		txtAccion.Text = SubstTabBySpaces(Trim(txtAccion.Text), 4)
		
	End Sub
	Private Function txtCondicion_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		' The return value is never set, so it is always False.
		If KeyCode = System.Windows.Forms.Keys.F2 Then rep.Edita(txtCondicion, Nothing, 2)
	End Function
	
	''' <summary>
	''' F2 hands this editor to rep.Edita with 2, the same call the condition editor makes.
	''' </summary>
	Private Function txtAccion_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then rep.Edita(txtAccion, Nothing, 2)
	End Function
End Class
