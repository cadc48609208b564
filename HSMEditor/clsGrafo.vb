Option Strict Off
Option Explicit On

Friend Class clsGrafo
    Private af As AxAddFlow4Lib.AxAddFlow 'control addflow
    Private frm As frmDoc 'ventana del documento que contiene el grafo
    Private saveLoad As clsSaveLoad 'instancia de la clase clsSaveLoad (save/load grafos)
    Private nd As clsNode 'instancia de la clase clsNode (nodos)
    Private lk As clsLink 'instancia de la clase clsLink (links)
    Private rp As frmRepository 'instancia del interface de repositorio
    Private WithEvents undRed As clsLib_UndoRedo 'instancia de la clase clsLib_UndoRedo (undo/redo)
    ''' <summary>
    ''' While this is anything other than NEXT_NODO_IS_NOTHING, the next drawn block becomes a node
    ''' of this type.
    ''' </summary>
    Private nextNodeIs As tipoNextNodo 'indica el próximo tipo de nodo que se dibujará en el grafo
    Private leftWnd As Single
    Private topWnd As Single
    Private widthWnd As Single
    Private heightWnd As Single
    ''' <summary>
    ''' This holds the node currently shown at hover size, or Nothing when none is enlarged.
    ''' </summary>
    Private lastNodeEnhanced As AddFlow4Lib.afNode 'último node ampliado
    Private lastShiftX, lastShiftY As Single 'desplazamiento del último node ampliado
    Private bValidating As Boolean

    Enum tipoNextLine
        NEXT_LINE_IS_POLYLINE
        NEXT_LINE_IS_CURVE
        NEXT_LINE_IS_BEZIER
    End Enum

    Enum tipoNextNodo
        NEXT_NODO_IS_NOTHING
        NEXT_NODO_IS_STATE
        NEXT_NODO_IS_PROCESS
        NEXT_NODO_IS_INIT
        NEXT_NODO_IS_INIT_H
        NEXT_NODO_IS_AND
        NEXT_NODO_IS_LABEL
        NEXT_NODO_IS_REMARK
    End Enum

    '**************************************************************************
    '* Initialize/Terminate
    '**************************************************************************
    Public Function Initialize(ByRef oFrm As frmDoc) As Boolean
        Dim rslt As Boolean
        Dim bInitialized As Boolean

        'creating instance of undo-redo
        undRed = New clsLib_UndoRedo

        'asignamos el documento y su control
        frm = oFrm
        af = oFrm.AddFlow1

        'Inicializamos a todas las clases auxiliares
        bInitialized = saveLoad.Initialize(frm, Me, undRed) 'inicializamos a saveLoad

        ' If saveLoad fails to initialize, nothing else is set up and False is returned. The other
        ' helpers must not be used then.
        If bInitialized Then
            nd.Initialize(af)
            lk.Initialize(af, nd)
            rp.Initialize(af, nd, lk)

            'initialize undo/redo
            undRed.Init(oFrm)

            'el gráfico se inicializa con estas propiedades
            SetGraphDefaultProperties()

            rslt = True
        End If

        Initialize = rslt
    End Function

    Private Sub Class_Initialize_Renamed()
        nextNodeIs = tipoNextNodo.NEXT_NODO_IS_NOTHING
        bValidating = False
    End Sub

    Public Sub New()
        MyBase.New()
        saveLoad = New clsSaveLoad
        nd = New clsNode
        lk = New clsLink
        rp = New frmRepository
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        nd = Nothing
        saveLoad = Nothing
    End Sub

    '**************************************************************************
    '**************************************************************************
    Public Property nextNode() As tipoNextNodo
        Get
            nextNode = nextNodeIs
        End Get
        Set(ByVal Value As tipoNextNodo)
            nextNodeIs = Value
            ' While a node type is pending, existing nodes are made unselectable so the next drag
            ' draws a new block instead of picking a node. Going back to nothing makes them
            ' selectable again.
            If nextNodeIs = tipoNextNodo.NEXT_NODO_IS_NOTHING Then
                UnlockNodes()
            Else
                LockNodes()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reading this property is not side-effect free: every Get flips validation on or off and
    ''' reruns it, so one read toggles the marks and two reads leave them as they were. The value
    ''' returned is the new state.
    ''' </summary>
    Public ReadOnly Property ValidateHsm() As Boolean
        Get
            bValidating = Not bValidating
            DoValidate()

            ValidateHsm = bValidating
        End Get
    End Property

    '**************************************************************************
    '**************************************************************************
    Public Function HasChanged() As Boolean
        HasChanged = undRed.GraphHasChanged()
    End Function

    Private Sub Generate()
        Dim state As clsState

        state = New clsState
        Call state.Initialize(af, nd, lk)
        ' The generated tree is handed to saveLoad, and the changed flag is raised so the .def
        ' output counts as a change to store.
        saveLoad.treeList = state.Generate(saveLoad.sFunctionName)
        af.SetChangedFlag(True)
        undRed.StoreGraphChanges()
    End Sub

    Private Sub DoValidate()
        Dim state As clsState

        state = New clsState
        Call state.Initialize(af, nd, lk)

        ' The same call either adds or clears marks, depending on the current bValidating value.
        If bValidating Then
            Call state.ValidateHsm()
        Else
            Call state.RemoveAllValidationMarks()
        End If
    End Sub

    Public Function AskIfChanged() As Boolean
        AskIfChanged = saveLoad.AskIfChanged()
        ' Changes are stored after the question whatever the answer, so later undo compares
        ' against this point.
        undRed.StoreGraphChanges()
    End Function

    Public Function Save(Optional ByVal bAskName As Boolean = False) As Boolean
        ' The name is asked first, so the tree list carries the name the file is saved under.
        If Not saveLoad.AskName(bAskName) Then Exit Function

        'esto es necesario, aunque el grafo no haya cambiado porque el archivo .def
        'está asociado con las prioridades u otras características no almacenadas en el gráfico (.hsm)
        Generate()

        'saving in .hsm and .def format
        Save = saveLoad.Save()
    End Function

    Public Sub MouseMovePos(ByRef x As Single, ByRef y As Single, Optional ByRef forceReturnTonormal As Boolean = False)
        Dim w As Single
        Dim nodeX As AddFlow4Lib.afNode 'nodo que recoge el method GetNodeAtCoord

        If af.ReadOnly Then Return

        If forceReturnTonormal Then
            nodeX = Nothing
        Else
            nodeX = nd.GetNodeAtCoord(x, y)
        End If

        ' This returns while the pointer stays over the same node, and also when neither is
        ' Nothing. Without it the node would be enlarged or restored again on every mouse move.
        If nodeX Is lastNodeEnhanced Then Return

        'desactivamos efectos
        If lastNodeEnhanced IsNot Nothing Then
            With lastNodeEnhanced
                ' This undoes the hover enlargement: 320 back to 160 and the shift taken added
                ' back on each side. Example: a node at (500,500) sized 160 is shown at
                ' (420,420) sized 320, and is restored here to (500,500).
                .Width = SMALL_NODE_W_H
                .Height = SMALL_NODE_W_H
                .Left += lastShiftX
                .Top += lastShiftY
            End With
            lastNodeEnhanced = Nothing
            ' Hover resizing is cosmetic. Clearing the flag keeps the shrink from counting as an
            ' edit in undo/redo.
            af.SetChangedFlag(False) 'para que el control no me lo guarde en el undo-redo
        End If

        'activamos efectos
        If nodeX IsNot Nothing AndAlso nd.IsAnSmallNode(nodeX) Then
            ' Pending changes are stored before the geometry is altered for the hover effect, so
            ' the snapshot holds the node at its normal size.
            undRed.StoreGraphChanges()

            With nodeX
                w = .Left - SMALL_NODE_W_H_d2
                ' The shift is clamped at zero so an enlarged node near the edge never gets a
                ' negative position; the shift taken is kept for the restore.
                lastShiftX = IIf(w > 0, SMALL_NODE_W_H_d2, .Left)
                .Left = IIf(w > 0, w, 0)
                w = .Top - SMALL_NODE_W_H_d2
                lastShiftY = IIf(w > 0, SMALL_NODE_W_H_d2, .Top)
                .Top = IIf(w > 0, w, 0)
                .Width = SMALL_NODE_W_H_p2
                .Height = SMALL_NODE_W_H_p2
            End With
            lastNodeEnhanced = nodeX
            af.SetChangedFlag(False) 'para que el control no me lo guarde en el undo-redo
        End If
    End Sub

    Public Sub MouseDownPos(ByRef x As Single, ByRef y As Single)
        leftWnd = x
        topWnd = y
        ' Width and height stay zero until MouseUpPos completes the rectangle.
        widthWnd = 0
        heightWnd = 0
    End Sub

    Public Function MouseUpPos(ByRef x As Single, ByRef y As Single) As Boolean
        ' This normalises the dragged rectangle so left/top is the smaller corner and width/height
        ' are never negative. Example: down at (100,50), up at (40,80) gives left 40, width 60,
        ' top 50, height 30.
        If x > leftWnd Then
            widthWnd = x - leftWnd
        Else
            widthWnd = leftWnd - x
            leftWnd = x
        End If

        If y > topWnd Then
            heightWnd = y - topWnd
        Else
            heightWnd = topWnd - y
            topWnd = y
        End If

        Call UpdateGraph()

        'IMPORTANTE:
        'es muy importante que esta instrucción esté al final
        'si no lo está, a veces da error al tratar de acceder
        'a un node y sin embargo, es efectivamente devuelta al
        'estado normal. No comprendo por qué ocurre este error
        'en un Thread adicional (dentro de la instrucc. anterior).
        'Para solucionarlo, basta con mantener la instruc. al final
        'de una subrutina
        MouseUpPos = nextNode = tipoNextNodo.NEXT_NODO_IS_NOTHING
        undRed.StoreGraphChanges()
    End Function

    '**************************************************************************
    '**************************************************************************
    Public Sub NextLineShape(ByRef nextLine As tipoNextLine)
        ' This sets the style for links drawn from now on and also restyles the link currently
        ' selected, if any.
        Select Case nextLine
            Case tipoNextLine.NEXT_LINE_IS_POLYLINE
                af.LinkStyle = AddFlow4Lib.LinkStyleConstants.afPolyline
                If af.SelectedLink IsNot Nothing Then
                    af.SelectedLink.LinkStyle() = AddFlow4Lib.LinkStyleConstants.afPolyline
                End If

            Case tipoNextLine.NEXT_LINE_IS_CURVE
                af.LinkStyle = AddFlow4Lib.LinkStyleConstants.afSpline
                If af.SelectedLink IsNot Nothing Then
                    af.SelectedLink.LinkStyle() = AddFlow4Lib.LinkStyleConstants.afSpline
                End If

            Case tipoNextLine.NEXT_LINE_IS_BEZIER
                af.LinkStyle = AddFlow4Lib.LinkStyleConstants.afBezier
                If af.SelectedLink IsNot Nothing Then
                    af.SelectedLink.LinkStyle() = AddFlow4Lib.LinkStyleConstants.afBezier
                End If
        End Select
        undRed.StoreGraphChanges()
    End Sub

    Public Sub LockDiagram(ByRef locked As Boolean)
        ' A read-only diagram also disables the hover enlargement in MouseMovePos.
        af.ReadOnly = locked
        undRed.StoreGraphChanges()
    End Sub

    '**************************************************************************
    '**************************************************************************
    Private Sub SetGraphDefaultProperties()
        'no queremos atender a eventos generados a continuación
        af.Repaint = False

        'seleccionamos el estilo por defecto
        With af
            .LinkStyle = AddFlow4Lib.LinkStyleConstants.afSpline

            'diagramas lógicos
            .LogicalOnly = True

            'juego de propiedades
            .CanReflexLink = True
            .Alignment = AddFlow4Lib.AlignmentConstants.afLeftJustifyTOP '= 0
            .ArrowDst = AddFlow4Lib.ArrowConstants.afFilledArrow30
            .BackColor = System.Drawing.SystemColors.Window
            .AutoSize = False
            .CtlForeColor = System.Drawing.ColorTranslator.FromOle(0)
            .DrawColor = System.Drawing.ColorTranslator.FromOle(&HFF0000) 'azul
            .DrawWidth = 0
            .Shape = AddFlow4Lib.ShapeConstants.afRoundRect
            .Transparent = True
            .Ellipsis = AddFlow4Lib.EllipsisConstants.afEllipsisEnd
            .SelectionHandleSize = AddFlow4Lib.HandleSizeConstants.afLargeSize
            .LinkingHandleSize = AddFlow4Lib.HandleSizeConstants.afLargeSize
            .NoPrefix = True
            .SelectAction = AddFlow4Lib.SelectActionConstants.afSelectItems 'permitimos que se borren nodes y flechas
            .OrthogonalDynamic = True

            .CtlEditMode = AddFlow4Lib.EditModeConstants.afEditNone
            .CtlShowPropertyPages = AddFlow4Lib.ShowPropertyPagesConstants.afShowNone
        End With

        'asignamos el nodo que representa al grafo
        nd.AssignGraphNode()

        'al inicializar un grafo, no hay cambios
        undRed.ClearGraphChanges()

        'ya podemos atender a eventos
        af.Repaint = True
    End Sub

    Private Sub SendTopLittleNode()
        'esta routine sólo debe llamarse cuando se ha insertado algo
        Dim iNum As Short
        Dim areaNVal, minArea As Integer
        Dim iNodeMinArea As Short
        Dim iNumOfNereas As Short
        Dim cl As AddFlow4Lib.afLink

        iNumOfNereas = 1
        ' Pass k looks only at items k..Count, takes the smallest area and sends it back with its
        ' links. The loop ends when k passes Count, because the scan finds nothing and minArea
        ' stays at MaxValue. This makes Count passes over a shrinking range.
        Do While True
            minArea = Integer.MaxValue

            'sacamos la nerea de area mínima
            For iNum = iNumOfNereas To af.Nodes.Count
                areaNVal = af.Nodes.Item(iNum).Width * af.Nodes.Item(iNum).Height
                If areaNVal < minArea Then
                    minArea = areaNVal
                    iNodeMinArea = iNum
                End If
            Next iNum
            If minArea = Integer.MaxValue Then
                'no queda más nodes que mirar. Así, si un node ya estaba arriba,
                '...no lo mira.
                Exit Do
            End If

            'como un node se pinta abajo, heredan el zorder los links asociados
            '...a ese node, sin importar que sea el otro node el que está pintado delante
            With af.Nodes.Item(iNodeMinArea)
                ' The node's links are sent back first so they share its z-order rather than being
                ' drawn over by it.
                For Each cl In .Links()
                    cl.ZOrder() = 1
                Next cl

                'lo mandamos al fondo de sus compatriotas
                .ZOrder() = 1
            End With

            iNumOfNereas = iNumOfNereas + 1
        Loop
    End Sub

    Private Sub UnlockNodes()
        'no queremos atender a eventos generados a continuación
        af.Repaint = False

        Dim node As AddFlow4Lib.afNode

        For Each node In af.Nodes()
            node.Selectable() = True
        Next node

        'ya podemos atender a eventos
        af.Repaint = True
    End Sub

    Private Sub LockNodes()
        'no queremos atender a eventos generados a continuación
        af.Repaint = False

        Dim node As AddFlow4Lib.afNode

        For Each node In af.Nodes()
            node.Selectable() = False
        Next node

        'ya podemos atender a eventos
        af.Repaint = True
    End Sub

    Public Sub DeleteSelection()
        Dim cl As AddFlow4Lib.afLink
        Dim nodo As AddFlow4Lib.afNode
        Dim tNode As AddFlow4Lib.afNode 'node de las transitions
        Dim iExtraSelectedNodes As Short

        'no queremos atender a eventos generados a continuación
        af.Repaint = False

        'limitamos la selección para que tan sólo se puedan seleccionar nodes
        af.LogicalOnly = False

        'borrar transitions seleccionadas o nodes que sobran
        'borramos también todas las transitions hijas de los nodes
        For Each nodo In af.Nodes()
            If nodo.Selected Then
                'añadimos todas las transitions a la selección
                For Each cl In nodo.Links()
                    ' A link may be unselectable, so it is made selectable before being selected.
                    ' Otherwise DeleteSel would leave it behind.
                    cl.Selectable() = True
                    cl.Selected() = True
                Next cl
            End If
        Next nodo

        'no sé por qué, el grafo no elimina el extremo derecho de "las transitions"
        'este código es para eliminarlos.
        '--MODIFICACION  6.12.01   -codigo muy raro--
        'si un node es destino de una transition y no está seleccionado, y la
        'transition sí lo está => el node tb, debe estar seleccionado
        For Each nodo In af.Nodes()
            For Each cl In nodo.OutLinks()
                If cl.Selected Then
                    'es una transition, porque sólo éstas pueden ser inlinks
                    If lk.IsATransition(cl) Then
                        If lk.GetNodeAssociatedToLink(cl, tNode) Then
                            tNode.Selectable() = True
                            tNode.Selected() = True
                        End If
                    End If
                End If
            Next cl
        Next nodo

        'permitimos selección de toda clase de objetos
        af.LogicalOnly = True

        ' An enlarged node that is about to be deleted is forgotten here. Otherwise a later
        ' MouseMovePos would try to restore a node that no longer exists.
        If lastNodeEnhanced IsNot Nothing Then
            If lastNodeEnhanced.Selected() Then
                lastNodeEnhanced = Nothing
            End If
        End If
        af.DeleteSel()

        ' Deleting can leave gaps in state and process indexes and in transition priorities, so
        ' they are renumbered and redisplayed here.
        RefreshIndexAndPriorities()

        'normalizamos los nodes que se han quedado sin links
        For Each nodo In af.Nodes()
            ' A label left with no in- or out-links is reset to the plain label form.
            If nd.IsALabel(nodo) Then
                If nodo.OutLinks.Count = 0 AndAlso nodo.InLinks.Count = 0 Then
                    nd.SetAsLabel(True, True, nodo)
                End If
            End If
        Next nodo

        'ya podemos atender a eventos
        af.Repaint = True

        ' Validation runs after repaint is restored, so the marks it sets or removes are drawn.
        Call DoValidate()

        'almacenamos cambios
        undRed.StoreGraphChanges()
    End Sub

    Private Sub CleanExtraPoints(ByRef link As AddFlow4Lib.afLink)
        If link Is Nothing Then Return

        'cleaning extra points
        Do While link.ExtraPoints.Count > 2
            link.ExtraPoints.Remove(1)
        Loop

        lk.UpdateLinkLabel(link)
    End Sub

    Private Sub UpdateGraph()
        Dim linkBorrado As AddFlow4Lib.afLink
        Dim nodeHistorico As AddFlow4Lib.afNode 'nodo donde estuvo apuntando el ultimo link borrado
        Dim wasOk As Boolean = True 'true si la última operación se hans producido sin percances
        Dim newNode As AddFlow4Lib.afNode

        Dim clSel As AddFlow4Lib.afLink

        'queremos mantener como están los controles porque no vamos a atender a eventos
        'generados a continuación
        af.Repaint = False

        Select Case af.LastUserAction
            Case AddFlow4Lib.UserActionConstants.afNoUserAction
                ' With no user action, wasOk is False, so the changed flag is cleared and no
                ' validation runs.
                wasOk = False

            Case AddFlow4Lib.UserActionConstants.afNodeDragging

            Case AddFlow4Lib.UserActionConstants.afLinkCreation
                clSel = af.SelectedLink

                'analizamos simultaneamente la pertenencia a "links"
                '   "initials" -> "states"
                '   "initials" -> "labels"
                '   "processes" -> "labels"
                If Not nd.CanHaveArrivingTransitions(clSel.Dst) Then
                    'si la flecha no puede ser hija de su destino,
                    '...es porque el destino puede tener flechas, pero la transicion va al
                    '...lugar equivocado
                    linkBorrado = af.SelectedLink
                ElseIf Not nd.CanHaveStartingTransitions(clSel.Org) Then
                    'no debiera darse nunca
                    linkBorrado = af.SelectedLink

                ElseIf nd.IsAInitialNode(clSel.Org) Then
                    'links a estados
                    If Not nd.IsAState(clSel.Dst) Then
                        'si el destino no espera links de un inicial, porque
                        '...no es un estado
                        linkBorrado = af.SelectedLink
                        wasOk = False
                    ElseIf nd.NumInitsLinkedToNode(clSel.Dst) > 1 Then
                        'si el destino espera links de un inicial, porque
                        '...es un estado, pero eso no es válido
                        linkBorrado = af.SelectedLink
                        wasOk = False
                    ElseIf clSel.Org.OutLinks.Count > 1 Then
                        'en este punto hay condición para que sólo salga
                        '...un link del node
                        '...si hay más de dos outlinks, no los toco. Me dan igual
                        '...que podían ser incorrectos antes de meter este
                        '...link
                        linkBorrado = clSel.Org.OutLinks.Item(1)
                        lk.ReassignTransNodeToANewLink(linkBorrado, clSel.Org.OutLinks.Item(2))
                    End If
                Else
                    'si no soy un nodo inicial, no sé qué puedo ser,
                    '...porque haya estado dibujando sin contacto con
                    '...otro elemento.

                    'links a labels
                    If nd.IsAnInLabel(clSel.Org) Then
                        If nd.IsALabel(clSel.Dst) Then
                            'si el destino no espera transitions de un label
                            linkBorrado = af.SelectedLink
                            wasOk = False
                        ElseIf clSel.Org.OutLinks.Count > 1 Then
                            linkBorrado = clSel.Org.OutLinks.Item(1)
                            lk.ReassignTransNodeToANewLink(linkBorrado, clSel.Org.OutLinks.Item(2))
                        End If
                    Else
                        'un and-node no puede tener un link hacia sí mismo
                        If nd.IsAnAnd(clSel.Org) Then
                            If clSel.Dst Is clSel.Org Then
                                linkBorrado = af.SelectedLink
                                wasOk = False
                            End If
                        End If
                    End If
                End If


                ' The link, and for transitions its associated node, are marked so DeleteMarked
                ' removes them together.
                If linkBorrado IsNot Nothing Then
                    If lk.IsATransition(linkBorrado) Then
                        If lk.GetNodeAssociatedToLink(linkBorrado, nodeHistorico) Then
                            nodeHistorico.Marked() = True
                        End If
                    End If
                    linkBorrado.Marked() = True
                    ' When the removed link is not the new one, the new link survives, and its
                    ' origin's priorities are renumbered to close the gap.
                    If linkBorrado IsNot af.SelectedLink Then
                        af.DeleteMarked()
                        lk.NormalizeTransitionPriority(af.SelectedLink.Org)
                    Else
                        af.DeleteMarked()
                    End If
                Else
                    'transicion sobre nodes

                    'en el caso del nodo inicial, me he limitado a cambiar el tipo
                    'de letra sobre el nodo ya creado para que tenga propiedades
                    'idénticas al resto de outlabels. Tengo que borrar ahora el link
                    If nd.IsAnInLabel(clSel.Org) AndAlso clSel.Org.OutLinks.Count = 1 Then
                        nd.SetAsLabel(True, False, clSel.Org)
                    End If

                    'en el caso del out-node, me he limitado a cambiar el tipo de letra
                    'sobre el nodo ya creado para que tenga propiedades identicas al resto
                    'de outlabels. Tengo que borrar ahora el link
                    If nd.IsAnOutLabel(clSel.Dst) AndAlso clSel.Dst.InLinks.Count = 1 Then
                        nd.SetAsLabel(False, True, clSel.Dst)
                    End If

                    'si es el primer link que sale del node, lo queremos correctamente asignado
                    If nd.CanHaveStartingTransitions(clSel.Org) Then
                        lk.AssignTransNodeToLink(af.SelectedLink)
                    End If
                End If

            Case AddFlow4Lib.UserActionConstants.afNodeCreation 'se estan insertando "nodes"
                If nd.CanHaveTransitions(af.SelectedNode) Then
                    lk.UpdateAllLinkLabels()
                ElseIf nd.IsATransition(af.SelectedNode) Then
                End If

            Case AddFlow4Lib.UserActionConstants.afNodeResizing
                If nd.CanHaveTransitions(af.SelectedNode) Then
                    lk.UpdateAllLinkLabels()
                End If

                'hacemos que nunca me tape una caja con la otra
                SendTopLittleNode()

            Case AddFlow4Lib.UserActionConstants.afLinkStretching
                lk.TidyExtraPoints(af.SelectedLink)
                lk.UpdateLinkLabel(af.SelectedLink)

            Case AddFlow4Lib.UserActionConstants.afSelection
                If nextNodeIs = tipoNextNodo.NEXT_NODO_IS_NOTHING Then
                    'desaparece el bloque insertado inicialmente
                    wasOk = False
                Else
                    'dibujamos un new objeto
                    newNode = af.Nodes.Add(Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(leftWnd) * 100 / af.xZoom + af.xScroll, Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsY(topWnd) * 100 / af.yZoom + af.yScroll, Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsX(widthWnd) * 100 / af.xZoom, Microsoft.VisualBasic.Compatibility.VB6.Support.PixelsToTwipsY(heightWnd) * 100 / af.yZoom)
                    Select Case nextNodeIs
                        Case tipoNextNodo.NEXT_NODO_IS_STATE
                            nd.SetAsState(newNode)
                        Case tipoNextNodo.NEXT_NODO_IS_PROCESS
                            nd.SetAsProcess(newNode)
                        Case tipoNextNodo.NEXT_NODO_IS_INIT
                            nd.SetAsInitialNode(newNode)
                        Case tipoNextNodo.NEXT_NODO_IS_INIT_H
                            nd.SetAsInitialNodeWithHistory(newNode)
                        Case tipoNextNodo.NEXT_NODO_IS_AND
                            nd.SetAsAnd(newNode)
                        Case tipoNextNodo.NEXT_NODO_IS_LABEL
                            nd.SetAsLabel(True, True, newNode)
                            newNode.Text = InputBox("Name", "Title", "?")
                        Case tipoNextNodo.NEXT_NODO_IS_REMARK
                            nd.SetAsRemark(newNode)
                    End Select
                    ' Assigning through the property rather than the field also unlocks the nodes,
                    ' since the setter calls UnlockNodes.
                    nextNode = tipoNextNodo.NEXT_NODO_IS_NOTHING
                End If

                'hacemos que nunca me tape una caja con la otra
                SendTopLittleNode()
        End Select

        ' Links can only be drawn from nodes that can have transitions. Non-logical nodes switch
        ' the control to text editing.
        If af.SelectedNode IsNot Nothing Then
            af.CanDrawLink() = nd.CanHaveTransitions(af.SelectedNode)
            af.CtlEditMode() = IIf(af.SelectedNode.Logical, AddFlow4Lib.EditModeConstants.afEditNone, AddFlow4Lib.EditModeConstants.afEditMouseClick)
        End If

        If wasOk Then
            ' This forces any enlarged node back to its normal size before the changed flag is
            ' set, so the stored graph never holds a hover-sized node.
            MouseMovePos(0, 0, True)
            af.SetChangedFlag(True)
            DoValidate()
        Else
            af.SetChangedFlag(False)
        End If

        'ya podemos atender a eventos
        af.Repaint = True
    End Sub

    Public Sub DblClick(ByRef lastMouseButton As Short)
        'no queremos atender a eventos generados a continuación
        af.Repaint = False

        ' The button value is a bitmask: 2 is the right button and 1 is the left. The right button
        ' is tested first when both are set.
        If (lastMouseButton And 2) <> 0 Then 'botón derecho
            If af.PointedNode IsNot Nothing Then
            ElseIf af.PointedLink IsNot Nothing Then
                'limpiamos los links
                If Not af.ReadOnly Then
                    CleanExtraPoints(af.SelectedLink)
                End If
            Else
                'dialog-shortcut para el estilo de links por defecto
                If Not af.ReadOnly Then af.DisplayPropertyPage(0)
            End If
        ElseIf (lastMouseButton And 1) <> 0 Then 'botón izquierdo
            If af.PointedNode IsNot Nothing Then
                If nd.IsAState(af.PointedNode) Then
                    frmPropState.DefInstance.Initialize(af.PointedNode, nd, rp, af.ReadOnly)
                ElseIf nd.IsAProcess(af.PointedNode) Then
                    frmPropProcess.DefInstance.Initialize(af.PointedNode, nd, rp, af.ReadOnly)
                ElseIf nd.IsALabel(af.PointedNode) Then
                    'limitamos la posibilidad de cambio de título en outlabels
                    If Not af.ReadOnly Then
                        ' Cancel gives an empty text, which keeps the name.
                        Dim sName As String = InputBox("Name", "Title", af.PointedNode.Text)
                        If Len(sName) Then af.PointedNode.Text = sName
                        Call DoValidate()
                    End If
                End If
            ElseIf af.PointedLink IsNot Nothing Then
                If lk.IsATransition(af.PointedLink) Then
                    frmPropTransition.DefInstance.Initialize(af.PointedLink, lk, rp, Not nd.IsAInitialNode(af.PointedLink.Org), af.ReadOnly)
                    lk.UpdateLinkLabel(af.PointedLink)
                End If
            Else
                frmPropGraph.DefInstance.Initialize(nd.GraphNode, nd, rp, af.ReadOnly, saveLoad.sFunctionName)
            End If
        End If

        'podemos de nuevo indicar que nos permita seleccionar cualquier objecto
        af.LogicalOnly = False
        af.LogicalOnly = True

        'ya podemos atender a eventos
        af.Repaint = True

        'almacenamos cambios
        undRed.StoreGraphChanges()
    End Sub

    Public Sub StoreChanges()
        undRed.StoreGraphChanges()
    End Sub

    '*******************************
    '* Recalculate index priority
    '*******************************
    Private Sub RefreshIndexAndPriorities()
        Dim nodo As AddFlow4Lib.afNode
        ' Indexes are renumbered before the loop so ShowData displays the new values.
        nd.NormalizeStateIndex()
        nd.NormalizeProcessIndex()
        For Each nodo In af.Nodes
            If nd.IsAState(nodo) Then
                nd.ShowData(nodo)
                lk.NormalizeTransitionPriority(nodo)
                lk.ShowAllTransitionDataOfANode(nodo)
            ElseIf nd.IsAProcess(nodo) Then
                nd.ShowDataProcess(nodo)
            Else
                'node can have links: or base-transitions or collapsed-links
                '...unfortunatly, when expanding an HSM last time, collapsed
                '...links lost their priority data
                If nd.CanHaveStartingTransitions(nodo) Then
                    lk.NormalizeTransitionPriority(nodo)
                    lk.ShowAllTransitionDataOfANode(nodo)
                End If
            End If
        Next nodo
    End Sub

    '**************************************************************************
    '**************************************************************************
    Public Sub PropGraph()
        frmPropGraph.DefInstance.Initialize(nd.GraphNode, nd, rp, af.ReadOnly, saveLoad.sFunctionName)
    End Sub

    '**************************************************************************
    '**************************************************************************
    Public Sub Undo()
        undRed.Undo()
    End Sub

    Public Sub Redo()
        undRed.Redo()
    End Sub

    Public Sub CleanUndoFiles()
        undRed.CleanUndoFiles()
    End Sub

    Public Function CanUndo() As Boolean
        CanUndo = undRed.CanUndo()
    End Function

    Public Function CanRedo() As Boolean
        CanRedo = undRed.CanRedo()
    End Function

    ''' <summary>
    ''' The undo/redo object is always told that command mode is off.
    ''' </summary>
    Private Sub undRed_ModeCommand(ByRef bModeCommand As Boolean) Handles undRed.ModeCommand
        bModeCommand = False
    End Sub

    Private Sub undRed_RefreshButtons() Handles undRed.RefreshButtons
        frm.RefreshButtonsForUndoRedo()
    End Sub
End Class
