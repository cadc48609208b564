' Classifies and configures the nodes of an AddFlow state diagram, and stores each node's text
' fields inside its Tag string. A node's kind is a set of bit flags in UserData: the Is/Can tests
' mask those bits, and the SetAs methods write them along with shape and colour. States and
' processes keep their fields between Chr(8)+letter delimiters in Tag, read by GetData and written
' by PutData through FindTokenPos. Diagram-wide fields use the same scheme on one hidden node.
' Initialize must supply the control before any method walks af.Nodes, and AssignGraphNode must
' run before GetDataGraph or PutDataGraph touch oGraphNode.
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class clsNode
    ''' <summary>
    ''' Diagram control set by Initialize; every method that walks af.Nodes or converts coordinates
    ''' needs it assigned first.
    ''' </summary>
    Private af As AxAddFlow4Lib.AxAddFlow

    'key for the hidden node that holds the graph information
    Private Const keyGraphNode As String = "g"

    ''' <summary>
    ''' First character of every field delimiter in a Tag; it is followed by a capital letter, where
    ''' A closes field 0, B closes field 1, and so on.
    ''' </summary>
    Private Const tokenBase As String = Chr(8)
    ''' <summary>
    ''' A Chr(8) inside stored data is written as this pair, and since € is never a delimiter letter
    ''' a stored value can never look like a field token. Example: "a"+Chr(8)+"b" is stored as
    ''' "a"+Chr(8)+"€b" and read back unchanged.
    ''' </summary>
    Private Const tokenSubst As String = Chr(8) + "€" 'substitute for tokenbase char in a string
    ''' <summary>
    ''' Hidden node holding the diagram-wide fields; it is Nothing until AssignGraphNode runs, and
    ''' InitADataGraph, GetDataGraph and PutDataGraph all read it.
    ''' </summary>
    Private oGraphNode As AddFlow4Lib.afNode


    ''' <summary>
    ''' Field positions in a state or process Tag. STA_INDEX and PRO_INDEX are both 0, so both kinds
    ''' keep their index in the first field; STA_MAX_NUM_DATA is the delimiter count (A to H),
    ''' giving fields 0 to 7.
    ''' </summary>
    Public Enum tipoParamEstado_Process
        STA_INDEX = 0
        PRO_INDEX = 0
        STA_NAME = 1
        STA_ACTIONS_MOORE = 2
        STA_ACTIONS_ENTRY = 3
        STA_ACTIONS_EXIT = 4
        STA_ACTIONS_ELSE = 5
        STA_GEN_FUNCTION_ISIN = 6
        STA_GEN_FUNCTION_GOTO = 7
        STA_MAX_NUM_DATA = 8
    End Enum

    ''' <summary>
    ''' Field positions in the hidden graph node's Tag; GRA_MAX_NUM_DATA gives nine delimiters, A to
    ''' I, for fields 0 to 8.
    ''' </summary>
    Public Enum tipoParamGraph
        GRA_SIGNATURE = 0
        GRA_PARAMETER = 1
        GRA_CONFIG = 2
        GRA_INIT_CODE = 3
        GRA_FUNCT_PRE_PROCESS = 4
        GRA_FUNCT_POS_PROCESS = 5
        GRA_TAIL_CODE = 6
        GRA_HEAD_CODE = 7
        GRA_DEFAULT_CODE = 8
        GRA_MAX_NUM_DATA = 9
    End Enum

    ''' <summary>
    ''' Bit flags kept in node.UserData, several at a time; e.g. an initial state is NOD_STATE +
    ''' NOD_INITIAL = 20 and adding NOD_HISTORY gives 52. Zero means the node is not typed yet,
    ''' which SetAsState and SetAsProcess use to decide whether to build fresh data.
    ''' </summary>
    Private Enum tipoNodo
        NOD_DIAGRAM = 1
        NOD_TEXT = 2
        NOD_STATE = 4
        NOD_TRANSITION = 8
        NOD_INITIAL = 16
        NOD_HISTORY = 32
        NOD_AND = 64
        NOD_OUT_LABEL = 128
        NOD_IN_LABEL = 256
        NOD_PROCESS = 512
    End Enum

    Public Sub Initialize(ByRef grafo As AxAddFlow4Lib.AxAddFlow)
        af = grafo
    End Sub

    ''' <summary>
    ''' Returns the hidden graph node as Object; Nothing before AssignGraphNode.
    ''' </summary>
    Public ReadOnly Property GraphNode() As Object
        Get
            GraphNode = oGraphNode         'devuelve nodo
        End Get
    End Property

    ''' <summary>
    ''' Each Is/Can test logs and returns False for a Nothing node; otherwise it masks UserData, and
    ''' a nonzero mask means at least one listed bit is set.
    ''' </summary>
    Public Function IsATransition(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsATransition: node Is Nothing")
        Else
            IsATransition = (node.UserData And tipoNodo.NOD_TRANSITION) <> 0
        End If
    End Function

    Public Function IsAState(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAState: node Is Nothing")
        Else
            IsAState = (node.UserData And tipoNodo.NOD_STATE) <> 0
        End If
    End Function

    Public Function IsAInitialState(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAInitialState: node Is Nothing")
        Else
            ' Both bits must be set, so a plain state (4) fails while 20 and 52 pass; the history
            ' bit is not looked at.
            IsAInitialState = (node.UserData And (tipoNodo.NOD_INITIAL + tipoNodo.NOD_STATE)) _
                          = (tipoNodo.NOD_INITIAL + tipoNodo.NOD_STATE)
        End If
    End Function

    Public Function IsAInitialStateWithHistory(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAInitialStateWithHistory: node Is Nothing")
        Else
            ' All three bits are required, so 52 passes and 20 fails.
            IsAInitialStateWithHistory = (node.UserData And (tipoNodo.NOD_HISTORY + tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL)) _
                                     = (tipoNodo.NOD_HISTORY + tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL)
        End If
    End Function

    Public Function IsAProcess(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAProcess: node Is Nothing")
        Else
            IsAProcess = (node.UserData And tipoNodo.NOD_PROCESS) <> 0
        End If
    End Function

    Public Function IsAStateOrProcess(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAStateOrProcess: node Is Nothing")
        Else
            ' True if either bit is present, e.g. for 4 or 512.
            IsAStateOrProcess = (node.UserData And (tipoNodo.NOD_PROCESS + tipoNodo.NOD_STATE)) <> 0
        End If
    End Function


    Public Function IsAInitialNode(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAInitialNode: node Is Nothing")
        Else
            ' Pseudo-node test: INITIAL set and STATE clear, so 16 and 48 (with history) pass
            ' while an initial state (20) does not.
            IsAInitialNode = (node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL)) _
                          = tipoNodo.NOD_INITIAL       ' Initial Node
        End If
    End Function

    Public Function IsAInitialNodeWithHistory(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAInitialNodeWithHistory: node Is Nothing")
        Else
            ' Requires INITIAL and HISTORY with STATE clear: 48 passes, 16 and 52 do not.
            IsAInitialNodeWithHistory = (node.UserData And (tipoNodo.NOD_HISTORY + tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL)) _
                                     = (tipoNodo.NOD_INITIAL + tipoNodo.NOD_HISTORY)       ' Initial Node with history
        End If
    End Function

    Public Function IsAInitialNodeWithoutHistory(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAInitialNodeWithoutHistory: node Is Nothing")
        Else
            ' Requires INITIAL with both STATE and HISTORY clear: 16 passes, 48 and 20 do not.
            IsAInitialNodeWithoutHistory = (node.UserData And (tipoNodo.NOD_HISTORY + tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL)) _
                                        = tipoNodo.NOD_INITIAL       ' Initial Node without history
        End If
    End Function

    Public Function IsARemark(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsARemark: node Is Nothing")
        Else
            IsARemark = (node.UserData And tipoNodo.NOD_TEXT) <> 0
        End If
    End Function

    Public Function IsAnAnd(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAnAnd: node Is Nothing")
        Else
            IsAnAnd = (node.UserData And tipoNodo.NOD_AND) <> 0
        End If
    End Function

    Public Function IsALabel(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsALabel: node Is Nothing")
        Else
            ' An undetermined label carries both bits (384), so it passes this test as well as
            ' IsAnInLabel and IsAnOutLabel.
            IsALabel = (node.UserData And (tipoNodo.NOD_IN_LABEL Or tipoNodo.NOD_OUT_LABEL)) <> 0
        End If
    End Function

    Public Function IsAnInLabel(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAnInLabel: node Is Nothing")
        Else
            IsAnInLabel = (node.UserData And tipoNodo.NOD_IN_LABEL) <> 0
        End If
    End Function

    Public Function IsAnOutLabel(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAnOutLabel: node Is Nothing")
        Else
            IsAnOutLabel = (node.UserData And tipoNodo.NOD_OUT_LABEL) <> 0
        End If
    End Function

    Public Function IsADominionNode(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsADominionNode: node Is Nothing")
        Else
            ' Transitions (8), remarks (2) and the diagram node (1) carry none of these bits and
            ' return False.
            IsADominionNode = (node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL + tipoNodo.NOD_AND + tipoNodo.NOD_OUT_LABEL + tipoNodo.NOD_IN_LABEL + tipoNodo.NOD_PROCESS)) <> 0
        End If
    End Function

    Public Function CanHaveTransitions(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("CanHaveTransitions: node Is Nothing")
        Else
            ' Same mask as IsADominionNode minus NOD_PROCESS, so a node flagged only as a process
            ' returns False.
            CanHaveTransitions = (node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL + tipoNodo.NOD_AND + tipoNodo.NOD_OUT_LABEL + tipoNodo.NOD_IN_LABEL)) <> 0
        End If
    End Function

    Public Function CanHaveArrivingTransitions(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("CanHaveArrivingTransitions: node Is Nothing")
        Else
            ' Allowed targets are states, ANDs and out labels; initial pseudo-nodes and pure in
            ' labels return False.
            CanHaveArrivingTransitions = (node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_AND + tipoNodo.NOD_OUT_LABEL)) <> 0
        End If
    End Function


    Public Function CanHaveStartingTransitions(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("CanHaveStartingTransitions: node Is Nothing")
        Else
            ' Allowed sources are states, ANDs, initial nodes and in labels; a pure out label
            ' returns False.
            CanHaveStartingTransitions = (node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_AND + tipoNodo.NOD_INITIAL + tipoNodo.NOD_IN_LABEL)) <> 0
        End If
    End Function

    Public Function IsAnSmallNode(ByRef node As AddFlow4Lib.afNode) As Boolean

        If node Is Nothing Then
            Logout("IsAnSmallNode: node Is Nothing")
        Else
            ' Needs an AND or INITIAL bit and no state or label bit: a pseudo initial node (16) or
            ' a plain AND (64) passes, while an initial state (20) or a state marked as virtual
            ' AND (68) does not.
            IsAnSmallNode = ((node.UserData And (tipoNodo.NOD_AND + tipoNodo.NOD_INITIAL)) > 0) _
                          And ((node.UserData And (tipoNodo.NOD_STATE + tipoNodo.NOD_IN_LABEL + tipoNodo.NOD_OUT_LABEL)) = 0)
        End If
    End Function


    ''' <summary>
    ''' Counts incoming links whose origin passes IsAInitialNode, with or without history; returns 0
    ''' for Nothing.
    ''' </summary>
    Public Function NumInitsLinkedToNode(ByRef node As AddFlow4Lib.afNode) As Integer
        Dim arc As AddFlow4Lib.afLink

        If node Is Nothing Then
            Logout("NumInitsLinkedToNode: node Is Nothing")
        Else
            For Each arc In node.InLinks
                If IsAInitialNode(arc.Org) Then
                    NumInitsLinkedToNode = NumInitsLinkedToNode + 1
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' Returns the first such incoming link in InLinks order, or Nothing when there is none or node
    ''' is Nothing; NumInitsLinkedToNode tells whether there are more.
    ''' </summary>
    Public Function GiveMeInitLinkedToNode(ByRef node As AddFlow4Lib.afNode) As AddFlow4Lib.afLink
        Dim arc As AddFlow4Lib.afLink

        If node Is Nothing Then
            Logout("GiveMeInitLinkedToNode: node Is Nothing")
        Else
            For Each arc In node.InLinks
                If IsAInitialNode(arc.Org) Then
                    GiveMeInitLinkedToNode = arc
                    Exit Function
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' A fresh node (UserData 0) gets Tag fields, an index, a name and a caption; an already typed
    ''' node only has its flags replaced and keeps its Tag, so an initial state turned back into a
    ''' state keeps its name.
    ''' </summary>
    Public Sub SetAsState(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsState: node Is Nothing")
        Else
            If node.UserData = 0 Then
                ' The flag is set before the index and name are computed; both helpers skip this
                ' node by reference, so its own still-empty fields do not affect the result.
                node.UserData = tipoNodo.NOD_STATE
                InitADataState(node)
                ' Index is the highest existing state index plus one; with states at 1 and 4 this
                ' node gets "5".
                PutData(GiveMeANewStateIndex(node), tipoParamEstado_Process.STA_INDEX, node) 'STA_INDEX
                PutData(GiveMeANewStateName(node), tipoParamEstado_Process.STA_NAME, node)
                LimitMinNodesize(node)
                ShowData(node)
            Else
                node.UserData = tipoNodo.NOD_STATE
            End If
        End If
    End Sub

    Public Sub SetAsInitialState(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsInitialState: node Is Nothing")
        Else
            ' Only the flags change, so the node keeps whatever Tag, name and shape it already
            ' had.
            node.UserData = tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL
        End If
    End Sub

    Public Sub SetAsInitialStateWithHistory(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsInitialStateWithHistory: node Is Nothing")
        Else
            node.UserData = tipoNodo.NOD_STATE + tipoNodo.NOD_INITIAL + tipoNodo.NOD_HISTORY
        End If
    End Sub

    Public Sub SetAsProcess(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsProcess: node Is Nothing")
        Else
            ' Same fresh-versus-retyped split as SetAsState; a process gets an index but no name.
            If node.UserData = 0 Then
                node.UserData = tipoNodo.NOD_PROCESS
                InitAProcessState(node)
                ' Process indices are counted separately from state indices, so a process and a
                ' state can both hold 1.
                PutData(GiveMeANewProcessIndex(node), tipoParamEstado_Process.STA_INDEX, node) 'STA_INDEX        
                With node
                    .Alignment = AddFlow4Lib.AlignmentConstants.afRightJustifyTOP

                    .Shape = AddFlow4Lib.ShapeConstants.afAlternateProcess
                    .DrawColor = PROCESS_NODE_DRAW_COLOR      'value of pink
                    .DrawWidth = 0
                    .Transparent = True
                    .DrawStyle = AddFlow4Lib.DrawStyleConstants.afDot

                End With
                LimitMinNodesize(node)
                ' A process caption is just "#" plus its index.
                ShowDataProcess(node)
            Else
                node.UserData = tipoNodo.NOD_PROCESS
            End If
        End If
    End Sub

    Public Sub SetAsInitialNode(ByRef node As AddFlow4Lib.afNode)
        If node Is Nothing Then
            Logout("SetAsInitialNode: node Is Nothing")
        Else
            With node
                ' Assigned rather than ORed, so every earlier flag is dropped.
                .UserData = tipoNodo.NOD_INITIAL
                .Shape = AddFlow4Lib.ShapeConstants.afConnector 'valor contants de bola
                ' Fixed square size with Sizeable False keeps the pseudo-node small; it is not
                ' passed through LimitMinNodesize.
                .Width = SMALL_NODE_W_H
                .Height = SMALL_NODE_W_H
                .DrawColor = INIT_NODE_DRAW_COLOR       'value of red
                .DrawWidth = 0
                .Transparent = False
                .Sizeable = False
            End With
        End If
    End Sub

    Public Sub SetAsInitialNodeWithHistory(ByRef node As AddFlow4Lib.afNode)
        If node Is Nothing Then
            Logout("SetAsInitialNodeWithHistory: node Is Nothing")
        Else
            With node
                .UserData = tipoNodo.NOD_INITIAL + tipoNodo.NOD_HISTORY
                .Shape = AddFlow4Lib.ShapeConstants.afConnector 'valor contants de bola 
                ' The VB6 compatibility helpers return a new font object, which is assigned back
                ' to the node.
                .Font = CObj(VB6.FontChangeName(CObj(.Font), "Arial"))
                .Font = CObj(VB6.FontChangeSize(CObj(.Font), 7))
                .Text = "H"
                .Width = SMALL_NODE_W_H
                .Height = SMALL_NODE_W_H
                .DrawColor = INIT_NODE_DRAW_COLOR       'value of red
                .DrawWidth = 0
                .Alignment = AddFlow4Lib.AlignmentConstants.afCenterMIDDLE
                .Transparent = False
                .Sizeable = False
            End With
        End If
    End Sub

    Public Sub SetAsTransition(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsTransition: node Is Nothing")
        Else
            With node
                ' Only flags and appearance are set; no Tag fields are created for a transition.
                .UserData = tipoNodo.NOD_TRANSITION
                .AutoSize = AddFlow4Lib.AutoSizeConstants.afAdjustNodeSizetoText
                .DrawStyle = AddFlow4Lib.DrawStyleConstants.afSolid
                .DrawColor = TRANSITION_NODE_DRAW_COLOR       'value of gray
                .ForeColor = TRANSITION_NODE_FORE_COLOR
                .Shape = AddFlow4Lib.ShapeConstants.afRectangle
                .Transparent = False
                .Selectable = False
                .Logical = False
            End With
        End If
    End Sub

    Public Sub SetAsLabel(ByRef IsInLabel As Boolean, ByRef IsOutLabel As Boolean, ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsLabel: node Is Nothing")
        Else
            With node
                ' Both true gives an undetermined label (384); if both are false, UserData and
                ' FillColor keep their old values and only the shared appearance below is applied.
                If IsInLabel Then
                    If IsOutLabel Then
                        .UserData = tipoNodo.NOD_IN_LABEL Or tipoNodo.NOD_OUT_LABEL
                        'value of yellow/green
                        .FillColor = LABEL_UNDET_NODE_FILL_COLOR
                    Else
                        .UserData = tipoNodo.NOD_IN_LABEL
                        'value of yellow
                        .FillColor = LABEL_IN_NODE_FILL_COLOR
                    End If
                ElseIf IsOutLabel Then
                    .UserData = tipoNodo.NOD_OUT_LABEL
                    'value of green
                    .FillColor = LABEL_OUT_NODE_FILL_COLOR
                End If
                .Shape = AddFlow4Lib.ShapeConstants.afRectangle
                .DrawColor = LABEL_NODE_DRAW_COLOR   'valor de gris
                .Transparent = False
                .DrawWidth = 0
                .AutoSize = AddFlow4Lib.AutoSizeConstants.afAdjustNodeSizetoText

            End With
            ' Runs after the common settings and only raises width and height that fall below the
            ' minimums.
            LimitMinNodesize(node)
        End If
    End Sub

    Public Sub SetAsRemark(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsRemark: node Is Nothing")
        Else
            With node
                .UserData = tipoNodo.NOD_TEXT
                .Shape = AddFlow4Lib.ShapeConstants.afRectangle
                .DrawColor = REMARK_NODE_DRAW_COLOR      'value of green 
                .DrawWidth = 0
                .Logical = False         ' si se desea que sea logitic o no
                ' Remarks are edited by mouse click and get no Tag fields.
                .EditMode = AddFlow4Lib.EditModeConstants.afEditMouseClick
            End With
            LimitMinNodesize(node)
        End If
    End Sub

    Public Sub SetAsAnd(ByRef node As AddFlow4Lib.afNode)
        If node Is Nothing Then
            Logout("SetAsAnd: node Is Nothing")
        Else
            With node
                ' A real AND replaces all flags, whereas SetAsVirtualAnd adds the AND bit to
                ' whatever the node already is.
                .UserData = tipoNodo.NOD_AND
                .Shape = AddFlow4Lib.ShapeConstants.afSummingJunction  'valor  constants de Estrella
                .Width = SMALL_NODE_W_H
                .Height = SMALL_NODE_W_H
                .DrawColor = AND_NODE_DRAW_COLOR
                .Transparent = False
                .DrawWidth = 0
                .Sizeable = False
            End With
        End If
    End Sub

    Public Sub SetAsVirtualAnd(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("SetAsTempAnd: node Is Nothing")
        Else
            With node
                ' ORing keeps the existing type: a state (4) becomes 68 and passes both IsAState
                ' and IsAnAnd until RemoveVirtualAnd clears the bit.
                .UserData = .UserData Or tipoNodo.NOD_AND
            End With
        End If
    End Sub

    Public Sub RemoveVirtualAnd(ByRef node As AddFlow4Lib.afNode)

        If node Is Nothing Then
            Logout("RemoveVirtualAnd: node Is Nothing")
        Else
            With node
                ' Clears only bit 64; a node typed by SetAsAnd loses its only flag and drops to 0.
                .UserData = .UserData And Not tipoNodo.NOD_AND
            End With
        End If
    End Sub

    ''' <summary>
    ''' Builds a Tag holding only delimiters: field 0 sits before the A delimiter and field n lies
    ''' between the n-th and (n+1)-th letters.
    ''' </summary>
    Private Sub InitADataState(ByRef node As AddFlow4Lib.afNode)
        Dim i As Integer
        Dim txt As String

        ' An existing Tag is left untouched; a fresh one gets tokens A to H with all fields empty.
        If Len(node.Tag) > 0 Then
            Logout("InitADataState: No esta vacío")
        Else
            ' Chr(i + 64) maps 1..8 to A..H, the same letters FindTokenPos computes from a field
            ' position.
            For i = 1 To tipoParamEstado_Process.STA_MAX_NUM_DATA
                txt += tokenBase + Chr(i + 64)
            Next
            node.Tag = txt
        End If
    End Sub

    ''' <summary>
    ''' Processes share the state layout; ShowDataProcess reads only field 0.
    ''' </summary>
    Private Sub InitAProcessState(ByRef node As AddFlow4Lib.afNode)
        InitADataState(node)
    End Sub


    ''' <summary>
    ''' Lays out the nine graph delimiters on a new hidden node and marks it NOD_DIAGRAM; an
    ''' existing Tag is kept, so fields already stored on the node stay intact.
    ''' </summary>
    Private Sub InitADataGraph()
        Dim i As Integer
        Dim txt As String

        ' A non-empty Tag is not rebuilt; the current signature is only logged.
        If Len(oGraphNode.Tag) Then
            Logout("InitADataGraph: already created (" + GetDataGraph(tipoParamGraph.GRA_SIGNATURE) + ")")
        Else
            For i = 1 To tipoParamGraph.GRA_MAX_NUM_DATA
                txt += tokenBase + Chr(i + 64)
            Next
            oGraphNode.Tag = txt
            oGraphNode.UserData = tipoNodo.NOD_DIAGRAM
        End If
        ' The signature field is rewritten in both branches, so after this call it holds
        ' FORMAT_SIGNATURE.
        PutDataGraph(FORMAT_SIGNATURE, tipoParamGraph.GRA_SIGNATURE)
    End Sub

    ''' <summary>
    ''' Appends each missing delimiter to the end of the Tag and leaves those already present where
    ''' they are, so a Tag with fewer delimiters than maxToken gains the extra trailing ones.
    ''' </summary>
    Private Sub AddTokens(ByRef node As AddFlow4Lib.afNode, ByRef maxToken As Integer)
        Dim i As Integer
        Dim token As String

        For i = 1 To maxToken
            token = tokenBase + Chr(i + 64)

            If InStr(node.Tag, token) = 0 Then
                node.Tag += token
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns one field's text, or an empty string if its delimiters cannot be found even after
    ''' FindTokenPos adds missing ones. Example: with Tag "5"+Chr(8)+"AState_1"+Chr(8)+"B…",
    ''' position 1 gives i = 4, f = 11 and the seven characters "State_1".
    ''' </summary>
    Public Function GetData(ByRef posicion As tipoParamEstado_Process, ByRef node As AddFlow4Lib.afNode) As String
        Dim i As Integer, f As Integer
        Dim txt As String

        If FindTokenPos(i, f, posicion, node, tipoParamEstado_Process.STA_MAX_NUM_DATA) Then
            ' f is where the closing delimiter starts, so f - i is the field length and may be 0.
            txt = Mid(node.Tag, i, f - i)
            i = 1
            Do
                'reposiciona a la ultima posicion de búsqueda
                i = InStr(i, txt, tokenSubst)
                If (i = 0) Then Exit Do
                'sustituyo el string con el substitutivo por el string simple
                txt = Left(txt, i) + Mid(txt, i + 2)
                i += 1
            Loop
        Else
            Logout("GetData: Token not found")
        End If
        GetData = txt
    End Function

    ''' <summary>
    ''' Same decoding as GetData but always on oGraphNode, adding up to nine delimiters when some
    ''' are missing.
    ''' </summary>
    Public Function GetDataGraph(ByRef posicion As tipoParamGraph) As String
        Dim i As Integer, f As Integer
        Dim txt As String

        If FindTokenPos(i, f, posicion, oGraphNode, tipoParamGraph.GRA_MAX_NUM_DATA) Then
            txt = Mid(oGraphNode.Tag, i, f - i)
            i = 1
            Do
                'reposiciona a la ultima posicion de búsqueda
                i = InStr(i, txt, tokenSubst)
                If (i = 0) Then Exit Do
                'sustituyo el string con el substitutivo por el string simple
                txt = Left(txt, i) + Mid(txt, i + 2)
                i += 1
            Loop
        Else
            Logout("GetDataGraph: Valid token not found")
        End If
        GetDataGraph = txt
    End Function

    ''' <summary>
    ''' Escapes each Chr(8) in data, then replaces everything between the field's delimiters with it
    ''' while keeping the closing delimiter; data is ByVal, so the caller's string is not changed by
    ''' the escaping.
    ''' </summary>
    Public Sub PutData(ByVal data As String, ByRef posicion As tipoParamEstado_Process, ByRef node As AddFlow4Lib.afNode)
        Dim i As Integer, f As Integer
        Dim k As Integer

        If FindTokenPos(i, f, posicion, node, tipoParamEstado_Process.STA_MAX_NUM_DATA) Then
            k = 1
            Do
                'reposiciona a la ultima posicion de búsqueda
                k = InStr(k, data, tokenBase)
                If (k = 0) Then Exit Do
                'sustituyo el string simple por el string con el sustituto
                data = Left(data, k - 1) + tokenSubst + Mid(data, k + 1)
                k += 2
            Loop
            'y luego lo remplazo
            node.Tag = Left(node.Tag, i - 1) + data + Mid(node.Tag, f)
        Else
            Logout("PutData: Valid token not found")
        End If
    End Sub

    ''' <summary>
    ''' Graph counterpart of PutData, writing into oGraphNode's Tag.
    ''' </summary>
    Public Sub PutDataGraph(ByVal data As String, ByRef posicion As tipoParamGraph)
        Dim i As Integer, f As Integer
        Dim k As Integer

        If FindTokenPos(i, f, posicion, oGraphNode, tipoParamGraph.GRA_MAX_NUM_DATA) Then
            k = 1
            Do
                'reposiciona a la ultima posicion de búsqueda
                k = InStr(k, data, tokenBase)
                If (k = 0) Then Exit Do
                'sustituyo el string simple por el string con el sustituto
                data = Left(data, k - 1) + tokenSubst + Mid(data, k + 1)
                k += 2
            Loop
            'y luego lo remplazo
            oGraphNode.Tag = Left(oGraphNode.Tag, i - 1) + data + Mid(oGraphNode.Tag, f)
        Else
            Logout("PutDataGraph: Valid token not found")
        End If
    End Sub

    ''' <summary>
    ''' Sets i to the first character of field posicion and f to the start of its closing delimiter,
    ''' both 1-based for Mid and Left. Field 0 starts at 1; any other field starts right after
    ''' Chr(8)+Chr(posicion+64), and every field ends at Chr(8)+Chr(posicion+65).
    ''' </summary>
    Private Function FindTokenPos(ByRef i As Integer, ByRef f As Integer,
                                  ByRef posicion As Integer, ByRef node As AddFlow4Lib.afNode, Optional ByRef maxNodes As Integer = 0) As Boolean
        Dim token As String

        FindTokenPos = False

        'Busca la posición de la etiqueta correspondiente a <posicion>, 
        'si no hay ninguna etiqueta almacena las etiquetas que faltan 
        'hasta numero <maxNodes> y llama recursivamente

        'si se pasa una posicion de etiqueta inválida
        If (0 <= posicion) Then
            ' Example: position 2 starts after Chr(8)+"B" and ends at Chr(8)+"C".
            If posicion <> 0 Then
                'calculo code
                token = tokenBase + Chr(posicion + 64)
                'calculo position
                i = InStr(node.Tag, token)
                If i <> 0 Then
                    '... continuo inmediatamente despue del símbolo
                    i = i + Len(token)
                End If
            Else
                i = 1
            End If
            ' i is 0 here only when the opening delimiter was not found.
            If i <> 0 Then
                'calculo code
                token = tokenBase + Chr(posicion + 65)
                'calculo position
                f = InStr(i, node.Tag, token)
                ' InStr returns 0 when nothing is found, and a match searched from i cannot lie
                ' before i, so this only tests that the closing delimiter exists.
                If f >= i Then
                    FindTokenPos = True
                Else
                    Logout("FindTokenPos: Falta Token final")
                End If
            Else
                Logout("FindTokenPos: Falta Token inicial")
            End If
        End If
        If Not FindTokenPos Then
            ' At most one retry: the recursive call passes no maxNodes, so if delimiters are still
            ' missing it logs and returns False instead of recursing again. A negative position
            ' also ends up here.
            If maxNodes Then
                ' Si hay un error agrego tokens (sirve para datos que no están inicializados)
                AddTokens(node, maxNodes)
                'y llamo recursivamente
                FindTokenPos = FindTokenPos(i, f, posicion, node)
            Else
                Logout("FindTokenPos: No valid token")
            End If
        End If
    End Function

    ''' <summary>
    ''' Builds the visible state caption: the name between dots, then each non-empty action section
    ''' passed through FiterAndMakeTxtState. The two function fields are not shown.
    ''' </summary>
    Public Sub ShowData(ByRef node As AddFlow4Lib.afNode)
        Dim txt As String = "·" + GetData(tipoParamEstado_Process.STA_NAME, node) + "·" + vbCrLf
        Dim txtActionsEntry As String = GetData(tipoParamEstado_Process.STA_ACTIONS_ENTRY, node)
        Dim txtActionsDuring As String = GetData(tipoParamEstado_Process.STA_ACTIONS_MOORE, node)
        Dim txtActionsElse As String = GetData(tipoParamEstado_Process.STA_ACTIONS_ELSE, node)
        Dim txtActionsExit As String = GetData(tipoParamEstado_Process.STA_ACTIONS_EXIT, node)

        ' "#during:" is written only when entry actions come before during actions; with no entry
        ' actions, during actions follow the name without a header.
        If Len(txtActionsEntry) Then
            txt = txt + "#entry:" + vbCrLf
            txt = txt + FiterAndMakeTxtState(txtActionsEntry, 1)
            If txtActionsDuring > "" Then
                txt = txt + "#during:" + vbCrLf
            End If
        End If

        If Len(txtActionsDuring) Then txt = txt + FiterAndMakeTxtState(txtActionsDuring, 1)

        If Len(txtActionsElse) Then
            txt = txt + "#else:" + vbCrLf
            txt = txt + FiterAndMakeTxtState(txtActionsElse, 1)
        End If

        If Len(txtActionsExit) Then
            txt = txt + "#exit:" + vbCrLf
            txt = txt + FiterAndMakeTxtState(txtActionsExit, 1)
        End If
        ' Replaces the whole caption each time.
        node.Text = txt
    End Sub

    Public Sub ShowDataProcess(ByRef node As AddFlow4Lib.afNode)
        node.Text = "#" + GetData(tipoParamEstado_Process.STA_INDEX, node)
    End Sub

    ''' <summary>
    ''' Refreshes the "#index" caption of every process, as needed after renumbering.
    ''' </summary>
    Public Sub ShowAllProcess()
        For Each node As AddFlow4Lib.afNode In af.Nodes
            If IsAProcess(node) Then ShowDataProcess(node)
        Next
    End Sub

    ''' <summary>
    ''' For an out label, returns the first in label in af.Nodes order whose Text equals its own;
    ''' for any other node, or when no text matches, returns Nothing.
    ''' </summary>
    Public Function GetLabelConection(ByRef nodeOutLabel As AddFlow4Lib.afNode) As AddFlow4Lib.afNode
        Dim nodeInLabel As AddFlow4Lib.afNode


        If nodeOutLabel.UserData And tipoNodo.NOD_OUT_LABEL Then
            For Each nodeInLabel In af.Nodes
                ' = binds tighter than And and AndAlso, so this reads as (in-label bit set)
                ' AndAlso (texts equal).
                If nodeInLabel.UserData And tipoNodo.NOD_IN_LABEL _
                        AndAlso nodeInLabel.Text = nodeOutLabel.Text Then
                    GetLabelConection = nodeInLabel
                    Exit Function
                End If
            Next
        End If

        GetLabelConection = Nothing
    End Function

    ''' <summary>
    ''' Only grows a node to at least MIN_NODE_WIDTH by MIN_NODE_HEIGHT; larger nodes are left
    ''' unchanged.
    ''' </summary>
    Private Sub LimitMinNodesize(ByRef node As AddFlow4Lib.afNode)
        With node
            If .Width < MIN_NODE_WIDTH Then .Width = MIN_NODE_WIDTH
            If .height < MIN_NODE_HEIGHT Then .height = MIN_NODE_HEIGHT
        End With
    End Sub

    ''' <summary>
    ''' Converts a click in pixels to diagram coordinates: pixels to twips, divided by the zoom
    ''' percent, plus the scroll offset. Example: at 15 twips per pixel, x = 10 gives 150 twips,
    ''' which is 75 at xZoom 200, and then xScroll is added.
    ''' </summary>
    Public Function GetNodeAtCoord(ByRef phX As Single, ByRef phY As Single) As AddFlow4Lib.afNode

        With af 'Gets the underlying node at the point I clicked            
            GetNodeAtCoord = .GetNodeAtPoint(VB6.PixelsToTwipsX(phX) * 100 / .xZoom + .xScroll,
                                             VB6.PixelsToTwipsY(phY) * 100 / .yZoom + .yScroll)
        End With

    End Function

    ''' <summary>
    ''' Compares names case-insensitively against other states only, not processes; node itself is
    ''' skipped so a state never conflicts with its own name. True means no other state uses the
    ''' name.
    ''' </summary>
    Public Function ThisStateNameNotExist(ByRef name As String, ByRef node As AddFlow4Lib.afNode) As Boolean

        For Each lnode As AddFlow4Lib.afNode In af.Nodes
            If IsAState(lnode) AndAlso lnode IsNot node Then
                If UCase(name) = UCase(GetData(tipoParamEstado_Process.STA_NAME, lnode)) Then
                    ThisStateNameNotExist = False
                    Exit Function
                End If
            End If
        Next

        ThisStateNameNotExist = True
    End Function

    ''' <summary>
    ''' Tries State_1, State_2, … and returns the first name no other state uses; with State_1 and
    ''' State_2 taken it returns State_3.
    ''' </summary>
    Private Function GiveMeANewStateName(ByRef node As AddFlow4Lib.afNode) As String
        Dim sec As Integer
        Dim proposed As String

        Do
            sec += 1
            proposed = "State_" + VB6.Format(sec)
        Loop Until ThisStateNameNotExist(proposed, node)

        GiveMeANewStateName = proposed
    End Function

    'optional creating New node
    Private Function GiveMeANewStateIndex(Optional ByRef newNode As AddFlow4Lib.afNode = Nothing) As String
        ' Highest index among the other states plus one; Val turns a non-numeric index into 0, so
        ' a diagram with no states yields "1".
        Dim maxIndex As Integer = 0
        Dim iIndexState As Integer

        For Each lnode As AddFlow4Lib.afNode In af.Nodes
            If IsAState(lnode) AndAlso lnode IsNot newNode Then
                iIndexState = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, lnode)))
                If iIndexState > maxIndex Then maxIndex = iIndexState
            End If
        Next

        GiveMeANewStateIndex = VB6.Format(maxIndex + 1)
    End Function

    ''' <summary>
    ''' Renumbers all states 1..n in the order of their current indices by repeatedly picking the
    ''' smallest still-Marked state, and it overwrites the Marked flag of every node. When
    ''' nodeToInsert is given, it wins a tie on its index, so it takes that slot and the nodes after
    ''' it shift up.
    ''' </summary>
    Public Sub NormalizeStateIndex(Optional ByRef nodeToInsert As AddFlow4Lib.afNode = Nothing)
        Dim iIndex As Integer
        Dim min As Integer
        Dim minNode As AddFlow4Lib.afNode
        Dim iStateIndexInsert As Integer
        Dim sec As Integer

        If nodeToInsert Is Nothing Then
            ' MaxValue is also the loop's "none left" value, so with no node to insert no tie is
            ' ever resolved.
            iStateIndexInsert = Integer.MaxValue
        Else
            iStateIndexInsert = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, nodeToInsert)))
        End If

        'Marked all states
        For Each node As AddFlow4Lib.afNode In af.Nodes
            ' Assigned rather than only set, so non-states are cleared and old marks cannot enter
            ' the loop.
            node.Marked = IsAState(node)
        Next

        Do
            min = Integer.MaxValue
            'get node < min
            For Each node As AddFlow4Lib.afNode In af.Nodes
                If node.Marked Then
                    iIndex = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, node)))
                    ' Strict < keeps the first node in af.Nodes order among equal indices.
                    If iIndex < min Then
                        min = iIndex 'get the minimum index
                        minNode = node
                    End If
                End If
            Next
            If min = Integer.MaxValue Then Exit Sub
            ' Example: states at 1, 2, 3 and nodeToInsert with index 2. Pass one numbers the 1,
            ' pass two sees min 2 and gives nodeToInsert 2, pass three gives the old 2 the number
            ' 3, and the old 3 becomes 4. Resetting iStateIndexInsert lets the second node with
            ' index 2 be numbered normally.
            If min = iStateIndexInsert Then
                minNode = nodeToInsert
                iStateIndexInsert = Integer.MaxValue 'make it uniq
            End If

            sec += 1
            PutData(LTrim(CStr(sec)), tipoParamEstado_Process.STA_INDEX, minNode)
            ' Unmarking drops the node from later passes, so the loop makes one pass per state
            ' plus a final empty pass.
            minNode.Marked = False
        Loop

    End Sub

    'optional creating New node
    Private Function GiveMeANewProcessIndex(Optional ByRef newNode As AddFlow4Lib.afNode = Nothing) As String
        ' Highest index among the other processes plus one, counted apart from states.
        Dim maxIndex As Integer = 0
        Dim iIndexProcess As Integer

        For Each lnode As AddFlow4Lib.afNode In af.Nodes
            If IsAProcess(lnode) AndAlso lnode IsNot newNode Then
                iIndexProcess = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, lnode)))
                If iIndexProcess > maxIndex Then maxIndex = iIndexProcess
            End If
        Next

        GiveMeANewProcessIndex = VB6.Format(maxIndex + 1)
    End Function

    ''' <summary>
    ''' Same renumbering and tie rule as NormalizeStateIndex, applied to processes.
    ''' </summary>
    Public Sub NormalizeProcessIndex(Optional ByRef nodeToInsert As AddFlow4Lib.afNode = Nothing)
        Dim iIndex As Integer
        Dim min As Integer
        Dim minNode As AddFlow4Lib.afNode
        Dim iIndexProcessInsert As Integer
        Dim sec As Integer

        If nodeToInsert Is Nothing Then
            iIndexProcessInsert = Integer.MaxValue
        Else
            iIndexProcessInsert = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, nodeToInsert)))
        End If

        'Marked all process
        For Each node As AddFlow4Lib.afNode In af.Nodes
            node.Marked = IsAProcess(node)
        Next

        Do
            min = Integer.MaxValue
            'get node < min
            For Each node As AddFlow4Lib.afNode In af.Nodes
                If node.Marked Then
                    iIndex = CInt(Val(GetData(tipoParamEstado_Process.STA_INDEX, node)))
                    If iIndex < min Then
                        min = iIndex 'get the minimum index
                        minNode = node
                    End If
                End If
            Next
            ' Exit Do rather than Exit Sub, so the caption refresh below still runs.
            If min = Integer.MaxValue Then Exit Do
            If min = iIndexProcessInsert Then
                minNode = nodeToInsert
                iIndexProcessInsert = Integer.MaxValue 'make it uniq
            End If

            sec += 1
            PutData(LTrim(CStr(sec)), tipoParamEstado_Process.STA_INDEX, minNode)
            minNode.Marked = False
        Loop

        ' Needed because process captions show the index; state captions show names, so
        ' NormalizeStateIndex has no such step.
        ShowAllProcess() 'To show the new index of all process

    End Sub


    ''' <summary>
    ''' Finds or creates the hidden node keyed "g" that holds the diagram fields, then prepares its
    ''' Tag; it has to run before any GetDataGraph or PutDataGraph call.
    ''' </summary>
    Public Sub AssignGraphNode()
        If af.Nodes.Count Then              'If Some Node

            On Error Resume Next

            oGraphNode = af.Nodes.Item(keyGraphNode)

            If Err.Number Then                              'If it fails, try to add
                ' Errors 1002 and 1003 from the lookup are taken as the cue to create the node;
                ' any other error number is raised again once Resume Next is switched off.
                If Not (Err.Number = 1002) And Not (Err.Number = 1003) Then
                    ' On Error GoTo 0 clears Err, so its number is kept first.
                    Dim errNumber As Integer = Err.Number
                    On Error GoTo 0
                    Error errNumber
                Else
                    On Error GoTo 0
                    ' Created as a 1 by 1 node at (1, 1) and hidden below.
                    oGraphNode = af.Nodes.Add(1, 1, 1, 1)
                    oGraphNode.Key = keyGraphNode
                End If
            End If
            On Error GoTo 0
        Else                                'If No node
            ' With no nodes at all there is nothing to look up, so the node is created directly.
            oGraphNode = af.Nodes.Add(1, 1, 1, 1)
            oGraphNode.Key = keyGraphNode
        End If
        ' Runs for found and new nodes alike; a found node keeps its Tag and only has its
        ' signature field rewritten.
        InitADataGraph()

        With oGraphNode
            .Logical = False
            ' Hidden and non-logical, so the data node stays out of the visible diagram.
            .Hidden = True          'will be a user option to show or not
        End With
    End Sub
End Class
