' Manages transitions drawn as AddFlow links. A link counts as a transition when the lowest bit of
' its UserData is set, and each transition owns a separate diagram node, found by key, that
' carries its label text and sits at the link's midpoint. Per-link fields are packed into link.Tag
' between delimiter tokens and are read and written through GetData and PutData, which locate a
' field with FindTokenPos and escape the delimiter. Initialize must supply the diagram and the
' clsNode helper before any other call.
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class clsLink
    ''' <summary>
    ''' Each field boundary in link.Tag is this character followed by a capital letter, 'A' for the
    ''' first boundary through 'E' for the fifth.
    ''' </summary>
    Const tokenBase As String = Chr(8)
    ''' <summary>
    ''' Escaped form of the delimiter when it occurs inside field data; the euro sign is no boundary
    ''' letter, so the escape never matches a token.
    ''' </summary>
    Const tokenSubst As String = Chr(8) & "€"

    Private af As AxAddFlow4Lib.AxAddFlow
    Private nd As clsNode

    Private Enum tipoFlagLink
        FLK_TRANSICION = 1
    End Enum

    ''' <summary>
    ''' Field positions in link.Tag: field 0 runs from the Tag's start to token A, and field k runs
    ''' from token letter k to token letter k+1. LNK_MAX_NUM_DATA (5) is both the token count and
    ''' the first invalid position.
    ''' </summary>
    Public Enum tipoLink
        LNK_PRIORITY = 0
        LNK_TRANS_KEY
        LNK_CONDITIONS
        LNK_ACTIONS_MEALLY
        LNK_ENTRY_EXIT_ON_SELF_TRANS
        LNK_MAX_NUM_DATA
    End Enum

    Public Sub Initialize(ByRef grafo As AxAddFlow4Lib.AxAddFlow, _
                          ByRef oNode As clsNode)
        af = grafo
        nd = oNode
    End Sub

    Public Function IsATransition(ByRef link As AddFlow4Lib.afLink) As Boolean
        If link Is Nothing Then
            LogOut("IsATransition: link Is Nothing")
            Exit Function
        End If

        IsATransition = ((link.UserData And _
                         CInt(tipoFlagLink.FLK_TRANSICION)) <> 0)
    End Function

    Public Sub SetAsTransition(ByRef link As AddFlow4Lib.afLink)


        If link Is Nothing Then
            LogOut("SetAsTransition: link Is Nothing")
            Exit Sub
        End If

        ' A link with UserData 0 has never been a transition, so it also gets an empty-field Tag
        ' and a priority one above its siblings'. Otherwise the Tag is kept and UserData is reset
        ' to the bare flag, dropping any other bits.
        If link.UserData = 0 Then
            link.UserData = CInt(tipoFlagLink.FLK_TRANSICION)
            InitADataLink(link)
            PutData(GiveMeANewTransitionPriority(link), tipoLink.LNK_PRIORITY, link)
        Else
            link.UserData = CInt(tipoFlagLink.FLK_TRANSICION)
        End If
    End Sub

    ''' <summary>
    ''' Suffix of the last key tried for a label node; it only grows during this object's life, so
    ''' the same key is not tried twice.
    ''' </summary>
    Private Counter As Integer

    ''' <summary>
    ''' Creates the label node for a new transition (180 by 140 pixels, converted to twips), keys it
    ''' uniquely and passes it to nd.SetAsTransition. It then flags the link, stores the key in the
    ''' link and centres the node. Finally it refreshes every transition leaving the same origin,
    ''' since one more link can make priorities appear.
    ''' </summary>
    Public Sub AssignTransNodeToLink(ByRef link As AddFlow4Lib.afLink)
        Dim transNode As AddFlow4Lib.afNode
        Dim errNumber As Integer

        transNode = af.Nodes.Add(VB6.PixelsToTwipsX(1), VB6.PixelsToTwipsY(1), _
                                 VB6.PixelsToTwipsX(180), VB6.PixelsToTwipsY(140))
        ' Keeps trying "k1", "k2", ... until the diagram accepts the key; error 1002 moves on to
        ' the next number and any other error is re-raised once error trapping is off (which
        ' clears Err, so its number is kept first).
        Do
            ' KEY must be unique
            On Error Resume Next
            Counter = Counter + 1
            transNode.Key = "k" & VB6.Format(Counter)
            If Err.Number = 0 Then
                Exit Do
            ElseIf Err.Number <> 1002 Then
                errNumber = Err.Number
                On Error GoTo 0
                Error errNumber
            End If
        Loop
        On Error GoTo 0

        nd.SetAsTransition(transNode)

        SetAsTransition(link)
        PutData(transNode.Key, tipoLink.LNK_TRANS_KEY, link)
        UpdateLinkLabel(link)
        ShowAllTransitionDataOfANode(link.Org)
    End Sub

    ''' <summary>
    ''' Moves the label node, conditions and actions from oldLink to newLink. newLink's priority
    ''' comes from SetAsTransition, and the entry/exit field is not copied. Clearing oldLink's key
    ''' means lookups by key no longer reach the node from it.
    ''' </summary>
    Public Sub ReassignTransNodeToANewLink(ByRef oldLink As AddFlow4Lib.afLink, _
                                           ByRef newLink As AddFlow4Lib.afLink)
        Dim transNode As AddFlow4Lib.afNode

        If GetNodeAssociatedToLink(oldLink, transNode) = True Then
            SetAsTransition(newLink)
            PutData(transNode.Key, tipoLink.LNK_TRANS_KEY, newLink)
            PutData(GetData(tipoLink.LNK_CONDITIONS, oldLink), _
                    tipoLink.LNK_CONDITIONS, newLink)
            PutData(GetData(tipoLink.LNK_ACTIONS_MEALLY, oldLink), _
                    tipoLink.LNK_ACTIONS_MEALLY, newLink)
            PutData(Nothing, tipoLink.LNK_TRANS_KEY, oldLink)
            UpdateLinkLabel(newLink)
            newLink.ZOrder = 1
        Else
            LogOut("ReassignTransNodeToANewLink: don't find transNode")
        End If
    End Sub

    Public Sub UpdateAllLinkLabels()
        Dim link As AddFlow4Lib.afLink
        Dim node As AddFlow4Lib.afNode

        For Each node In af.Nodes
            If nd.CanHaveStartingTransitions(node) Then
                For Each link In node.OutLinks
                    If IsATransition(link) Then
                        UpdateLinkLabel(link)
                    End If
                Next
            End If
        Next
    End Sub

    Public Sub UpdateLinkLabel(ByRef link As AddFlow4Lib.afLink)
        Dim transNode As AddFlow4Lib.afNode
        Dim x, y As Single

        If CalculateLinkTransPos(link, transNode, x, y) Then
            With transNode
                .Left = x
                .Top = y
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns False, leaving x and y untouched, when the link is Nothing or has no label node.
    ''' Otherwise it sets x and y to the top-left position that centres the node on the link's
    ''' middle and returns True.
    ''' </summary>
    Private Function CalculateLinkTransPos(ByRef link As AddFlow4Lib.afLink, _
                                           ByRef transNode As AddFlow4Lib.afNode, _
                                           ByRef x As Single, ByRef y As Single) As Boolean
        If link Is Nothing Then Exit Function
        ' GetTransition(export OUT), x, y OUT
        If GetNodeAssociatedToLink(link, transNode) = False Then Exit Function

        Dim N As Short

        ' Items are 0-based. An even count puts the middle between two points: 4 points give N = 2
        ' and the average of items 1 and 2, while 5 points give N = 2 and item 2 itself.
        N = CShort(link.ExtraPoints.Count \ 2)
        If link.ExtraPoints.Count Mod 2 = 0 Then
            x = (link.ExtraPoints.Item(N - 1).x + link.ExtraPoints.Item(N).x) / 2!
            y = (link.ExtraPoints.Item(N - 1).y + link.ExtraPoints.Item(N).y) / 2!
        Else
            x = link.ExtraPoints.Item(N).x
            y = link.ExtraPoints.Item(N).y
        End If

        ' Shifting by half the node size centres the node; the clamp keeps it from going left of
        ' or above the origin.
        x -= transNode.Width / 2!
        If x < 0 Then x = 0
        y -= transNode.Height / 2!
        If y < 0 Then y = 0

        CalculateLinkTransPos = True
    End Function

    ''' <summary>
    ''' Scans every node's out links for a transition whose stored key equals the node's key. The
    ''' first match wins; with none it logs and returns False, leaving linkFound unchanged.
    ''' </summary>
    Public Function GetLinkAssociatedToTrans(ByRef linkFound As AddFlow4Lib.afLink, _
                                             ByRef nodeTrans As AddFlow4Lib.afNode) As Boolean
        Dim transKey As String = nodeTrans.Key
        Dim link As AddFlow4Lib.afLink
        Dim node As AddFlow4Lib.afNode
        Dim key As String

        For Each node In af.Nodes
            For Each link In node.OutLinks
                If IsATransition(link) Then
                    key = GetData(tipoLink.LNK_TRANS_KEY, link)
                    If key = transKey Then
                        linkFound = link
                        Return True
                    End If
                End If
            Next
        Next
        LogOut("GetLinkAssociatedToTrans: FALSE")
    End Function

    ''' <summary>
    ''' An empty key returns False and leaves nodeFound as passed. A key the diagram cannot resolve
    ''' raises an error, which is trapped to set nodeFound to Nothing and return False.
    ''' </summary>
    Public Function GetNodeAssociatedToLink(ByRef linkTrans As AddFlow4Lib.afLink, _
                                            ByRef nodeFound As AddFlow4Lib.afNode) As Boolean
        Dim key As String = GetData(tipoLink.LNK_TRANS_KEY, linkTrans)

        If Len(key) Then
            On Error Resume Next
            nodeFound = af.Nodes.Item(key)
            If Err.Number = 0 Then
                GetNodeAssociatedToLink = True
            Else
                nodeFound = Nothing
                LogOut("GetNodeAssociatedToLink: FALSE")
                Exit Function
            End If
            On Error GoTo 0
        End If
    End Function

    ''' <summary>
    ''' A fresh record is the five tokens A to E in order with nothing between them, so every field
    ''' reads back empty; a non-empty Tag is left alone.
    ''' </summary>
    Private Sub InitADataLink(ByRef link As AddFlow4Lib.afLink)
        Dim i As Integer
        Dim data As String

        If Len(link.Tag) Then
            LogOut("InitADataLink: No esta vacío")
        Else
            For i = 1 To tipoLink.LNK_MAX_NUM_DATA
                data = data & tokenBase & Chr(i + Asc("A") - 1)
            Next
            link.Tag = data
        End If
    End Sub

    ''' <summary>
    ''' Missing tokens are appended in letter order after the existing text, so a Tag that lacks
    ''' only its trailing tokens becomes complete with those fields empty.
    ''' </summary>
    Private Sub AddTokens(ByRef link As AddFlow4Lib.afLink)
        Dim i As Integer
        Dim token As String

        For i = 1 To tipoLink.LNK_MAX_NUM_DATA
            token = tokenBase & Chr(i + Asc("A") - 1)
            If InStr(link.Tag, token) = 0 Then
                link.Tag = link.Tag & token
            End If
        Next
    End Sub

    ''' <summary>
    ''' Example: take a Tag of '3', delimiter, 'A', 'k7', delimiter, 'B', and so on. Asking for
    ''' LNK_TRANS_KEY finds token A at 2, so the field starts at 4 and ends before token B at 6,
    ''' giving 'k7'. Each escape pair is then reduced back to the delimiter, and the scan resumes
    ''' past it. On failure the String default is returned.
    ''' </summary>
    Public Function GetData(ByRef posicion As tipoLink, _
                            ByRef link As AddFlow4Lib.afLink) As String
        Dim f As Integer
        Dim i As Integer
        Dim data As String

        If FindTokenPos(i, f, posicion, link) Then
            data = Mid(link.Tag, i, f - i)
            ' un-subtitution tokens
            i = 1
            Do
                i = InStr(i, data, tokenSubst)
                If i Then
                    data = Left(data, i) & Mid(data, i + 2)
                    i = i + 1
                Else
                    Exit Do
                End If
            Loop
            ' Return the resulting
            GetData = data
        Else
            LogOut("GetData (lnk): Token not found")
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Every delimiter in the data is first escaped, with p skipping the inserted pair. Then only
    ''' the text between the field's start and its end token is replaced, so other fields keep their
    ''' place. Passing Nothing empties the field.
    ''' </summary>
    Public Sub PutData(ByVal data As String, _
                       ByRef posicion As tipoLink, _
                       ByRef link As AddFlow4Lib.afLink)
        Dim f As Integer, i As Integer, p As Integer

        If FindTokenPos(i, f, posicion, link) Then
            ' substituting tokens
            p = 1
            Do
                p = InStr(p, data, tokenBase)
                If p Then
                    data = Left(data, p - 1) & tokenSubst & Mid(data, p + 1)
                    p = p + 2
                Else
                    Exit Do
                End If
            Loop

            link.Tag = Left(link.Tag, i - 1) & data & Mid(link.Tag, f)
        Else
            LogOut("PutDataL: Valid token not found")
        End If
    End Sub

    ''' <summary>
    ''' Sets i to the field's first character and f to its end token, so the field is Mid(Tag, i, f
    ''' - i), which is empty when f = i. Positions outside 0 to 4, or missing tokens, trigger one
    ''' AddTokens repair and one retry with addLinks False.
    ''' </summary>
    Private Function FindTokenPos(ByRef i As Integer, ByRef f As Integer, _
                                  ByRef posicion As tipoLink, _
                                  ByRef link As AddFlow4Lib.afLink, _
                                  Optional ByRef addLinks As Boolean = True) As Boolean
        Dim token As String

        If Not posicion < 0 And posicion < tipoLink.LNK_MAX_NUM_DATA Then
            If posicion Then
                token = tokenBase & Chr(posicion + Asc("A") - 1)
                i = InStr(link.Tag, token)
                If i Then
                    i = i + Len(token)
                End If
            Else
                i = 1
            End If
            If i Then
                ' The end token is the next letter: position 0 ends at 'A' and position 4 at 'E'.
                ' InStr returns 0 when the token is absent and i is at least 1, so f >= i means it
                ' was found.
                token = tokenBase & Chr(posicion + Asc("A"))
                f = InStr(i, link.Tag, token)
                If f >= i Then FindTokenPos = True _
                Else LogOut("FindTokenPos: Falta Token final")
            Else
                LogOut("FindTokenPos: Falta Token inicial")
            End If
        End If
        If FindTokenPos = False Then
            If addLinks Then
                AddTokens(link)
                FindTokenPos = FindTokenPos(i, f, posicion, link, False)
            Else
                LogOut("lnkFindTokenPos: No valid token")
            End If
        End If
    End Function

    Public Sub ShowAllTransitionDataOfANode(ByRef node As AddFlow4Lib.afNode)
        Dim link As AddFlow4Lib.afLink

        For Each link In node.OutLinks
            If IsATransition(link) Then
                ShowData(link)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The label is '[priority]' only when the origin has more than one visible out link of any
    ''' kind. Then come the processed conditions, or a line break after a priority when there are
    ''' none, then '/' and the processed actions. Example: priority 2, three visible links,
    ''' conditions and actions give '[2]' + conditions + '/' + actions.
    ''' </summary>
    Public Sub ShowData(ByRef link As AddFlow4Lib.afLink)
        Dim stringToShow As String
        Dim conditionsLabel As String
        Dim actionsLabel As String
        Dim oTransNode As AddFlow4Lib.afNode
        Dim prioridad As String
        Dim numOutTrans As Integer
        Dim linkSelf As AddFlow4Lib.afLink
        Dim autoTransition As Boolean

        prioridad = GetData(tipoLink.LNK_PRIORITY, link)
        conditionsLabel = GetData(tipoLink.LNK_CONDITIONS, link)
        actionsLabel = GetData(tipoLink.LNK_ACTIONS_MEALLY, link)
        ' Only an exact 'N' turns the self-transition entry/exit option off; an empty or any other
        ' value counts as on, so new links draw solid.
        autoTransition = Not GetData(tipoLink.LNK_ENTRY_EXIT_ON_SELF_TRANS, link) = "N"

        ' number of out transitions
        For Each linkSelf In link.Org.OutLinks
            If linkSelf.Hidden = False Then
                numOutTrans = numOutTrans + 1
            End If
        Next

        If numOutTrans > 1 Then
            stringToShow = "[" & prioridad & "]"
        End If
        If Len(conditionsLabel) Then
            stringToShow = stringToShow & FiterAndMakeTxtState(conditionsLabel, 0)
        ElseIf Len(stringToShow) Then
            stringToShow = stringToShow & vbNewLine
        End If
        If Len(actionsLabel) Then
            stringToShow = stringToShow & "/" & FiterAndMakeTxtState(actionsLabel, 0)
        End If

        With link
            If autoTransition Then
                .DrawColor = Convert.ToUInt32(&HFF0000)
                .DrawStyle = AddFlow4Lib.DrawStyleConstants.afSolid
            Else
                .DrawColor = Convert.ToUInt32(LINK_NOT_ENTRY_EXIT)
                .DrawStyle = AddFlow4Lib.DrawStyleConstants.afDot
            End If
        End With

        ' An empty label shrinks the node to its minimum size and draws it solid; otherwise the
        ' node is transparent so only the text shows.
        If GetNodeAssociatedToLink(link, oTransNode) Then
            With oTransNode
                If Len(stringToShow) = 0 Then
                    .Text = Nothing
                    .DrawStyle = AddFlow4Lib.DrawStyleConstants.afSolid
                    .Width = MIN_NODE_WIDTH
                    .Height = MIN_NODE_HEIGHT
                Else
                    .Text = stringToShow
                    .DrawStyle = AddFlow4Lib.DrawStyleConstants.afTransparent
                End If
            End With
        Else
            LogOut("clsLink.ShowData: GetNodeAssociatedToLink == FALSE")
        End If
    End Sub

    Public Sub TidyExtraPoints(ByRef link As AddFlow4Lib.afLink)
        If link Is Nothing Then Exit Sub

        With link.ExtraPoints
            ' A polyline is always squared; a Bezier link only with exactly three points; a spline
            ' drops point 2 once it has more than six.
            Select Case link.LinkStyle
                Case AddFlow4Lib.LinkStyleConstants.afPolyline
                    OrtoExtraPoints(link)
                Case AddFlow4Lib.LinkStyleConstants.afBezier
                    If .Count = 3 Then
                        OrtoExtraPoints(link)
                    End If
                Case AddFlow4Lib.LinkStyleConstants.afSpline
                    If .Count > 6 Then .Remove(2)
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Each interior point (indices 1 to Count-2) snaps its x, then its y, to a neighbour's when
    ''' they differ by less than MIN_TO_ADJUST_POLYLINE, checking the previous point first. Example:
    ''' a previous x of 100, a point at x 103 and a threshold above 3 give x 100, making that
    ''' segment vertical.
    ''' </summary>
    Private Sub OrtoExtraPoints(ByRef link As AddFlow4Lib.afLink)
        Dim C As AddFlow4Lib.afLinkPoint
        Dim i As Integer
        Dim MoveX As Boolean
        Dim nDecr As Short
        Dim nextPoint As AddFlow4Lib.afLinkPoint
        Dim previusPoint As AddFlow4Lib.afLinkPoint
        With link.ExtraPoints
            If .Count > 2 Then
                nDecr = 10
                For i = 1 To .Count - 2
                    nDecr = CShort(nDecr - 1)
                    MoveX = False
                    C = .Item(i)
                    previusPoint = .Item(i - 1)
                    nextPoint = .Item(i + 1)
                    ' Buscamos el que esta mas cerca.
                    If Math.Abs(previusPoint.x - C.x) < MIN_TO_ADJUST_POLYLINE Then
                        C.x = previusPoint.x
                        .Item(i) = C
                        ' The point is written back and the neighbour re-read; at the first or
                        ' last interior point, a neighbour that no longer matches sets MoveX.
                        previusPoint = .Item(i - 1)
                        If Not previusPoint.x = C.x And i = 1 Then MoveX = True
                    ElseIf Math.Abs(nextPoint.x - C.x) < MIN_TO_ADJUST_POLYLINE Then
                        C.x = nextPoint.x
                        .Item(i) = C
                        nextPoint = .Item(i + 1)
                        If Not nextPoint.x = C.x And i = .Count - 2 Then MoveX = True
                    End If
                    If Math.Abs(previusPoint.y - C.y) < MIN_TO_ADJUST_POLYLINE Then
                        C.y = previusPoint.y
                        .Item(i) = C
                        previusPoint = .Item(i - 1)
                        If Not previusPoint.y = C.y And i = 1 Then MoveX = True
                    ElseIf Math.Abs(nextPoint.y - C.y) < MIN_TO_ADJUST_POLYLINE Then
                        C.y = nextPoint.y
                        .Item(i) = C
                        nextPoint = .Item(i + 1)
                        If Not nextPoint.y = C.y And i = .Count - 2 Then MoveX = True
                    End If
                    ' Decrementing i before Next revisits the same point. nDecr starts at 10 and
                    ' drops on every pass, so revisits can only happen in the first nine passes,
                    ' which bounds the loop.
                    If MoveX = True And nDecr > 0 Then
                        i = i - 1
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' One more than the highest priority among the other transitions leaving the same origin, as
    ''' text: priorities 1 and 3 give '4', and none gives '1'. Val makes non-numeric values count as
    ''' 0.
    ''' </summary>
    Private Function GiveMeANewTransitionPriority(Optional ByRef newLink As AddFlow4Lib.afLink = Nothing) As String
        Dim maxPrioridad As Integer
        Dim link As AddFlow4Lib.afLink
        Dim i As Integer
        maxPrioridad = 0
        For Each link In newLink.Org.OutLinks
            If IsATransition(link) Then
                If Not newLink Is link Then
                    i = CInt(Val(GetData(tipoLink.LNK_PRIORITY, link)))
                    If i > maxPrioridad Then
                        maxPrioridad = i
                    End If
                End If
            End If
        Next
        GiveMeANewTransitionPriority = VB6.Format(maxPrioridad + 1)
    End Function

    ''' <summary>
    ''' Renumbers the transitions leaving nodeBase as 1, 2, 3... in ascending order of current
    ''' priority, repeatedly taking the lowest link still Marked. Equal priorities keep OutLinks
    ''' order, because only a strictly lower value replaces the pick.
    ''' </summary>
    Public Sub NormalizeTransitionPriority(ByRef nodeBase As AddFlow4Lib.afNode, _
                                           Optional ByRef transitionToInsert As AddFlow4Lib.afLink = Nothing)
        Dim linkWaiting As AddFlow4Lib.afLink
        Dim linkFound As AddFlow4Lib.afLink
        Dim nextPriority As Integer
        Dim i As Integer
        Dim priorityFound As Integer
        Dim priority As Integer
        Dim link As AddFlow4Lib.afLink

        If transitionToInsert Is Nothing Then
            priority = MAX_LONG
        Else
            priority = CInt(Val(GetData(tipoLink.LNK_PRIORITY, transitionToInsert)))
        End If
        For Each link In nodeBase.OutLinks
            link.Marked = IsATransition(link)
        Next

        Do
            priorityFound = MAX_LONG
            For Each linkWaiting In nodeBase.OutLinks
                If linkWaiting.Marked Then
                    i = CInt(Val(GetData(tipoLink.LNK_PRIORITY, linkWaiting)))
                    If i < priorityFound Then
                        priorityFound = i
                        linkFound = linkWaiting
                    End If
                End If
            Next

            If priorityFound = MAX_LONG Then Exit Do
            ' The inserted link takes the first slot that reaches its priority, ahead of links
            ' sharing it, while the link found stays marked for the next pass. Resetting priority
            ' makes this happen once. Example: A=1, B=2 and inserted N=2 become A=1, N=2, B=3.
            If priorityFound = priority Then
                linkFound = transitionToInsert
                priority = MAX_LONG
            End If
            nextPriority = nextPriority + 1
            PutData(LTrim(nextPriority), tipoLink.LNK_PRIORITY, linkFound)
            linkFound.Marked = False
        Loop
    End Sub
End Class
