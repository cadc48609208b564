' Offers a pick list of names for an editor field. It gathers every text stored in the state
' machine graph, splits out the identifier-like tokens and shows them in a combo box. Initialize
' must run first, since it supplies the graph and the node and link helpers that Edita reads.
' Edita fills the list, shows this form modally and then acts on the choice. The button handlers
' only record the chosen text and the operation and then close the form.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmRepository
	Inherits System.Windows.Forms.Form
#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmRepository
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmRepository
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmRepository()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region
	'// Indica qué operación fué seleccionada
	Private Enum enumOperacion
		SALIR
		INSERTAR
		COPIAR
	End Enum
	
	''' <summary>
	''' Names are kept from index 1 up to indNombres, so slot 0 is never used.
	''' </summary>
	Private nombres() As String
	Private indNombres As Integer
	Private nombre As String
	Private action As enumOperacion
	
	Private af As AxAddFlow4Lib.AxAddFlow
	Private nd As clsNode
	Private lk As clsLink
	Sub Initialize(ByRef oGraph As AxAddFlow4Lib.AxAddFlow, ByRef oNd As clsNode, ByRef oLk As clsLink)
		Me.af = oGraph
		Me.nd = oNd
		Me.lk = oLk
	End Sub
	''' <summary>
	''' cMax wins over txt when both are given. If neither is given, or the control is read-only,
	''' the form is only hidden.
	''' </summary>
	Sub Edita(ByRef cMax As AxCodeMax.AxCodeMax, Optional ByRef txt As System.Windows.Forms.TextBox = Nothing, Optional ByRef frmDeep As Short = 0)
		Dim obj As System.Object
		Dim defEdit As Boolean
		Dim oDataObj As New DataObject
		
		If Not cMax Is Nothing Then
			obj = cMax
			defEdit = Not obj.readOnly
		ElseIf Not txt Is Nothing Then 
			obj = txt
			defEdit = Not obj.ReadOnly
		End If
		
		If defEdit Then
			' Resetting the count is enough to empty the list, because AppendName and ShowNames
			' only look at slots 1 to indNombres and old entries are simply overwritten.
			indNombres = 0
			Call SeekNames(GetFsmTexts(af))
			If indNombres > 0 Then
				Call ShowNames()
				With obj
					' frmDeep chooses where the dialog sits: 1 places it over the control's
					' parent, 2 over its grandparent, anything else over the control itself.
					Select Case frmDeep
						Case 1
							Me.Left = VB6.TwipsToPixelsX(.Parent.Left)
							Me.Top = VB6.TwipsToPixelsY(.Parent.top)
						Case 2
							Me.Left = VB6.TwipsToPixelsX(.Parent.Parent.Left)
							Me.Top = VB6.TwipsToPixelsY(.Parent.Parent.top)
						Case Else
							Me.Left = VB6.TwipsToPixelsX(.Left)
							Me.Top = VB6.TwipsToPixelsY(.top)
					End Select
				End With
                linkInst.Stopped()
                ' The form is reused for the next F2, so a closing without a button exits.
                action = enumOperacion.SALIR
                ShowDialog()
                linkInst.Running()
                Select Case action
                    Case enumOperacion.INSERTAR
                        ' A TextBox exposes SelectedText while the CodeMax control exposes
                        ' SelText; either way the name replaces the current selection and is also
                        ' put on the clipboard.
                        If TypeOf obj Is System.Windows.Forms.TextBox Then obj.SelectedText = nombre Else obj.SelText = nombre
                        oDataObj.SetData(DataFormats.Text, nombre)
                        Clipboard.SetDataObject(oDataObj)
                    Case enumOperacion.COPIAR
                        oDataObj.SetData(DataFormats.Text, nombre)
                        Clipboard.SetDataObject(oDataObj)
                    Case enumOperacion.SALIR
                    Case Else
                End Select
            End If
		End If
		' Hidden, not closed: closing disposes the form, which the graph keeps for the next F2.
		Me.Hide()
	End Sub
	Private Sub cmdSeekAllFsm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSeekAllFsm.Click
	End Sub
	
	Private Sub cmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsert.Click
		nombre = cmbReposi.text
		action = enumOperacion.INSERTAR
		Me.Close()
	End Sub
	
	Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
		nombre = cmbReposi.text
		action = enumOperacion.COPIAR
		Me.Close()
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		action = enumOperacion.SALIR
		Me.Close()
	End Sub
	
	''' <summary>
	''' The local nd shadows the field, so the helper object is reached as Me.nd. Each piece ends
	''' with vbCrLf so that SeekNames sees a token break between pieces.
	''' </summary>
	Private Function GetFsmTexts(ByRef grafo As AxAddFlow4Lib.AxAddFlow) As String
		Dim tx As String
		Dim fl As AddFlow4Lib.afLink
		Dim nd As AddFlow4Lib.afNode
		
		For	Each nd In grafo.Nodes
			If Me.nd.IsAState(nd) Then
				' A state gives its entry, Moore, else and exit actions plus the conditions and
				' Mealy actions of its outgoing transitions.
				tx = tx & Me.nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ENTRY, nd) & vbCrLf & Me.nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_MOORE, nd) & vbCrLf & Me.nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ELSE, nd) & vbCrLf & Me.nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_EXIT, nd) & vbCrLf
                For Each fl In nd.OutLinks
                    If Me.lk.IsATransition(fl) Then
                        tx = tx & Me.lk.GetData(clsLink.tipoLink.LNK_CONDITIONS, fl) & vbCrLf & Me.lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, fl) & vbCrLf
                    End If
                Next
            ElseIf Me.nd.CanHaveStartingTransitions(nd) Then 
                For Each fl In nd.OutLinks
                    If Me.lk.IsATransition(fl) Then
                        tx = tx & Me.lk.GetData(clsLink.tipoLink.LNK_CONDITIONS, fl) & vbCrLf & Me.lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, fl) & vbCrLf
                    End If
                Next
            End If
        Next
		
		tx = tx & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_PARAMETER) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_HEAD_CODE) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_INIT_CODE) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_PRE_PROCESS) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_DEFAULT_CODE) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_POS_PROCESS) & vbCrLf & Me.nd.GetDataGraph(clsNode.tipoParamGraph.GRA_TAIL_CODE) & vbCrLf
		
		GetFsmTexts = tx
	End Function
	''' <summary>
	''' A token starts with a letter, a double quote or '#' and then takes any character until a
	''' delimiter. The trailing space makes sure the last token is flushed. Tokens of one character
	''' are dropped.
	''' </summary>
	Private Sub SeekNames(ByRef sSource As String)
		Dim k As Integer
		Dim c As String
		Dim es As Boolean
		Dim par As Boolean
		Dim obj As String
		
		sSource = sSource & " "
		For k = 1 To Len(sSource)
			c = Mid(sSource, k, 1)
			If es Then
				' A '(' is settled by the next character. For "bar()" the ')' gives "bar()", and
				' the ')' then ends the token. For "foo(x" the token becomes "foo(" and is ended
				' as if by vbCr, and k steps back so 'x' is read again as the start of a new
				' token.
				If par Then
					par = False
					If c = ")" Then
						obj = obj & "()"
					Else 
						obj = obj & "("
						c = vbCr
						k = k - 1
					End If
				End If
				Select Case c
					Case " ", vbCr, "=", "<", ">", "+", "-", "*", "/", ")", ",", ";", ":"
						es = False
						If Len(obj) > 1 Then
							If ValidString(obj) Then AppendName(obj)
						End If
                        obj = Nothing
                    Case "("
                        par = True
                    Case Else
                        obj = obj & c
                End Select
            ElseIf "A" <= c And c <= "Z" Or "a" <= c And c <= "z" Or c = """" Or c = "#" Then
                es = True
                obj = c
            End If
        Next
    End Sub
	Private Sub ShowNames()
		Dim c As Integer
		
		Me.cmbReposi.Items.Clear()
		' Any nonzero count is true; the first name is preselected so Insert and Copy have text.
		If indNombres Then
			For c = 1 To indNombres
				Me.cmbReposi.Items.Add(nombres(c))
			Next 
			Me.cmbReposi.SelectedIndex = 0
		End If
	End Sub
	Private Sub AppendName(ByRef newName As String)
		Dim c As Integer
		' The duplicate check is a linear scan. If no match is found, the loop leaves c at
		' indNombres + 1, the slot for the new name.
		For c = 1 To indNombres
			If (newName = nombres(c)) Then Exit Sub
		Next 
		' Once REPOSITORY_MAX_ITEMS names are stored, any further new names are ignored.
		If c > REPOSITORY_MAX_ITEMS Then Exit Sub
		indNombres = c
		ReDim Preserve nombres(indNombres)
		nombres(indNombres) = newName
	End Sub


End Class
