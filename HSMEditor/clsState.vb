Imports AddFlow4Lib
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' One instance per state or process node, built recursively from the diagram. The instance without
''' a container is the top of the tree and represents the whole diagram.
''' </summary>
Friend Class clsState
    ' --------------------------------------------------
    ' aca se trata el acceso a HSM de addFlow
    ' --------------------------------------------------
    ' Las acciones init, history, normal no están rutead son locales 
    ' en cada estado
    ' Las historias (history) que son locales en cada estado que
    ' "contiene" la init con historia debe heredarse de padre a los hijos
    ' El resto de las entradas-salidas-exceciones DEFAULT son locales
    ' --------------------------------------------------
    ' variables de cada estado
    Dim bIsInit As Boolean                  ' si es estado inicial
    Dim bHistory As Boolean                 ' si es estado inicial CON historia
    Dim sInitAction As String               ' init action to execute at the end of the init (may be null)
    Dim trans() As clsTransition            ' transiciones salientes del estado
    Dim nTrans As Integer                   ' numero de transiciones
    Dim topState As clsState                ' arbol de los estados
    Dim childState() As clsState            ' estados hijos
    Dim nChildState As Integer              ' numero de estados hijos
    Dim containerNode As AddFlow4Lib.afNode ' nodo que se representa manejada localmente
    Dim bIAmAProcess As Boolean
    Dim andNode() As clsAnd                 ' lista de ANDs
    Dim nAndNode As Integer                 ' número de ANDs
    ' --------------------------------------------------
    ' clases localmente compartidas
    Dim af As AxAddFlow4Lib.AxAddFlow
    Dim nd As clsNode
    Dim lk As clsLink
    ' --------------------------------------------------
    ' colecciones locales clases
    Dim sh As New clsStateHandling

    Public Function Initialize(ByRef grafo As AxAddFlow4Lib.AxAddFlow, ByRef oNd As clsNode, ByRef oLk As clsLink, _
                     Optional ByRef containerIsProcess As Boolean = False, Optional ByRef container As AddFlow4Lib.afNode = Nothing, _
                     Optional ByRef oTopState As clsState = Nothing) As Boolean
        af = grafo
        nd = oNd
        lk = oLk
        sh.Initialize(af, nd, lk)
        nChildState = 0
        nTrans = 0
        nAndNode = 0
        bIAmAProcess = containerIsProcess
        ' The root instance, with no container, stands for the whole diagram and builds its
        ' children later through ValidateHsm. Nested instances build theirs at once and share the
        ' root as topState.
        If container Is Nothing Then
            ' estamos en fuentes
            topState = Me
        Else
            ' estamos en un estado
            containerNode = container
            topState = oTopState
            ' IsAInitialState relies on the flags set by CheckInitNodes, so nested instances must
            ' be created after it has run.
            If nd.IsAInitialState(container) Then
                bIsInit = True
                sInitAction = lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, nd.GiveMeInitLinkedToNode(container))
                bHistory = nd.IsAInitialStateWithHistory(container)
            Else
                bIsInit = False
            End If
            Initialize = ProcessStatesInDom(container, containerIsProcess)
        End If
    End Function 'Initialize

    Private Sub Class_Terminate_Renamed()
        Dim i As Integer
        containerNode = Nothing
        topState = Nothing
        ' Index 0 of each array is never used, so clearing starts at 1.
        For i = 1 To nChildState
            childState(i) = Nothing
        Next i
        For i = 1 To nTrans
            trans(i) = Nothing
        Next i
        For i = 1 To nAndNode
            andNode(i) = Nothing
        Next i
    End Sub

    Public Function Generate(ByRef sFuncName As String) As String
        ' returns tree list, or a null string if validation fails
        If ValidateHsm() Then
            ' ProcessAnds and ProcessTransitions fill the data GenTreeList reads, so this order
            ' must hold. On failure the function returns Nothing.
            ProcessAnds()
            ProcessTransitions()
            Generate = GenTreeList(sFuncName)
        Else
            MsgBox("There are errors in nodes, please correct the diagram!", MsgBoxStyle.Exclamation)
        End If
    End Function 'Generate


    Public Function ValidateHsm() As Boolean
        ' valida cada estado y retorna True si todos están bien
        Dim bValidateHsm As Boolean
        ' check nodes aspects
        RemoveAllValidationMarks()
        ' VB And on Booleans does not short-circuit, so every check runs and highlights its errors
        ' even after an earlier one fails. ProcessStatesInDom must stay after CheckInitNodes,
        ' because the nested instances it creates read the initial flags that CheckInitNodes sets.
        bValidateHsm = CheckCrossedStates()
        bValidateHsm = bValidateHsm And CheckInitNodes()
        bValidateHsm = bValidateHsm And CheckLabels()
        bValidateHsm = bValidateHsm And CheckAnds()
        bValidateHsm = bValidateHsm And ProcessStatesInDom()
        If bValidateHsm = False Then
            ' Hidden label links are kept only when validation passes, since CheckLabels prepared
            ' them as transitions for generation. On failure they are removed, leaving the diagram
            ' as drawn.
            RemoveAllAuxLinks()
        End If
        Return bValidateHsm
    End Function

    ''' <summary>
    ''' Removes the hidden label links of a previous validation. LogicalOnly is turned off only
    ''' around the deletion and set back to True.
    ''' </summary>
    Private Sub RemoveAllAuxLinks()
        Dim node As AddFlow4Lib.afNode
        Dim link As AddFlow4Lib.afLink
        ' remove the auxiliar links and labels of the previous validation
        af.LogicalOnly = False
        For Each node In af.Nodes
            For Each link In node.OutLinks
                ' Every out-link gets Marked assigned, so only Rigid links and the Hidden ones
                ' from CheckLabels stay marked; a stale mark on any other link is cleared.
                link.Marked = link.Rigid Or link.Hidden
            Next
        Next
        af.DeleteMarked()
        af.LogicalOnly = True
    End Sub 'RemoveAllAuxLinks

    Sub RemoveAllValidationMarks()
        Dim node As AddFlow4Lib.afNode
        RemoveAllAuxLinks()

        For Each node In af.Nodes
            If nd.IsAState(node) Then
                ' si ya es un estado
                nd.SetAsState(node)
                node.DrawColor = STATE_NODE_DRAW_COLOR
                node.DrawWidth = 0
            ElseIf nd.IsAProcess(node) Then
                node.DrawColor = PROCESS_NODE_DRAW_COLOR
                node.DrawWidth = 0
            ElseIf nd.IsAInitialNode(node) Then
                node.DrawColor = INIT_NODE_DRAW_COLOR
                node.DrawWidth = 0
            ElseIf nd.IsAnAnd(node) Then
                node.DrawColor = AND_NODE_DRAW_COLOR
                node.DrawWidth = 0
            ElseIf nd.IsALabel(node) Then
                ' test if there're virtual Ands that have remained from previous validations
                nd.RemoveVirtualAnd(node)
                node.DrawColor = LABEL_NODE_DRAW_COLOR
                node.DrawWidth = 0
            End If
        Next
    End Sub

    Private Function CheckCrossedStates() As Boolean
        Dim childNode As afNode
        Dim node As afNode

        CheckCrossedStates = True
        For Each childNode In af.Nodes
            If nd.IsAStateOrProcess(childNode) Then
                ' look for each possible subnode
                For Each node In af.Nodes
                    ' look for each node not itself and not referenced
                    If nd.IsAStateOrProcess(node) Then
                        If Not node Is childNode Then
                            ' Each pair is visited in both orders. Exit For stops at the first
                            ' overlap found for childNode, which is then flagged.
                            If sh.Intersection(node, childNode) Then
                                childNode.DrawColor = ERROR_COLOR
                                childNode.DrawWidth = ERROR_WIDTH
                                CheckCrossedStates = False
                                Exit For
                            End If
                        End If
                    End If
                Next
            End If
        Next
    End Function

    Private Function CheckInitNodes() As Boolean
        Dim node As afNode
        CheckInitNodes = True
        For Each node In af.Nodes
            If nd.IsAInitialNode(node) Then
                With node
                    ' An initial marker must have exactly one out-link, and its destination
                    ' becomes the initial state. The extra parentheses pass Dst by value.
                    If .OutLinks.Count <> 1 Then
                        ' if not oneLink init node
                        .DrawColor = ERROR_COLOR
                        .DrawWidth = ERROR_WIDTH
                        CheckInitNodes = False
                    Else
                        If nd.IsAInitialNodeWithHistory(node) Then
                            nd.SetAsInitialStateWithHistory((.OutLinks.Item(1).Dst))
                        Else
                            nd.SetAsInitialState((.OutLinks.Item(1).Dst))
                        End If
                    End If
                End With
            End If
        Next
    End Function

    Private Function CheckLabels() As Boolean
        Dim nLabels, n As Integer
        Dim nOutLabels, m As Integer
        Dim link As afLink
        Dim label As afNode
        Dim arrLabels() As afNode
        Dim arrOutLabels() As afNode

        CheckLabels = True
        For Each label In af.Nodes
            With label
                If nd.IsALabel(label) Then
                    ' A label that is both in and out is flagged and kept out of both lists, so it
                    ' takes no part in the pairing checks.
                    If nd.IsAnOutLabel(label) Then
                        ' si es de salida
                        If nd.IsAnInLabel(label) Then
                            ' si es de salida y también de entrada
                            .DrawColor = ERROR_COLOR
                            .DrawWidth = ERROR_WIDTH
                            CheckLabels = False
                        Else
                            ' Arrays are 1-based: ReDim Preserve grows them by one and index 0
                            ' stays empty.
                            ReDim Preserve arrOutLabels(nOutLabels + 1)
                            arrOutLabels(nOutLabels + 1) = label
                            nOutLabels = nOutLabels + 1
                        End If
                    Else
                        ReDim Preserve arrLabels(nLabels + 1)
                        arrLabels(nLabels + 1) = label
                        nLabels = nLabels + 1
                    End If
                End If
            End With
        Next

        ' controlar Labels repetidos
        For n = 1 To nLabels
            For m = n + 1 To nLabels
                If arrLabels(n).Text = arrLabels(m).Text Then
                    arrLabels(n).DrawColor = ERROR_COLOR
                    arrLabels(n).DrawWidth = ERROR_WIDTH
                    arrLabels(m).DrawColor = ERROR_COLOR
                    arrLabels(m).DrawWidth = ERROR_WIDTH
                    CheckLabels = False
                End If
            Next m

            ' controlar que todo InLabel tenga su par de salida
            For m = 1 To nOutLabels
                If arrLabels(n).Text = arrOutLabels(m).Text Then
                    Exit For
                End If
            Next

            ' When the inner loop runs to its end without Exit For, m is nOutLabels + 1, which
            ' means no partner exists. With no out-labels at all, m is 1 and every in-label is
            ' flagged.
            If m > nOutLabels Then
                ' si existe un InLabel que no tiene su par de salida
                arrLabels(n).DrawColor = ERROR_COLOR
                arrLabels(n).DrawWidth = ERROR_WIDTH
                CheckLabels = False
            End If
        Next

        For n = 1 To nOutLabels
            ' controlar que todo OutLabel tenga su par de entrada
            For m = 1 To nLabels
                If arrOutLabels(n).Text = arrLabels(m).Text Then
                    Exit For
                End If
            Next

            ' Same test for out-labels: m equals nLabels + 1 only if no in-label has the same
            ' text.
            If m > nLabels Then
                ' si existe un OutLabel que no tiene su par de entrada
                arrOutLabels(n).DrawColor = ERROR_COLOR
                arrOutLabels(n).DrawWidth = ERROR_WIDTH
                CheckLabels = False
            End If
        Next

        ' create virtual links between the labels to validate global connectivity
        If CheckLabels Then
            For n = 1 To nOutLabels
                For m = 1 To nLabels
                    If arrOutLabels(n).Text = arrLabels(m).Text Then
                        link = arrOutLabels(n).OutLinks.Add(arrLabels(m))
                        link.Hidden = True
                        ' initialize link to be used in the genTree process
                        lk.SetAsTransition(link)
                        ' and set to avoid loose effect
                        nd.SetAsVirtualAnd(arrOutLabels(n))
                        nd.SetAsVirtualAnd(arrLabels(m))
                    End If
                Next
            Next
        End If
    End Function

    Private Function CheckAnds() As Boolean
        Dim pendingAnds As Integer
        Dim node As AddFlow4Lib.afNode
        Dim link As AddFlow4Lib.afLink
        Dim nDepth As Integer
        Dim nIndex As Integer

        ' find out all and Nodes
        For Each node In af.Nodes
            If nd.IsAnAnd(node) Then
                With node
                    nAndNode = nAndNode + 1
                    ReDim Preserve andNode(nAndNode)
                    ' prepare each and node to process transitions of states
                    andNode(nAndNode) = New clsAnd
                    andNode(nAndNode).node = node
                    andNode(nAndNode).Initialize(nd, lk)
                    ' mark the node as a valid and
                    .Tag = VB6.Format(nAndNode)
                    node.Marked = True
                End With
            End If
        Next

        pendingAnds = nAndNode
        ' Each pass clears every AND whose destinations hold no still-marked AND. nAndNode passes
        ' are enough, since an acyclic chain of N ANDs is at most N deep. The loop exits early
        ' once pendingAnds reaches 0, and with no ANDs it never runs and the check passes.
        For nDepth = nAndNode To 1 Step -1
            For nIndex = 1 To nAndNode
                With andNode(nIndex).node
                    If .Marked Then
                        ' still not validated
                        CheckAnds = True
                        ' step validation: all AND node destinations are another And or a state
                        For Each link In .OutLinks
                            If link.Dst.Marked Then
                                ' get only inside Ands
                                If nd.IsAnAnd((link.Dst)) Then
                                    ' there's, at least, a destination inside the Or that is an And
                                    CheckAnds = False
                                    Exit For
                                End If
                            End If
                        Next

                        If CheckAnds Then
                            ' we've found a and that does not include another and in it's childs
                            pendingAnds = pendingAnds - 1
                            .Marked = False
                        End If
                    End If
                End With
            Next
            If pendingAnds <= 0 Then
                Exit For
            End If
        Next
        ' ANDs still marked here are the ones whose out-links keep reaching another marked AND.
        ' That only happens in a cycle such as A to B to A, because a chain A to B to C clears
        ' from its end within the nDepth passes. Clearing Marked matters: after a failed
        ' validation RemoveAllAuxLinks calls DeleteMarked, which would otherwise delete these AND
        ' nodes.
        If pendingAnds Then
            ' if exists an AND that includes another AND 
            For nIndex = 1 To nAndNode
                With andNode(nIndex).node
                    If .Marked Then
                        ' if cyclical loop, clean up in order to return all garbage
                        .DrawColor = ERROR_COLOR
                        .DrawWidth = ERROR_WIDTH
                        .Marked = False
                    End If
                End With
            Next
            CheckAnds = False
        Else
            CheckAnds = True
        End If
    End Function

    Private Function ProcessStatesInDom(Optional ByRef container As afNode = Nothing, Optional ByRef containerIsProcess As Boolean = False) As Boolean
        Dim nNode As afNode

        ' cuelga los nodos que contiene del container
        If sh.DefineDominion(container) Then
            ProcessStatesInDom = True
            If containerIsProcess Then
                ' si contiene un estado que es un proceso
                ' verificar que tenga "barrera de estados"
                If sh.ItIsAValidStateLevel Then
                    For Each nNode In sh.dominion
                        ' el padre incluye hijos
                        nChildState = nChildState + 1
                        ReDim Preserve childState(nChildState)
                        ' Levels alternate: children of a process are built as states (False), and
                        ' children of a state are built as processes (True). The root passes
                        ' False, so it is treated as a state and must directly contain only
                        ' processes.
                        childState(nChildState) = New clsState
                        If Not childState(nChildState).Initialize(af, nd, lk, False, nNode, topState) Then
                            ProcessStatesInDom = False
                        End If
                    Next
                Else
                    ProcessStatesInDom = False
                End If
            Else
                ' si es un estado, verificar que solo contenga procesos
                If sh.AllThereAreProcesses Then
                    For Each nNode In sh.dominion
                        ' el padre incluye hijos
                        nChildState = nChildState + 1
                        ReDim Preserve childState(nChildState)
                        childState(nChildState) = New clsState
                        If Not childState(nChildState).Initialize(af, nd, lk, True, nNode, topState) Then
                            ProcessStatesInDom = False
                        End If
                    Next
                Else
                    ProcessStatesInDom = False
                End If
            End If
            ' At the root there is no container node to colour, so every node of the dominion is
            ' highlighted. Inside a state only the container is marked.
            If ProcessStatesInDom = False Then
                If container Is Nothing Then
                    For Each nNode In sh.dominion
                        nNode.DrawColor = ERROR_COLOR
                        nNode.DrawWidth = ERROR_WIDTH
                    Next
                Else
                    container.DrawColor = ERROR_COLOR
                    container.DrawWidth = ERROR_WIDTH
                End If
            End If
        Else
            ' A container whose dominion cannot be defined is accepted with no children.
            ProcessStatesInDom = True
        End If
    End Function

    Public Sub ProcessAnds()
        Dim nAnd As Integer
        For nAnd = 1 To nAndNode
            Call andNode(nAnd).ProcessTransitions()
        Next
    End Sub

    Public Sub ProcessTransitions()
        Dim nChild As Integer
        Dim link As AddFlow4Lib.afLink

        If Not containerNode Is Nothing Then
            For Each link In containerNode.OutLinks
                ' Rigid links are skipped here, as they are the same links RemoveAllAuxLinks
                ' deletes. Only non-rigid out-links of this container that end at a state or an
                ' AND become clsTransition entries.
                If Not link.Rigid Then
                    ProcessTransition(link)
                End If
            Next
        End If
        For nChild = 1 To nChildState
            Call childState(nChild).ProcessTransitions()
        Next
    End Sub 'ProcessTransitions


    Private Function ProcessTransition(ByRef link As AddFlow4Lib.afLink) As clsTransition
        ' sólo se procesan links entre estados
        nTrans = nTrans + 1
        ReDim Preserve trans(nTrans)
        trans(nTrans) = New clsTransition

        With trans(nTrans)
            If nd.IsAState(link.Dst) Then
                ' Val turns a non-numeric priority into 0. Any entry/exit value other than "N",
                ' including an empty one, counts as True.
                .SetTransitionData(Val(lk.GetData(clsLink.tipoLink.LNK_PRIORITY, link)), _
                lk.GetData(clsLink.tipoLink.LNK_CONDITIONS, link), _
                lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, link), _
                    vbNullString, _
                    nd.GetData(clsNode.tipoParamEstado_Process.STA_NAME, link.Dst), _
                    lk.GetData(clsLink.tipoLink.LNK_ENTRY_EXIT_ON_SELF_TRANS, link) <> "N")
            ElseIf nd.IsAnAnd(link.Dst) Then ' si b me ingresa a un and
                .SetTransitionData(Val(lk.GetData(clsLink.tipoLink.LNK_PRIORITY, link)), _
                lk.GetData(clsLink.tipoLink.LNK_CONDITIONS, link), _
                lk.GetData(clsLink.tipoLink.LNK_ACTIONS_MEALLY, link), _
                    link.Dst.Tag, _
                    vbNullString, _
                    True)
            Else
                Logout("ProcessTransition: Can't Process(.Dst)")
                ' The entry is not kept, so no empty transition is counted.
                nTrans = nTrans - 1
                Exit Function
            End If
        End With
        Return trans(nTrans)
    End Function 'ProcessTransition


    Public Function GenTreeList(Optional ByRef sFuncName As String = Nothing) As String
        Dim n As Integer
        Dim sTree As String
        ' --------------------------------------------------
        ' formatea la información para presentrarla en la words
        If bIAmAProcess Then
            ' in process does not neet [Name] [Sign] [user code]
            sTree = "[PrInd]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, containerNode), 1)
            For n = 1 To nChildState
                sTree = sTree & "[State]" & LeadingSpcCrLf(childState(n).GenTreeList(), 1)
            Next n
        Else
            If containerNode Is Nothing Then
                sTree = "[Main]" & vbCrLf & _
                    " [Signature]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_SIGNATURE), 2) & _
                    " [Name]" & LeadingSpcCrLf(sFuncName, 2) & _
                    " [Param]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_PARAMETER), 2) & _
                    " [Config]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_CONFIG), 2) & _
                    " [Header]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_HEAD_CODE), 2) & _
                    " [InitCode]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_INIT_CODE), 2) & _
                    " [PreProc]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_PRE_PROCESS), 2) & _
                    " [Default]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_DEFAULT_CODE), 2) & _
                    " [PosProc]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_FUNCT_POS_PROCESS), 2) & _
                    " [Tail]" & LeadingSpcCrLf(nd.GetDataGraph(clsNode.tipoParamGraph.GRA_TAIL_CODE), 2)
                For n = 1 To nAndNode
                    sTree = sTree & _
                                "[And]" & vbCrLf & _
                                " [Index]" & vbCrLf & Indent(VB6.Format(n), 2, True) & _
                                LeadingSpcCrLf(andNode(n).GenAndTransTreeList(), 1)
                Next
            Else
                sTree = "[Name]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_NAME, containerNode), 1) & _
                        "[Index]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, containerNode), 1)
                If bIsInit Then
                    sTree = sTree & "[Init]" & vbCrLf & _
                                     IIf(bHistory, " [History]", " [Normal]") & vbCrLf & _
                                     " [InitAction]" & LeadingSpcCrLf(sInitAction, 2)
                End If
                sTree = sTree & _
                        "[Entry]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ENTRY, containerNode), 1) & _
                        "[Moore]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_MOORE, containerNode), 1) & _
                        "[Exit]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_EXIT, containerNode), 1) & _
                        "[Else]" & LeadingSpcCrLf(nd.GetData(clsNode.tipoParamEstado_Process.STA_ACTIONS_ELSE, containerNode), 1)
                For n = 1 To nTrans
                    sTree = sTree & "[Trans]" & LeadingSpcCrLf(trans(n).GenTransList(True), 1)
                Next
            End If
            For n = 1 To nChildState
                sTree = sTree & "[Proc]" & LeadingSpcCrLf(childState(n).GenTreeList(), 1)
            Next
        End If
        GenTreeList = sTree
    End Function 'GenTreeList

End Class
