' Turns the outgoing links of one flow-chart node into a list of clsTransition objects and renders
' them as text. Initialize must supply the node and link helpers, and the public node field must
' be set, before ProcessTransitions runs. GenAndTransTreeList then reads the transitions that run
' collected.
Option Strict Off
Option Explicit On
Friend Class clsAnd
	
	''' <summary>
	''' Used from index 1 up to nTrans; element 0 stays unused, and each ReDim Preserve below grows
	''' the array by one slot.
	''' </summary>
	Private trans() As clsTransition
	
	Private nTrans As Integer
	
	Public node As AddFlow4Lib.afNode
	Private nd As clsNode
	Private lk As clsLink
	
	Public Sub Initialize(ByRef oNd As clsNode, ByRef oLk As clsLink)
		nd = oNd
		lk = oLk
	End Sub
	
	Public Sub ProcessTransitions()
        Dim link As AddFlow4Lib.afLink
		
		For	Each link In node.OutLinks
			ProcessTransition(link)
		Next link
		
		
	End Sub
	
	Private Function ProcessTransition(ByRef link As AddFlow4Lib.afLink) As clsTransition
		
		nTrans = nTrans + 1
		ReDim Preserve trans(nTrans)
		trans(nTrans) = New clsTransition
		
		If nd.IsAState(link.Dst) Then
			' Val reads the leading number of the priority text, so "12x" gives 12 and text with
			' no leading digits gives 0. A state target is passed by its name and an And target by
			' the destination node's Tag, never both.
			trans(nTrans).SetTransitionData(CInt(Val(lk.GetData((clsLink.tipoLink.LNK_PRIORITY), link))), lk.GetData((clsLink.tipoLink.LNK_CONDITIONS), link), lk.GetData((clsLink.tipoLink.LNK_ACTIONS_MEALLY), link), Nothing, nd.GetData((clsNode.tipoParamEstado_Process.STA_NAME), link.Dst), True)
		ElseIf nd.IsAnAnd(link.Dst) Then 
			trans(nTrans).SetTransitionData(CInt(Val(lk.GetData((clsLink.tipoLink.LNK_PRIORITY), link))), lk.GetData((clsLink.tipoLink.LNK_CONDITIONS), link), lk.GetData((clsLink.tipoLink.LNK_ACTIONS_MEALLY), link), link.Dst.Tag, Nothing, True)
		Else
			Logout("clsAnd.ProcessTransition: Can't Process(.Dst)")
		End If
		
		ProcessTransition = trans(nTrans)
		
	End Function
	
	Public Function GenAndTransTreeList() As String
        Dim i As Integer
		
		For	i = 1 To nTrans
			GenAndTransTreeList = GenAndTransTreeList & "[Trans]" & vbNewLine & Indent(trans(i).GenTransList(False), 1, True)
		Next i
		
	End Function
	
    Private Sub Class_Initialize_Renamed()
	End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
	
	Private Sub Class_Terminate_Renamed()
        Dim i As Integer
		
		node = Nothing
		
		For	i = 1 To nTrans
			trans(i) = Nothing
		Next i
		
	End Sub

    Protected Overrides Sub Finalize()
        Class_Terminate_Renamed()
        MyBase.Finalize()
    End Sub
End Class
