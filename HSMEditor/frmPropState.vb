Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Windows.Forms
Partial Friend Class frmPropState
    Inherits System.Windows.Forms.Form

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
		AddHandler txtAccionInput.KeyDownEvent, Function(sender, e) txtAccionInput_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtAccionMoore.KeyDownEvent, Function(sender, e) txtAccionMoore_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtAccionOutput.KeyDownEvent, Function(sender, e) txtAccionOutput_KeyDown(e.control, e.keyCode, e.shift)
		AddHandler txtAccionElse.KeyDownEvent, Function(sender, e) txtAccionElse_KeyDown(e.control, e.keyCode, e.shift)
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmPropState
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmPropState
		Get
			' A disposed instance is replaced, so callers of DefInstance never get a disposed
			' form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				' The flag is raised around construction so New registers the new object as the
				' default instance.
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPropState()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

#Region "Propiedades de los Estados"
#Region "Cambio del Tamaño de objetos"
    ''' <summary>
    ''' Sizes are in twips. At 96 DPI (15 twips per pixel), 8505 x 7545 twips is 567 x 503 pixels.
    ''' The window is never allowed smaller than this.
    ''' </summary>
    Const DEF_WND_HEIGHT As Single = 7545
    Const DEF_WND_WIDTH As Single = 8505

    ''' <summary>
    ''' These tops match the designer layout at 15 twips per pixel: 5880 = 392, 6120 = 408 and 6600
    ''' = 440 pixels.
    ''' </summary>
    Const DEF_FRM_STATE_TOP As Single = 5880
    Const DEF_CMD_OK_TOP As Single = 6120
    Const DEF_CMD_CANCEL_TOP As Single = 6600

    ''' <summary>
    ''' 8175 x 5175 twips is 545 x 345 pixels, and 7935 x 4440 is 529 x 296, as in the designer.
    ''' </summary>
    Const DEF_TAB_HEIGHT As Single = 5175
    Const DEF_TAB_WIDTH As Single = 8175

    Const DEF_TXT_HEIGHT As Single = 4440
    Const DEF_TXT_WIDTH As Single = 7935
#End Region

    ' almacena el estado inicial para ver si hay cambios
    Private Structure typeOldState
        Dim indice As String
        Dim nombre As String
        Dim accionInput As String
        Dim accionMoore As String
        Dim accionElse As String
        Dim accionOutput As String
        Dim functionIsIn As Boolean
        Dim functionGoTo As Boolean
    End Structure

    Private old As typeOldState

    ' Estado que se quiere editar
    Private node As AddFlow4Lib.afNode
    Private nd As clsNode

    Private rep As frmRepository

    ' ******************************************************************
    ' ******************************************************************
    ' *                      Procesos de inicialización                *
    ' ******************************************************************
    ' ******************************************************************
    Public Overloads Sub Initialize(ByRef oNode As AddFlow4Lib.afNode, _
                                    ByRef oNd As clsNode, _
                                    ByRef oRep As frmRepository, _
                                        ByRef readOnly_Renamed As Boolean)
        Dim wndHeight As Single
        Dim wndWidth As Single

        node = oNode
        nd = oNd
        rep = oRep

        ' The size is stored under the assembly name, section "PropNode". A stored size of 0 by 0
        ' means the window was last closed maximized or minimized.
        wndHeight = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropNode", "WndHeight", CStr(DEF_WND_HEIGHT)))
        wndWidth = CSng(GetSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropNode", "WndWidth", CStr(DEF_WND_WIDTH)))

        ' Only both being zero maximizes. A single zero falls through and is raised to the minimum
        ' by Resize.
        If wndWidth = 0 And wndHeight = 0 Then
            WindowState = FormWindowState.Maximized
        Else
            ' Setting Height and Width raises Resize, which clamps both to the default size.
            Me.Height = VB6.TwipsToPixelsY(wndHeight)
            Me.Width = VB6.TwipsToPixelsX(wndWidth)
        End If

        ' Posicionar el formulario haciendo que aparezca en el centro de la pantalla
        Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Me.Height)) / 2)
        Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Me.Width)) / 2)

        ' The dialog opens on the During tab, which is index 1.
        SSTab1.SelectedIndex = 1
        LoadBoxes(readOnly_Renamed)
        MuestraEnlaces()

        ' parar el thread que está vigilando los mensajes
        ' de Visual Basic (sino, si se activa alguna tarea
        ' de Visual Basic se cuelga por la existencia del thread
        ' que entra en conflicto con el thread principal)
        linkInst.Stopped()

        ' en formato modal, es decir, los demás formularios no
        ' responden hasta que se cierra este formulario
        ShowDialog()

        ' lanza de nuevo el thread que vigila las tareas
        linkInst.Running()
        Dispose() ' closed, the dialog is unloaded, as in VB6; none is left for the finalizer at exit
    End Sub

    ' ******************************************************************
    ' ******************************************************************
    ' *                   Respuesta a eventos del objeto               *
    ' ******************************************************************
    ' ******************************************************************
    Private Sub frmPropState_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim deltaHeight As Single
        Dim deltaWidth As Single

        ' Everything below is placed from the growth beyond the default size. For example, a
        ' window 1500 twips taller puts OK at 6120 + 1500 = 7620 twips.
        With Me
            deltaHeight = VB6.PixelsToTwipsY(.Height) - DEF_WND_HEIGHT
            ' Shrinking the window below the default re-raises Resize with a delta of 0. The
            ' layout then reverts to the default positions.
            If (deltaHeight < 0) Then .Height = VB6.TwipsToPixelsY(DEF_WND_HEIGHT) : deltaHeight = 0

            deltaWidth = VB6.PixelsToTwipsX(.Width) - DEF_WND_WIDTH
            If (deltaWidth < 0) Then .Width = VB6.TwipsToPixelsX(DEF_WND_WIDTH) : deltaWidth = 0

            .frmSubEstados.Top = VB6.TwipsToPixelsY(DEF_FRM_STATE_TOP + deltaHeight)
            .cmdValidar.Top = VB6.TwipsToPixelsY(DEF_CMD_OK_TOP + deltaHeight)
            .cmdCancelar.Top = VB6.TwipsToPixelsY(DEF_CMD_CANCEL_TOP + deltaHeight)

            .SSTab1.Height = VB6.TwipsToPixelsY(DEF_TAB_HEIGHT + deltaHeight)
            .SSTab1.Width = VB6.TwipsToPixelsX(DEF_TAB_WIDTH + deltaWidth)

            .txtAccionInput.Height = VB6.TwipsToPixelsY(DEF_TXT_HEIGHT + deltaHeight)
            .txtAccionInput.Width = VB6.TwipsToPixelsX(DEF_TXT_WIDTH + deltaWidth)

            ' The other three editors copy the entry editor's size, so it must be sized first.
            .txtAccionMoore.Height = .txtAccionInput.Height
            .txtAccionMoore.Width = .txtAccionInput.Width

            .txtAccionElse.Height = .txtAccionInput.Height
            .txtAccionElse.Width = .txtAccionInput.Width

            .txtAccionOutput.Height = .txtAccionInput.Height
            .txtAccionOutput.Width = .txtAccionInput.Width
        End With
    End Sub

    Private Sub cmdEnlace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEnlace.Click
        AbreEnlace(cmbEnlaces)
    End Sub

    Private Sub LoadBoxes(ByRef bReadOnly As Boolean)
        ' Establece determinados atributos según el tipo de edición a realizar
        If bReadOnly Then
            cmdValidar.Enabled = False

            txtIndice.ReadOnly = True
            txtIndice.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)

            txtNombre.ReadOnly = True
            txtNombre.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)

            txtAccionInput.ReadOnly = True
            txtAccionInput.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))

            txtAccionMoore.ReadOnly = True
            txtAccionMoore.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))

            txtAccionOutput.ReadOnly = True
            txtAccionOutput.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))

            txtAccionElse.ReadOnly = True
            txtAccionElse.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_LOCKED))

            chkGenFunctionIsIn.Enabled = False
            chkGenFunctionGoto.Enabled = False
        Else
            cmdValidar.Enabled = True

            txtIndice.ReadOnly = False
            txtIndice.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_UNLOCKED)
            txtNombre.ReadOnly = False
            txtNombre.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_UNLOCKED)

            txtAccionMoore.ReadOnly = False
            txtAccionMoore.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))

            txtAccionInput.ReadOnly = False
            txtAccionInput.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))

            txtAccionElse.ReadOnly = False
            txtAccionElse.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))

            txtAccionOutput.ReadOnly = False
            txtAccionOutput.SetColor(CodeMax.cmColorItem.cmClrWindow, Convert.ToUInt32(TEXT_UNLOCKED))

            chkGenFunctionIsIn.Enabled = True
            chkGenFunctionGoto.Enabled = True
        End If

        ' rellena cada uno de los objetos con los datos
        ' obtenidos por el gestor asociado al nodo
        ' según el indexador con el tipo de información
        cMax.GetConfig(txtAccionInput)
        cMax.GetConfig(txtAccionMoore)
        cMax.GetConfig(txtAccionOutput)
        cMax.GetConfig(txtAccionElse)

        txtIndice.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, node)
        txtNombre.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_NAME, node)

        txtAccionMoore.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_MOORE, node)
        txtAccionInput.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ENTRY, node)
        txtAccionOutput.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_EXIT, node)
        txtAccionElse.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ELSE, node)
        chkGenFunctionIsIn.CheckState = IIf(nd.GetData(clsNode.tipoParamEstado_Process.STA_GEN_FUNCTION_ISIN, node) = "Y", CheckState.Checked, CheckState.Unchecked)
        chkGenFunctionGoto.CheckState = IIf(nd.GetData(clsNode.tipoParamEstado_Process.STA_GEN_FUNCTION_GOTO, node) = "Y", CheckState.Checked, CheckState.Unchecked)

        ' memorizar el estado inicial
        MemorizeInitialState()
    End Sub

    Private Sub frmPropState_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        Dim lastHeight As Single
        Dim lastWidth As Single

        ' leer el ultimo tamaño si no está maximizada
        If WindowState = FormWindowState.Normal Then
            lastHeight = VB6.PixelsToTwipsY(Me.Height)
            lastWidth = VB6.PixelsToTwipsX(Me.Width)
        Else
            lastHeight = 0
            lastWidth = 0
        End If

        SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropNode", "WndHeight", CStr(lastHeight))
        SaveSetting(System.Reflection.Assembly.GetExecutingAssembly.GetName.Name, "PropNode", "WndWidth", CStr(lastWidth))
    End Sub

    Private Sub txtIndice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIndice.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' si se pulsa Enter pasar al siguiente control
        If KeyAscii = System.Windows.Forms.Keys.Enter Then txtNombre.Focus()
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Val reads only the leading digits, so "12ab" becomes 12 and "abc" becomes 0, which is
    ''' rejected. Valid indexes are 1 to 9999, which matches MaxLength 4. Format then drops leading
    ''' zeros, so "007" is shown and compared as "7".
    ''' </summary>
    Private Sub txtIndice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIndice.Leave
        Dim indice As Integer

        indice = Val(txtIndice.Text)

        ' normalizar el indice mostrado
        If (indice <= 0 Or indice > 9999) Then
            ' After a rejected index the text is cleared and focus returns to the box. old.indice
            ' keeps the last accepted value.
            txtIndice.Text = vbNullString
            MsgBox("Illegal index, try other different")
            txtIndice.Focus()
        Else
            txtIndice.Text = VB6.Format(indice)

            ' si ha habido cambio en el índice preguntar si se acepta
            ' que todos los índices del diagrama se reorganicen
            If (old.indice <> txtIndice.Text) Then
                ' On OK the new index is written to the node and the whole diagram is renumbered
                ' right away. Cancel on the dialog does not undo this.
                If (MsgBox("This can reorganize all index of this diagram", MsgBoxStyle.OkCancel, "The index has changed") = MsgBoxResult.OK) Then
                    ' modificar el dato dentro del nodo; a raised index is written one higher, so
                    ' the state already at the new index ends below this one
                    nd.PutData(VB6.Format(Val(txtIndice.Text) + IIf(Val(txtIndice.Text) > Val(old.indice), 1, 0)), clsNode.tipoParamEstado_Process.STA_INDEX, node)

                    ' reorganizar el diagrama
                    nd.NormalizeStateIndex(node)

                    ' muestra el dato convenientemente normalizado
                    txtIndice.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, node)

                    ' conservar el nuevo estado
                    old.indice = txtIndice.Text
                Else
                    ' recuperar el estado inicial
                    txtIndice.Text = old.indice
                End If
            End If
        End If
    End Sub

    Private Sub txtNombre_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNombre.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        ' si se pulsa Enter pasar al siguiente control
        If KeyAscii = System.Windows.Forms.Keys.Enter Then txtAccionMoore.Focus()
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub txtNombre_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNombre.Leave
        txtNombre.Text = FillSpaces(Trim(txtNombre.Text))
    End Sub

    ''' <summary>
    ''' The name must be unique before anything is written. If nothing differs from the snapshot,
    ''' the dialog closes without touching the node. The index is written last, after the name and
    ''' the actions.
    ''' </summary>
    Private Sub cmdValidar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidar.Click
        ' Copiar los valores de los controles en el editor de propiedades en el nodo
        ' En Add Flow hay que tener en cuenta que en los estados compuestos, el estado
        ' no se considera compuesto mientras no contenga hijos. Por ello el editor de
        ' propiedades no ofrece la posibilidad de cambiar el tipo del estado.
        ' El estado se convierte en compuesto cuando se inserta la primera subestado.
        ' Este programa ya no se puede comportar de este modo para cumplir el protocolo
        ' del entorno ya que este lo tengo libre.

        ' un estado de nombre vacío se considera no activo
        If nd.ThisStateNameNotExist(txtNombre.Text, node) Then
            If (HasChanged()) Then
                ' actualiza el registro con los nuevos datos
                nd.PutData(txtNombre.Text, clsNode.tipoParamEstado_Process.STA_NAME, node)
                nd.PutData(txtAccionMoore.Text, clsNode.tipoParamEstado_Process.STA_ACTIONS_MOORE, node)
                nd.PutData(txtAccionInput.Text, clsNode.tipoParamEstado_Process.STA_ACTIONS_ENTRY, node)
                nd.PutData(txtAccionOutput.Text, clsNode.tipoParamEstado_Process.STA_ACTIONS_EXIT, node)
                nd.PutData(txtAccionElse.Text, clsNode.tipoParamEstado_Process.STA_ACTIONS_ELSE, node)
                nd.PutData(IIf(chkGenFunctionIsIn.CheckState = CheckState.Checked, "Y", "N"), clsNode.tipoParamEstado_Process.STA_GEN_FUNCTION_ISIN, node)
                nd.PutData(IIf(chkGenFunctionGoto.CheckState = CheckState.Checked, "Y", "N"), clsNode.tipoParamEstado_Process.STA_GEN_FUNCTION_GOTO, node)
                nd.PutData(txtIndice.Text, clsNode.tipoParamEstado_Process.STA_INDEX, node)

                ' normaliza el texto asociado para mostrarlo
                nd.ShowData(node)
            End If

            Me.Close()
        Else
            MsgBox("The name: " & txtNombre.Text & " is already used")
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    ' ******************************************************************
    ' ******************************************************************
    ' *                   Enlaces a otros componentes                  *
    ' ******************************************************************
    ' ******************************************************************
    Private Sub MuestraEnlaces()
    End Sub

    Private Sub AbreEnlace(ByRef combo As System.Windows.Forms.ComboBox)
        Beep()
    End Sub

    ' ******************************************************************
    ' ******************************************************************
    ' *                   Cambio de datos                              *
    ' ******************************************************************
    ' ******************************************************************
    Private Sub MemorizeInitialState()
        old.accionInput = txtAccionInput.Text
        old.accionMoore = txtAccionMoore.Text
        old.accionOutput = txtAccionOutput.Text
        old.accionElse = txtAccionElse.Text

        old.indice = txtIndice.Text
        old.nombre = txtNombre.Text

        old.functionIsIn = (chkGenFunctionIsIn.CheckState = CheckState.Checked)
        old.functionGoTo = (chkGenFunctionGoto.CheckState = CheckState.Checked)
    End Sub

    Private Function HasChanged() As Boolean
        HasChanged = (old.accionInput <> txtAccionInput.Text) Or _
                (old.accionMoore <> txtAccionMoore.Text) Or _
                (old.accionOutput <> txtAccionOutput.Text) Or _
                (old.accionElse <> txtAccionElse.Text) Or _
                (old.indice <> txtIndice.Text) Or _
                (old.nombre <> txtNombre.Text) Or _
                (old.functionIsIn <> (chkGenFunctionIsIn.CheckState = CheckState.Checked)) Or _
                (old.functionGoTo <> (chkGenFunctionGoto.CheckState = CheckState.Checked))
    End Function

    ' ******************************************************************
    ' ******************************************************************
    ' *                   Respuesta a eventos de objetos               *
    ' ******************************************************************
    ' ******************************************************************
    Private Sub txtAccionInput_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionInput.Enter
        cMax.GetConfig(txtAccionInput)
    End Sub

    Private Sub txtAccionInput_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionInput.Leave
        ' formatear el contenido del texto sustituyendo tab por espacios
        cMax.SetConfig(txtAccionInput)

        ' Trim removes only leading and trailing spaces, then tabs are replaced with 4 as the tab
        ' width. Leaving an editor whose loaded text had surrounding spaces therefore counts as a
        ' change in HasChanged.
        txtAccionInput.Text = SubstTabBySpaces(Trim(txtAccionInput.Text), 4)

        ' cada vez que pierden el foco hay que comprobar si hay enlaces
        MuestraEnlaces()
    End Sub

    Private Sub txtAccionMoore_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionMoore.Enter
        cMax.GetConfig(txtAccionMoore)
    End Sub

    Private Sub txtAccionMoore_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionMoore.Leave
        ' formatear el contenido del texto sustituyendo tab por espacios
        cMax.SetConfig(txtAccionMoore)

        txtAccionMoore.Text = SubstTabBySpaces(Trim(txtAccionMoore.Text), 4)

        ' cada vez que pierden el foco hay que comprobar si hay enlaces
        MuestraEnlaces()
    End Sub

    Private Sub txtAccionOutput_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionOutput.Enter
        cMax.GetConfig(txtAccionOutput)
    End Sub

    Private Sub txtAccionOutput_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionOutput.Leave
        ' formatear el contenido del texto sustituyendo tab por espacios
        cMax.SetConfig(txtAccionOutput)

        txtAccionOutput.Text = SubstTabBySpaces(Trim(txtAccionOutput.Text), 4)

        ' cada vez que pierden el foco hay que comprobar si hay enlaces
        MuestraEnlaces()
    End Sub

    Private Sub txtAccionElse_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionElse.Enter
        cMax.GetConfig(txtAccionElse)
    End Sub

    Private Sub txtAccionElse_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtAccionElse.Leave
        ' formatear el contenido del texto sustituyendo tab por espacios
        cMax.SetConfig(txtAccionElse)

        txtAccionElse.Text = SubstTabBySpaces(Trim(txtAccionElse.Text), 4)

        ' cada vez que pierden el foco hay que comprobar si hay enlaces
        MuestraEnlaces()
    End Sub

    ' ******************************************************************
    ' ******************************************************************
    ' *                 Edicion de variables                           *
    ' ******************************************************************
    ' ******************************************************************
    Private Function txtAccionInput_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
        ' F2 opens the repository editor on this box with mode 2. The result is never assigned, so
        ' the function always returns False.
        If (KeyCode = System.Windows.Forms.Keys.F2) Then
            rep.Edita(txtAccionInput, Nothing, 2)
        End If
    End Function

    Private Function txtAccionMoore_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
        If (KeyCode = System.Windows.Forms.Keys.F2) Then
            rep.Edita(txtAccionMoore, Nothing, 2)
        End If
    End Function

    Private Function txtAccionOutput_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
        If (KeyCode = System.Windows.Forms.Keys.F2) Then
            rep.Edita(txtAccionOutput, Nothing, 2)
        End If
    End Function

    Private Function txtAccionElse_KeyDown(ByVal Control As CodeMax.ICodeMax, ByVal KeyCode As Integer, ByVal Shift As Integer) As Boolean
        If (KeyCode = System.Windows.Forms.Keys.F2) Then
            rep.Edita(txtAccionElse, Nothing, 2)
        End If
    End Function
#End Region
End Class
