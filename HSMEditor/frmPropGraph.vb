Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBRUN = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Modal dialog that edits one graph's parameters, code sections and generation options. It loads
''' them from a clsNode through GetDataGraph and writes the text sections back through PutDataGraph
''' when OK is pressed. Initialize is the single entry point: it sizes and centres the window, fills
''' the boxes, blocks in ShowDialog until OK or Cancel closes it, and then disposes the form.
''' </summary>
Friend Class frmPropGraph
	Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmPropGraph
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' A form built while DefInstance is initializing becomes the default instance. Otherwise a
	''' form becomes the default only if its type is the assembly entry point's type, and any
	''' failure of that lookup is swallowed so construction still goes on.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					' El primer formulario creado es la instancia por defecto si es el de inicio
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		InitializeComponent()
		' F2 in a code editor opens the name repository.
		AddHandler txtInicializacion.KeyDownEvent, Function(sender, e) txtInicializacion_KeyDown(e.control, e.keyCode, e.shift)
		' Each lambda forwards the CodeMax key event to a handler that reacts only to F2. The
		' handlers never assign their result, so each returns False. Only these five editors are
		' wired, and txtHeader gets no F2 handler.
		AddHandler txtBeforeAction.KeyDownEvent, Function(sender, e) txtBeforeAction_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtDefault.KeyDownEvent, Function(sender, e) txtDefault_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtAfterAction.KeyDownEvent, Function(sender, e) txtAfterAction_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtFinalAction.KeyDownEvent, Function(sender, e) txtFinalAction_KeyDown(e.control, e.keyCode, e.shift)
	End Sub
	''' <summary>
	''' Builds the default instance lazily, and builds a new one after the previous one was
	''' disposed, which Initialize does on every close.
	''' </summary>
	Public Shared Property DefInstance() As frmPropGraph
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPropGraph()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As frmPropGraph)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
#Region "TIPOS"
	''' <summary>
	''' Snapshot of every editable value as it was loaded, compared field by field in HasChanged.
	''' Check boxes are held as Booleans, so Indeterminate and Unchecked compare equal.
	''' </summary>
	Private Structure typeOldState
		Dim parametrosGraph As String
		Dim moduleHeader As String
		Dim initialization As String
		Dim beforeAction As String
		Dim default_Renamed As String
		Dim afterAction As String
		Dim finalAction As String
		Dim functionInit As Boolean
		Dim functionEnd As Boolean
		Dim debugInfo As Boolean
		Dim ansiComment As Boolean
	End Structure
#End Region '================================================================================
    Private old As typeOldState
	Private node As AddFlow4Lib.afNode
	Private nd As clsNode
	Private rep As frmRepository
	Private funcName As String
	' tamanos estandar
	Const DEF_WND_HEIGHT As Single = 7575 'En twips. Altura de la ventana
	Const DEF_WND_WIDTH As Single = 8505 'En twips. Anchura de la ventana
	' Coordenadas estandar para la ventana
	Const DEF_FRM_TOP As Single = 5880
	Const DEF_CMD_OK_TOP As Single = 6120
	Const DEF_CMD_CANCEL_TOP As Single = 6600
	' Tamano de los controles
	' Tamano estandar del Tab
	Const DEF_TAB_HEIGHT As Single = 4815
	Const DEF_TAB_WIDTH As Single = 8175
	' Tamano estandar de los Txt del Tab.-
	Const DEF_TXT_HEIGHT As Single = 4000
	Const DEF_TXT_WIDTH As Single = 7935
	''' <summary>
	''' Restores the saved window size from the registry section PropGraph under the assembly name,
	''' and falls back to the defaults when nothing is stored. readOnly_Renamed is passed on to
	''' LoadBoxes and decides whether anything can be saved.
	''' </summary>
	Public Sub Initialize(ByRef oNode As AddFlow4Lib.afNode, ByRef oNd As clsNode, ByRef oRep As frmRepository, ByRef readOnly_Renamed As Boolean, ByRef sFuncName As String)
		Dim wndHeight, wndWidth As Single
		node = oNode
		nd = oNd
		rep = oRep
		funcName = sFuncName
		wndHeight = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropGraph", "WndHeight", CStr(DEF_WND_HEIGHT)))
		wndWidth = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropGraph", "WndWidth", CStr(DEF_WND_WIDTH)))
		' Closed stores 0 for both values whenever the window was not in normal state, so a dialog
		' last closed maximized or minimized reopens maximized.
		If wndWidth = 0 And wndHeight = 0 Then
			WindowState = System.Windows.Forms.FormWindowState.Maximized
		Else
			Height = VB6.TwipsToPixelsY(wndHeight)
			Width = VB6.TwipsToPixelsX(wndWidth)
		End If
		' Coloca el formulario centrado en la pantalla principal
		Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Height)) / 2)
		Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Width)) / 2)
		SSTab1.SelectedIndex = 1
		LoadBoxes(readOnly_Renamed)
		' Muestra todos los subestados o enlaces disponibles
		MuestraEnlaces()
		' ShowDialog blocks until the form closes, so linkInst is held stopped for the whole edit
		' and is set running again only afterwards.
		Call linkInst.Stopped()
		ShowDialog()
		Call linkInst.Running()
		Dispose() ' closed, the dialog is unloaded, as in VB6; none is left for the finalizer at exit
	End Sub
	''' <summary>
	''' Each control is placed at its twip default plus the window's growth past the default size. A
	''' window 9075 twips high gives difyTwips 1500, so cmdValidar sits at 6120 + 1500 = 7620 twips
	''' and every code editor is 4000 + 1500 = 5500 twips high.
	''' </summary>
	Private Sub frmPropGraph_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		Dim difyTwips, difxTwips As Single
		Dim campoTextoX, campoTextoY As Integer
		With Me
			difyTwips = (VB6.PixelsToTwipsY(.Height) - DEF_WND_HEIGHT)
			' A window smaller than the default is pushed back to the default size, and the growth
			' is taken as zero for this pass.
			If (difyTwips < 0) Then
				.Height = VB6.TwipsToPixelsY(DEF_WND_HEIGHT)
				difyTwips = 0
			End If
			
			difxTwips = (VB6.PixelsToTwipsX(.Width) - DEF_WND_WIDTH)
			If (difxTwips < 0) Then
				.Width = VB6.TwipsToPixelsX(DEF_WND_WIDTH)
				difxTwips = 0
			End If
			
			' Coordenadas del formulario y botones
			.frmSubEstados.Top = VB6.TwipsToPixelsY(DEF_FRM_TOP + difyTwips)
			.cmdValidar.Top = VB6.TwipsToPixelsY(DEF_CMD_OK_TOP + difyTwips)
			.cmdCancelar.Top = VB6.TwipsToPixelsY(DEF_CMD_CANCEL_TOP + difyTwips)
			
			' Tamano del Tab
			.SSTab1.Height = VB6.TwipsToPixelsY(DEF_TAB_HEIGHT + difyTwips)
			.SSTab1.Width = VB6.TwipsToPixelsX(DEF_TAB_WIDTH + difxTwips)
			
			' Tamano del txt
			campoTextoY = CInt(DEF_TXT_HEIGHT + difyTwips)
			campoTextoX = CInt(DEF_TXT_WIDTH + difxTwips)
			
			.txtInicializacion.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtInicializacion.Width = VB6.TwipsToPixelsX(campoTextoX)
			
			.txtHeader.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtHeader.Width = VB6.TwipsToPixelsX(campoTextoX)
			
			.txtAfterAction.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtAfterAction.Width = VB6.TwipsToPixelsX(campoTextoX)
			
			.txtDefault.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtDefault.Width = VB6.TwipsToPixelsX(campoTextoX)
			
			.txtBeforeAction.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtBeforeAction.Width = VB6.TwipsToPixelsX(campoTextoX)
			
			.txtFinalAction.Height = VB6.TwipsToPixelsY(campoTextoY)
			.txtFinalAction.Width = VB6.TwipsToPixelsX(campoTextoX)
		End With
	End Sub
	
	' guarda los datos de editor para verificar luego si existen cambios
	Private Sub MemorizeInitialState()
		' Must run after the boxes are filled, as LoadBoxes does at its end, so that the snapshot
		' matches what was loaded from the node.
		old.parametrosGraph = txtParametrosGraph.Text
		old.moduleHeader = txtHeader.Text
		old.initialization = txtInicializacion.Text
		old.beforeAction = txtBeforeAction.Text
		old.default_Renamed = txtDefault.Text
		old.afterAction = txtAfterAction.Text
		old.finalAction = txtFinalAction.Text
		old.functionInit = (chkGenFuncInit.CheckState = System.Windows.Forms.CheckState.Checked)
		old.functionEnd = (chkGenFuncEnd.CheckState = System.Windows.Forms.CheckState.Checked)
		old.debugInfo = (chkGenDebugInfo.CheckState = System.Windows.Forms.CheckState.Checked)
		old.ansiComment = (chkAnsiComment.CheckState = System.Windows.Forms.CheckState.Checked)
	End Sub
	
	' devuelve cierto si ha habido cambios con respecto a cuando se visualizo el formulario
	Private Function HasChanged() As Boolean
		' True as soon as any of the seven texts or four check box states differs from the
		' snapshot. Text is compared exactly, so reformatting done by the Leave handlers, such as
		' tabs replaced by spaces, also counts as a change.
		HasChanged = (old.parametrosGraph <> txtParametrosGraph.Text) Or (old.moduleHeader <> txtHeader.Text) Or (old.initialization <> txtInicializacion.Text) Or (old.beforeAction <> txtBeforeAction.Text) Or (old.default_Renamed <> txtDefault.Text) Or (old.afterAction <> txtAfterAction.Text) Or (old.finalAction <> txtFinalAction.Text) Or (old.functionInit <> (chkGenFuncInit.CheckState = System.Windows.Forms.CheckState.Checked)) Or (old.functionEnd <> (chkGenFuncEnd.CheckState = System.Windows.Forms.CheckState.Checked)) Or (old.debugInfo <> (chkGenDebugInfo.CheckState = System.Windows.Forms.CheckState.Checked)) Or (old.ansiComment <> (chkAnsiComment.CheckState = System.Windows.Forms.CheckState.Checked))
	End Function
	
	' carga los datos del estado a editar en la ventana
	Private Sub LoadBoxes(ByRef bReadOnly As Boolean)
		' The name box shows funcName and is coloured as locked in both modes.
		txtNombreGraph.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)
		' In read-only mode OK is disabled, so nothing can be written back. Plain text boxes are
		' coloured through BackColor, while the CodeMax editors take the OLE colour converted to
		' UInt32 through SetColor.
		If bReadOnly = True Then
			cmdValidar.Enabled = False
			txtParametrosGraph.ReadOnly = True
			txtParametrosGraph.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)
			txtHeader.ReadOnly = True
			txtHeader.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			txtInicializacion.ReadOnly = True
            txtInicializacion.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			txtBeforeAction.ReadOnly = True
            txtBeforeAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			txtDefault.ReadOnly = True
            txtDefault.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			txtAfterAction.ReadOnly = True
            txtAfterAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			txtFinalAction.ReadOnly = True
            txtFinalAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_LOCKED))
			chkGenFuncInit.Enabled = False
			chkGenFuncEnd.Enabled = False
			chkGenDebugInfo.Enabled = False
			chkAnsiComment.Enabled = False
		Else
			cmdValidar.Enabled = True
			txtParametrosGraph.ReadOnly = False
			txtParametrosGraph.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_UNLOCKED)
			txtHeader.ReadOnly = False
			txtHeader.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			txtInicializacion.ReadOnly = False
            txtInicializacion.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			txtBeforeAction.ReadOnly = False
            txtBeforeAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			txtDefault.ReadOnly = False
            txtDefault.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			txtAfterAction.ReadOnly = False
            txtAfterAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			txtFinalAction.ReadOnly = False
            txtFinalAction.SetColor(CodeMax.cmColorItem.cmClrWindow, System.Convert.ToUInt32(TEXT_UNLOCKED))
			chkGenFuncInit.Enabled = True
			chkGenFuncEnd.Enabled = True
			chkGenDebugInfo.Enabled = True
			chkAnsiComment.Enabled = True
		End If
		
		' Carga la configuracion del editor
		cMax.GetConfig(txtHeader)
		cMax.GetConfig(txtInicializacion)
		cMax.GetConfig(txtBeforeAction)
		cMax.GetConfig(txtDefault)
		cMax.GetConfig(txtAfterAction)
		cMax.GetConfig(txtFinalAction)
		
		' Each text box is filled from its matching GetDataGraph section. cmdValidar_Click writes
		' the same seven sections back with the same pairing.
		txtNombreGraph.Text = funcName
		txtParametrosGraph.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_PARAMETER)
		txtHeader.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_HEAD_CODE)
		txtInicializacion.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_INIT_CODE)
		txtBeforeAction.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_PRE_PROCESS)
		txtDefault.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_DEFAULT_CODE)
		txtAfterAction.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_POS_PROCESS)
		txtFinalAction.Text = nd.GetDataGraph(clsNode.tipoParamGraph.GRA_TAIL_CODE)
		
		' The signature is only shown in a label; it is neither compared nor stored.
		lblVersion.Text = "Graph Signature: " & nd.GetDataGraph(clsNode.tipoParamGraph.GRA_SIGNATURE)
		' The captions name the functions to be generated, so a funcName of Door gives Door_Init()
		' and Door_End().
		chkGenFuncInit.Text = "Generate Restart Function: " & funcName & "_Init()"
		chkGenFuncEnd.Text = "Generate final node reached confirmation: " & funcName & "_End()"
		MemorizeInitialState()
	End Sub
	
	''' <summary>
	''' Writes back only when HasChanged reports a difference, then closes. The Closed handler
	''' persists the window size in either case.
	''' </summary>
	Private Sub cmdValidar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidar.Click
		' Graba las propiedades del estado
		If HasChanged = True Then
			nd.PutDataGraph(txtParametrosGraph.Text, clsNode.tipoParamGraph.GRA_PARAMETER)
			nd.PutDataGraph(txtHeader.Text, clsNode.tipoParamGraph.GRA_HEAD_CODE)
			nd.PutDataGraph(txtInicializacion.Text, clsNode.tipoParamGraph.GRA_INIT_CODE)
			nd.PutDataGraph(txtBeforeAction.Text, clsNode.tipoParamGraph.GRA_FUNCT_PRE_PROCESS)
			nd.PutDataGraph(txtDefault.Text, clsNode.tipoParamGraph.GRA_DEFAULT_CODE)
			nd.PutDataGraph(txtAfterAction.Text, clsNode.tipoParamGraph.GRA_FUNCT_POS_PROCESS)
			nd.PutDataGraph(txtFinalAction.Text, clsNode.tipoParamGraph.GRA_TAIL_CODE)
		End If
		Me.Close()
	End Sub
	
	''' <summary>
	''' Closes without writing, so every edit made in the dialog is discarded.
	''' </summary>
	Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
	End Sub
	
	''' <summary>
	''' Stores the window size in twips for the next Initialize. Any state other than normal is
	''' stored as 0 by 0, which Initialize turns into a maximized window.
	''' </summary>
	Private Sub frmPropGraph_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		Dim dyTwips, dxTwips As Single
		If WindowState = System.Windows.Forms.FormWindowState.Normal Then
			dyTwips = VB6.PixelsToTwipsY(Height)
			dxTwips = VB6.PixelsToTwipsX(Width)
		Else
			dyTwips = 0
			dxTwips = 0
		End If
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropGraph", "WndHeight", CStr(dyTwips))
		SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropGraph", "WndWidth", CStr(dxTwips))
	End Sub
	
	''' <summary>
	''' Hands the link combo to AbreEnlace, whose only effect is a beep.
	''' </summary>
	Private Sub cmdEnlace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnlace.Click
		AbreEnlace(cmbEnlaces)
	End Sub
	
	Private Sub MuestraEnlaces()
	End Sub
	
	Private Sub AbreEnlace(ByRef combo As System.Windows.Forms.ComboBox)
        Beep()
	End Sub
	
	''' <summary>
	''' Each code editor loads the shared editor settings on Enter and stores them on Leave, so a
	''' setting changed in one editor carries over to the next one focused.
	''' </summary>
	Private Sub txtHeader_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader.Enter
		cMax.GetConfig(txtHeader)
	End Sub
	
	Private Sub txtHeader_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtHeader.Leave
		cMax.SetConfig(txtHeader)
		' On leaving, tabs become spaces through SubstTabBySpaces with a width of 4. Stored text
		' that contained tabs therefore differs from the snapshot after a mere visit, and OK will
		' write it back.
		txtHeader.Text = SubstTabBySpaces(txtHeader.Text, 4)
	End Sub
	
	Private Sub txtInicializacion_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInicializacion.Enter
		cMax.GetConfig(txtInicializacion)
	End Sub
	
	Private Sub txtInicializacion_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtInicializacion.Leave
		cMax.SetConfig(txtInicializacion)
		txtInicializacion.Text = SubstTabBySpaces(txtInicializacion.Text, 4)
	End Sub
	
	Private Sub txtBeforeAction_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBeforeAction.Enter
		cMax.GetConfig(txtBeforeAction)
	End Sub
	
	Private Sub txtBeforeAction_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtBeforeAction.Leave
		cMax.SetConfig(txtBeforeAction)
		txtBeforeAction.Text = SubstTabBySpaces(txtBeforeAction.Text, 4)
		' The before action and after action editors also refresh the link list when they lose
		' focus.
		MuestraEnlaces()
	End Sub
	
	Private Sub txtDefault_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefault.Enter
		cMax.GetConfig(txtDefault)
	End Sub
	
	Private Sub txtDefault_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDefault.Leave
		cMax.SetConfig(txtDefault)
		' The default section is trimmed before tabs are replaced, so leading and trailing spaces
		' are dropped as well.
		txtDefault.Text = SubstTabBySpaces(Trim(txtDefault.Text), 4)
	End Sub
	
	Private Sub txtAfterAction_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAfterAction.Enter
		cMax.GetConfig(txtAfterAction)
	End Sub
	
	Private Sub txtAfterAction_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAfterAction.Leave
		cMax.SetConfig(txtAfterAction)
		txtAfterAction.Text = SubstTabBySpaces(txtAfterAction.Text, 4)
		MuestraEnlaces()
	End Sub
	
	Private Sub txtFinalAction_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFinalAction.Enter
		cMax.GetConfig(txtFinalAction)
	End Sub
	
	Private Sub txtFinalAction_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFinalAction.Leave
		cMax.SetConfig(txtFinalAction)
		txtFinalAction.Text = SubstTabBySpaces(txtFinalAction.Text, 4)
	End Sub
	
	''' <summary>
	''' F2 hands this editor to rep.Edita with Nothing and 2. Control and Shift are not checked, so
	''' Shift+F2 and Ctrl+F2 do the same.
	''' </summary>
	Private Function txtInicializacion_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then
			rep.Edita(txtInicializacion, Nothing, 2)
		End If
	End Function
	
	''' <summary>
	''' Same F2 handling as txtInicializacion_KeyDown, for the before action editor.
	''' </summary>
	Private Function txtBeforeAction_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then
			rep.Edita(txtBeforeAction, Nothing, 2)
		End If
	End Function
	
	Private Function txtDefault_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then
			rep.Edita(txtDefault, Nothing, 2)
		End If
	End Function
	
	Private Function txtAfterAction_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then
			rep.Edita(txtAfterAction, Nothing, 2)
		End If
	End Function
	
	''' <summary>
	''' Same F2 handling as txtInicializacion_KeyDown, for the final action editor.
	''' </summary>
	Private Function txtFinalAction_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
		If KeyCode = System.Windows.Forms.Keys.F2 Then
			rep.Edita(txtFinalAction, Nothing, 2)
		End If
	End Function
End Class
