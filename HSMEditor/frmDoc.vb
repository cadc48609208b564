' Hosts one editable diagram document as a child window of frmMain, pairing an AddFlow1 drawing
' surface with a clsGrafo object (g) that does the actual editing, undo/redo, saving and
' validation. Mouse, key and menu events on the form are routed almost entirely into g, and most
' edits are followed by a call to g.StoreChanges. After state changes, ConfigButtons rebuilds the
' btnConf record and pushes it to mainFrm.SetButtons, so the shared toolbar and menus reflect
' whichever document is active. Initialize must run after construction and before the document is
' used, and closing tears down g last.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class frmDoc
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Selects which part of btnConf ConfigButtons rewrites; every mode ends with undo, redo and
    ''' save being recomputed from g.
    ''' </summary>
    Private Enum typeConfButtonsModes
        CNF_BTN_INITIAL = 0
        CNF_BTN_RESUME = 1
        CNF_BTN_LOCK = 2
        CNF_BTN_UNLOCK = 3
        CNF_BTN_NEXT_NODE_RESUME = 4
    End Enum

    ''' <summary>
    ''' Backing field for DefInstance, a single default instance shared by all callers of
    ''' frmDoc.DefInstance.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmDoc
    ''' <summary>
    ''' Set only while DefInstance is building a new form, so the constructor knows to register
    ''' itself as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    Public bNewDoc As Boolean
	Public sFullDocname As String
	Public sLastFullDocname As String
	Private g As New clsGrafo ' Document graph
	Private lastMouseButton As Short
	Private instanceCtrl As clsInstanceControl ' Instance controller
	''' <summary>
	''' Per-document button and menu state; it is kept here so that RESUME mode can push it back
	''' unchanged when this window becomes active again.
	''' </summary>
	Dim btnConf As typeButtonsConf

    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                ' Catches the case where the entry point or its declaring type can't be read, in
                ' which case no default instance is registered.
                Try
                    ' For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
        ' Creating any document window makes frmMain's default instance its MDI parent and shows
        ' frmMain, creating that form first if needed.
        Me.MdiParent = frmMain.DefInstance
        frmMain.DefInstance.Show()
    End Sub

    Public Shared Property DefInstance() As frmDoc
        Get
            ' A disposed default instance is replaced with a fresh form rather than returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmDoc()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmDoc)
            m_vb6FormDefInstance = Value
        End Set
    End Property
	
	''' <summary>
	''' Activation re-pushes this document's saved button state, so switching between child windows
	''' swaps the toolbar state too.
	''' </summary>
	Private Sub frmDoc_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		ConfigButtons(typeConfButtonsModes.CNF_BTN_RESUME)
        Me.BringToFront()
        ResizeAddflow()
    End Sub
    ''' <summary>
    ''' Returns True only when g.Initialize succeeds; on failure the error is logged, the function
    ''' keeps its default False, and instanceCtrl is not created.
    ''' </summary>
    Public Function Initialize(ByRef fileName As String) As Boolean
        sFullDocname = fileName
        If g.Initialize(Me) Then
            Initialize = True
            Me.Tag = "HSM"
            ' Enable buttons
            ConfigButtons(typeConfButtonsModes.CNF_BTN_INITIAL)
            ' Set lock/unlock button status
		    If Not AddFlow1.ReadOnly Then
			    ConfigButtons(typeConfButtonsModes.CNF_BTN_UNLOCK)
            End If
        Else
            Logout("frmDoc.Initialize: Graph can't be initialized")
            ' Jumps past the instance controller creation so a document with no working graph gets
            ' no clsInstanceControl.
            GoTo nextErr
		End If
		instanceCtrl = New clsInstanceControl(Me)
nextErr: 
    End Function
    Public Sub Save()
        g.Save()
    End Sub
    Public Sub Undo()
        g.Undo()
    End Sub
    Public Sub Redo()
        g.Redo()
    End Sub
	Sub ValidateHsm()
		' The validation result is kept in btnConf so later ConfigButtons calls keep reporting it
		' until INITIAL mode clears it.
		btnConf.sel_val = g.ValidateHsm()
		mainFrm.SetButtons(btnConf)
	End Sub
	
	
	Private Sub frmDoc_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		' A True result from AskIfChanged keeps the window open; once a document has cancelled
		' the main window's close, the later documents are not asked.
        If Not eventArgs.cancel Then eventArgs.cancel = g.AskIfChanged()
	End Sub
	
	
	''' <summary>
	''' Every resize stretches AddFlow1 over the whole client area.
	''' </summary>
	Private Sub frmDoc_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		ResizeAddflow()
	End Sub
	
	''' <summary>
	''' Any exception from SetBounds is shown in a message box rather than passed on, so a failed
	''' resize never stops activation or resizing.
	''' </summary>
	Private Sub ResizeAddflow()
		Try 
			AddFlow1.SetBounds(0, 0, Me.ClientRectangle.Width, Me.ClientRectangle.Height)
		Catch ex As Exception
			MsgBox("Error: " & vbNewLine & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Runs after closing was allowed; clears frmMain's buttons for this child, drops its instance
    ''' records and deletes g's undo files before g is released, so g can't be used after this
    ''' point.
    ''' </summary>
    Private Sub frmDoc_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        mainFrm.DisableButtons() ' Disable frmMain buttons for this child
        clsInstanceControl.RemoveInstances(Me)
        g.CleanUndoFiles() ' Delete all temp files
        g = Nothing
    End Sub

    ''' <summary>
    ''' Uses the button and shift value saved by the last MouseUpEvent, since the double-click event
    ''' itself carries no button data.
    ''' </summary>
    Private Sub AddFlow1_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles AddFlow1.DblClick
        g.DblClick(lastMouseButton)
    End Sub

    Private Sub AddFlow1_MouseDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxAddFlow4Lib._DAddFlowEvents_MouseDownEvent) Handles AddFlow1.MouseDownEvent
        ' Bit 1 is the left button, so only left presses, with or without other buttons held, are
        ' passed to g.
        If (eventArgs.button And 1) Then
            g.MouseDownPos(eventArgs.x, eventArgs.y)
        End If
    End Sub
	
    Private Sub AddFlow1_MouseMoveEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxAddFlow4Lib._DAddFlowEvents_MouseMoveEvent) Handles AddFlow1.MouseMoveEvent
        ' Movement is reported to g only while no mouse button is pressed.
        If (eventArgs.button = 0) Then
            g.MouseMovePos(eventArgs.x, eventArgs.y, False)
        End If
    End Sub

    Private Sub AddFlow1_MouseUpEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxAddFlow4Lib._DAddFlowEvents_MouseUpEvent) Handles AddFlow1.MouseUpEvent
        ' The shift state is moved up four bits so it doesn't mix with the button bits: left
        ' button with shift value 1 gives 1 + 16 = 17, and 17 And 1 still detects the left button.
        lastMouseButton = eventArgs.button + eventArgs.shift * 16
        If (lastMouseButton And 1) Then
            If g.MouseUpPos(eventArgs.x, eventArgs.y) Then
                ' When g reports a completed placement, the next-node choice in btnConf is cleared
                ' to NEXT_NODO_IS_NOTHING and pushed to the toolbar.
                ConfigButtons(typeConfButtonsModes.CNF_BTN_NEXT_NODE_RESUME)
            End If
        End If
    End Sub

    Private Sub AddFlow1_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As AxAddFlow4Lib._DAddFlowEvents_KeyDownEvent) Handles AddFlow1.KeyDownEvent
 
        If eventArgs.keyCode = System.Windows.Forms.Keys.Delete Then
            g.DeleteSelection()
        End If
    End Sub


    ''' <summary>
    ''' Stores the chosen next node shape both in g, which uses it for placement, and in btnConf,
    ''' which drives the toolbar display.
    ''' </summary>
    Public Sub NextNodeShape(ByRef nextSt As clsGrafo.tipoNextNodo)
        g.nextNode = nextSt
		btnConf.nextNode = nextSt
		mainFrm.SetButtons(btnConf)
	End Sub
	
	Public Sub NextLineShape(ByRef nextLn As clsGrafo.tipoNextLine)
		g.NextLineShape(nextLn)
		btnConf.nextLine = nextLn
		mainFrm.SetButtons(btnConf)
	End Sub
	
	''' <summary>
	''' The diagram's lock state is applied to g first, then the matching button mode is pushed.
	''' </summary>
	Public Sub LockDiagram(ByRef locked As Boolean)
		g.LockDiagram(locked)
		
		If locked Then
			ConfigButtons(typeConfButtonsModes.CNF_BTN_LOCK)
		Else
			ConfigButtons(typeConfButtonsModes.CNF_BTN_UNLOCK)
		End If
	End Sub
	
	
	'It enables or disables form's buttons and menuItems
	Private Sub ConfigButtons(ByRef mode As typeConfButtonsModes)
		' Cases only touch their own fields; any field a case leaves alone keeps its previous
		' value in btnConf.
		Select Case mode
			Case typeConfButtonsModes.CNF_BTN_INITIAL
				btnConf.ena_pri = True 
				btnConf.ena_pre = True 
				btnConf.ena_cut = False 
				btnConf.ena_cop = False 
				btnConf.ena_pas = False 
				btnConf.ena_fin = True 
				btnConf.ena_und = False 
				btnConf.ena_rdo = False 
				btnConf.ena_edit = False 
				btnConf.nextNode = clsGrafo.tipoNextNodo.NEXT_NODO_IS_NOTHING 
				btnConf.nextLine = clsGrafo.tipoNextLine.NEXT_LINE_IS_CURVE 
				btnConf.sel_val = False 
			' RESUME changes nothing, so only the undo, redo and save flags below are refreshed
			' before the state is pushed again.
			Case typeConfButtonsModes.CNF_BTN_RESUME
				' Do nothing
			Case typeConfButtonsModes.CNF_BTN_LOCK
				
				btnConf.ena_cut = False 
				btnConf.ena_pas = False 
				btnConf.ena_und = False 
				btnConf.ena_rdo = False 
				btnConf.ena_edit = False 
			Case typeConfButtonsModes.CNF_BTN_UNLOCK
				
				btnConf.ena_edit = True 
            Case typeConfButtonsModes.CNF_BTN_NEXT_NODE_RESUME
                btnConf.nextNode = clsGrafo.tipoNextNodo.NEXT_NODO_IS_NOTHING
		End Select
		' Whatever the mode, these three flags are recomputed from g here, so undo, redo and save
		' always reflect the graph rather than the mode.
		btnConf.ena_rdo = g.CanRedo()
		btnConf.ena_und = g.CanUndo()
		btnConf.ena_sav = g.HasChanged()
        mainFrm.SetButtons(btnConf)
    End Sub

	''' <summary>
	''' Opening the popup runs the same code as clicking the item, so each popup handler in this
	''' form performs its item's action.
	''' </summary>
	Public Sub mnuChangeFont_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeFont.Popup
		mnuChangeFont_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuChangeFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeFont.Click
        g.StoreChanges()
	End Sub
	
	''' <summary>
	''' Has no event parameters and no Handles clause, so it runs only when called directly.
	''' </summary>
	Public Sub mnuEnlargeFont_Click()
		g.StoreChanges()
	End Sub
	
	Public Sub mnuReduceFont_Click()
		g.StoreChanges()
	End Sub
	
	Public Sub mnuEditPaste_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Popup
		mnuEditPaste_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuEditPaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditPaste.Click
        g.StoreChanges()
	End Sub
	
	Public Sub mnuEditCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Popup
		mnuEditCopy_Click(eventSender, eventArgs)
	End Sub
	
	''' <summary>
	''' Unlike the other edit items, copy calls nothing on g and records no change.
	''' </summary>
	Public Sub mnuEditCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCopy.Click
		'Not supported.do nothing.
	End Sub
	
	Public Sub mnuEditCut_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Popup
		mnuEditCut_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuEditCut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditCut.Click
		g.StoreChanges()
	End Sub
	
	Public Sub mnuEditDelete_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Popup
		mnuEditDelete_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuEditDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditDelete.Click
        g.StoreChanges()
	End Sub
	
	''' <summary>
	''' Gives callers a public way to refresh undo, redo and save state without changing any other
	''' button state.
	''' </summary>
	Public Sub RefreshButtonsForUndoRedo()
		ConfigButtons(typeConfButtonsModes.CNF_BTN_RESUME)
	End Sub
	
	Public Sub mnuEditRedo_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditRedo.Popup
		mnuEditRedo_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuEditRedo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditRedo.Click
		g.Redo()
	End Sub
	
	Public Sub mnuEditUndo_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditUndo.Popup
		mnuEditUndo_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuEditUndo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEditUndo.Click
		g.Undo()
	End Sub
	
	Public Sub mnuFileExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Popup
		mnuFileExit_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
		mainFrm.mnuFileExit_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuFileNew_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Popup
		mnuFileNew_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click
		mainFrm.NewMDIChild(Nothing, True)
	End Sub
	
	Public Sub mnuFileOpen_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Popup
		mnuFileOpen_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click
		mainFrm.NewMDIChild(Nothing, False)
	End Sub
	
	Public Sub mnuHelpAbout_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Popup
		mnuHelpAbout_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
		' The clicked item's position in the menu control array is passed on as the index.
		Dim index As Short = mnuHelpAbout.GetIndex(eventSender)
        mainFrm.HelpAbout(index)
	End Sub
	
	Public Sub mnuHideComments_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHideComments.Popup
		mnuHideComments_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuHideComments_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHideComments.Click
		mnuHideComments.Checked = Not mnuHideComments.Checked
		' Besides toggling the check mark, the diagram is flagged as changed.
		AddFlow1.SetChangedFlag(True)
	End Sub
	
	Public Sub mnuHSMProperties_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHSMProperties.Popup
		mnuHSMProperties_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuHSMProperties_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHSMProperties.Click
		g.PropGraph()
	End Sub
	
	Public Sub mnuViewShowGrid_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewShowGrid.Popup
		mnuViewShowGrid_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewShowGrid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewShowGrid.Click
		' The grid setting is toggled on AddFlow1 first and the menu check is then copied from it,
		' so the two can't drift apart.
		With AddFlow1
			.ShowGrid = Not .ShowGrid
			mnuViewShowGrid.Checked = .ShowGrid
		End With
	End Sub
	
	Public Sub mnuViewSnapToGrid_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewSnapToGrid.Popup
		mnuViewSnapToGrid_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewSnapToGrid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewSnapToGrid.Click
		With AddFlow1
			.SnapToGrid = Not .SnapToGrid
			mnuViewSnapToGrid.Checked = .SnapToGrid
		End With
	End Sub

	Public Sub mnuViewGridSizeValue_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewGridSizeValue.Popup
		mnuViewGridSizeValue_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewGridSizeValue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewGridSizeValue.Click
		' Static so it remembers the previously checked grid item between clicks; it starts at 0,
		' so the first click unchecks item 0.
		Static iPrevGridSize As Short
		Dim index As Short = mnuViewGridSizeValue.GetIndex(eventSender)
		mnuViewGridSizeValue(iPrevGridSize).Checked = False
		iPrevGridSize = index
		mnuViewGridSizeValue(index).Checked = True
		
		With AddFlow1
			' Grid spacing grows in steps of 60 with the item index: item 0 gives 60, item 2 gives
			' 180, on both axes.
			.xGrid = 60 * (index + 1)
			.yGrid = 60 * (index + 1)
		End With
	End Sub
	
	Public Sub mnuViewStatusBar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewStatusBar.Popup
		mnuViewStatusBar_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewStatusBar.Click
        mainFrm.ViewStatusBar()
	End Sub
	
	Public Sub mnuViewToolbar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewToolbar.Popup
		mnuViewToolbar_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewToolbar.Click
        mainFrm.ViewToolbar()
	End Sub
	
	Public Sub mnuViewZoomValue_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewZoomValue.Popup
		mnuViewZoomValue_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuViewZoomValue_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewZoomValue.Click
		Dim selVal As Short
		Dim Dlg As String
		Dim i As Integer
		Dim value As Short = mnuViewZoomValue.GetIndex(eventSender)
		' Every zoom item is unchecked before the chosen one is checked, so exactly one stays
		' checked.
		For i = mnuViewZoomValue.LBound To mnuViewZoomValue.UBound
			mnuViewZoomValue(i).Checked = False
		Next i
		mnuViewZoomValue(value).Checked = True
		
		With AddFlow1
			' Changing zoom also returns the surface to plain item selection with the default
			' pointer.
			.SelectAction = AddFlow4Lib.SelectActionConstants.afSelectItems
			.MousePointer = AddFlow4Lib.MousePointerConstants.afDefault
            ' An index outside 0 to 6 leaves selVal at 0, the same value as Fit in Window.
            Select Case value
                Case 0 ' 150%
                    selVal = 150
                Case 1 ' 100% (Normal)
                    selVal = 100
                Case 2 ' 75%
                    selVal = 75
                Case 3 ' 50%
                    selVal = 50
                Case 4 ' 25%
                    selVal = 25
                Case 5 ' Fit in Window
                    selVal = 0
                Case 6 ' Other
                    ' Input is accepted only when it has fewer than five characters and Val gives
                    ' 1 to 1000: "250" gives 250, "1500" is out of range, "12345" is too long, and
                    ' an empty answer gives 0; each rejected answer shows the prompt again.
                    Do
                        selVal = 0
                        Dlg = InputBox("[1..1000]", "Zoom value", "100")
                        ' The length limit caps the parsed value at 9999, so it always fits in the
                        ' Short before the range test.
                        If Len(Dlg) < 5 Then
                            selVal = Val(Dlg)
                        End If
                    Loop Until ((selVal >= 1) And (selVal <= 1000))
            End Select
			' The same value sets both axes, so zoom is always uniform.
			.xZoom = selVal
			.yZoom = selVal
		End With
	End Sub
	
	Public Sub mnuWindowArrangeIcons_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowArrangeIcons.Popup
		mnuWindowArrangeIcons_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuWindowArrangeIcons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowArrangeIcons.Click
        mainFrm.LayoutMdi(System.Windows.Forms.MdiLayout.ArrangeIcons)
    End Sub

    Public Sub mnuWindowCascade_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Popup
        mnuWindowCascade_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuWindowCascade_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowCascade.Click
        mainFrm.LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub
	
	Public Sub mnuWindowTileHorizontal_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileHorizontal.Popup
		mnuWindowTileHorizontal_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuWindowTileHorizontal_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileHorizontal.Click
        mainFrm.LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
	End Sub
	
	Public Sub mnuWindowTileVertical_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileVertical.Popup
		mnuWindowTileVertical_Click(eventSender, eventArgs)
	End Sub
	
	Public Sub mnuWindowTileVertical_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuWindowTileVertical.Click
        mainFrm.LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
	End Sub
	
	
	''' <summary>
	''' Close raises Closing, where g can still cancel the close.
	''' </summary>
	Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
		Close()
	End Sub

	Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click
		Save()
	End Sub

	Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
		' Passes True to g.Save, unlike Save and mnuFileSave, which call it with no argument.
		g.Save(True)
	End Sub

    Private Sub frmDoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
