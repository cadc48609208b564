Option Strict Off
Option Explicit On
Imports AddFlow4Lib
Friend Class clsStateHandling
    ''' <summary>
    ''' Detecta que nodos forman parte del dominio de un pseudoestado o del dom_máx
    ''' Además, si el estado es inicial, sólo permite tener como hijos a estados/proceso
    ''' con las transiciones de entrada originarias de un estado del mismo nivel inicial
    ''' que ellos (transiciones condicionadas por estado)
    ''' </summary>
    '''*****************************
    '''    Encapsulamiento
    '''*****************************
    Private nd As clsNode
    Private af As AxAddFlow4Lib.AxAddFlow
    Private lk As clsLink
    Public dominion As New Collection
    Private Structure typeSquare
        Structure typePoint
            Dim x As Integer
            Dim y As Integer
        End Structure
        Dim c() As typePoint
    End Structure
    '//////////////////////
    '//    M E T O D O S
    '//////////////////////
    '''*******************************************
    '''    Inicialización del estado
    '''*******************************************
    Public Sub Initialize(ByRef grafo As AxAddFlow4Lib.AxAddFlow, ByRef oNd As clsNode, ByRef oLk As clsLink)
        '-> Definiendo los objetos que este objeto requiere
        af = grafo
        nd = oNd
        lk = oLk
    End Sub
    ''-------------------------------------------------------'
    '''    IIIIIDDDDDEEEEEEEENNNNNTTTIIIIIFFFFIIIICCCCAAAARRRR
    '''    MMMMMIIIIIEEEEMMMMMBBBBRRRRROOOOOSSSS DDDDDEEEL
    ''    DDDDDDOOOOOMMMMMIIIIINNNNNIIIOOOOO
    '''
    ''-------------------------------------------------------'
    '''**********************************************************************
    '''    Define el dominio para distintos tipos de estados que se pasen/
    '''    El dominio ha de satisfacer las siguientes condiciones:
    '''      * Unión de estados que no pueden tener puntos en común
    '''        y se encuentran completamente dentro del "container"
    '''      * "container" es opcional(puede ser nothing)
    '''    Se establecen los enlaces en cascada que hacen que el más
    '''    interior sea siempre el destino de la transición del padre
    '''**********************************************************************
    Public Function DefineDominion(ByRef container As afNode) As Boolean
        Dim i As Integer
        Dim interior As afNode
        Dim exterior As afNode
        Dim l As afLink, oLnk As afLink
        Dim initialNode As afNode
        '-> Vaciado de la colección: se elimina siempre el primer elemento
        For i = 1 To dominion.Count
            dominion.Remove(1)
        Next
        If container Is Nothing Then
            '-> Búsqueda del dominio cuando no se da el container
            '-> El dominio abarca todos los nodos de la miniatura:sólo interesa comprobar
            '-> que sólo hay estados o procesos sin punto de intersección con el resto
            For Each interior In af.Nodes()
                If nd.IsADominionNode(interior) Then dominion.Add(interior)
            Next
        Else
            '-> Búsqueda del dominio en el padre...hay que cribar los nodos y sólo
            '-> incluirlos cuando:
            '  * son estados o procesos
            '  * se encuentran completamente dentro del container
            For Each interior In af.Nodes()
                If nd.IsADominionNode(interior) Then
                    ' The container is one of af.Nodes() and would pass Inside against itself,
                    ' because all four of its own corners lie on its own edges.
                    If interior IsNot container Then
                        ' Only nodes with all four corners inside are kept. Edges count as inside,
                        ' so a node touching the container's border still qualifies.
                        If Inside(container, interior) Then
                            dominion.Add(interior)
                        End If
                    End If
                End If
            Next
        End If
        '-> Suprimimos los nodos redundantes, es decir,
        '-> los que sean inclusivos con otro nodo del dominio
        '-> Ha de satisfacer que el más interior deja de pertenecer al dominio
        For Each exterior In dominion
            '-> A partir de i=0 para poder tener ya valor y se puede decrementar
            i = 0
            '-> Referenciamos los interiores para que no incluyan a otros nodos
            Do While i < dominion.Count
                i = i + 1
                interior = dominion.Item(i)
                If exterior IsNot interior Then
                    If Inside(exterior, interior) Then
                        dominion.Remove(i)
                        ' Remove shifts later items down one slot, so i steps back to test the
                        ' item that moved into this slot. For example, removing item 3 of 5 makes
                        ' the old item 4 the new item 3.
                        i = i - 1
                    End If
                End If
            Loop
        Next
        '-> Enlazamos los estados sin padre con el pseudoestado mediante transiciones de origen Padre y final
        '-> el estado hijo. No nos interesa los enlaces que entran, pues éstos se tratan igual que las salidas
        If (container Is Nothing) = False Then
            '-> Las transiciones desde el pseudo a un hijo SE PUEDEN HEREDAR únicamente en el estado inicial
            If nd.IsAInitialState(container) Then
                For Each l In container.InLinks()
                    If nd.IsAInitialNode(l.Org) Then
                        '-> Transición pseudo->hijo inicial
                        oLnk = container.OutLinks.Add(l.Org)
                        With oLnk
                            ' These links only record the parent-to-child relation. They cannot be
                            ' moved, seen or selected in the diagram.
                            .Rigid = True
                            .Hidden = True
                            .Selectable = False
                            '-> Para que la transición no sea una arista pintable
                            .Logical = False
                        End With
                        '-> Transición pseudo-> hijo final(transiciones de + arriba)
                        If lk.IsATransition(l) Then
                            ' A second link is added only when l is a transition and an associated
                            ' node is found for it.
                            If lk.GetNodeAssociatedToLink(l, initialNode) Then
                                oLnk = container.OutLinks.Add(initialNode)
                                With oLnk
                                    .Rigid = True
                                    .Hidden = True
                                    .Selectable = False
                                    '-> Para que la transición no sea una arista pintable
                                    .Logical = False
                                End With
                            End If
                        End If
                    End If
                Next
            End If
            '-> Todos los estados/proceso del dominio se enlazan mediante una transición
            For Each interior In dominion
                ' This runs before the state/process filter below. Any other kind of node left in
                ' the dominion also gets a hidden link here.
                With container.OutLinks.Add(interior)
                    .Rigid = True
                    .Hidden = True
                    .Selectable = False
                    '-> Para que la transición no sea una arista pintable
                    .Logical = False
                End With
            Next
        End If
        '-> Dejamos en la colección sólo los estados/procesos que haya en ella
        '->  para establecer los enlaces en cascada, pues no queremos
        '->  que un pseudo abarque a otro y, además, no incluiremos los pseudoestados
        'Warning!!! Don't run through a collection and remove any member i > removed
        '           Reindexing fixes the problem, but inelegantly
        i = 0
        Do While i < dominion.Count
            i = i + 1
            If nd.IsAStateOrProcess(dominion.Item(i)) = False Then
                dominion.Remove(i)
                i = i - 1
            End If
        Loop

        '-> Es VERDADERO cuando el dominio contiene algún estado/proceso
        DefineDominion = (dominion.Count > 0)
    End Function
    ''-------------------------------------------------------'
    '''    IIIINNNNNFFFFFOOOOO
    '''    SSSSSOOOOOBBBBBRRRRREEEE LLLLLEEEEELLLLLEEEEEMMMMMEEEEENNNNNTTTTTOOOOOSSSSS 
    '''    DDDDDEEEEELLLLL DDDDDOOOOOMMMMMIIIIINNNNNIIIIOOOOO OOOOOBBBBBTTTTTEEEEENNNNNIIIIIDDDDDOOOOO
    '''
    ''-------------------------------------------------------'
    '''**********************************************************************
    '''    La entrada es conocer si el subgrafo (state/process) es interior al
    '''    grafo global(Container).
    '''    La respuesta es afirmativa cuando los 4 vértices del rectángulo del
    '''    contained se encuentran dentro del rectángulo del container
    '''**********************************************************************
    Private Function Inside(ByRef container As afNode, ByRef contained As afNode) As Boolean
        ' Touching edges count as inside. A node the same size as the container and placed over it
        ' also counts as inside.
        Inside = (CornersInto(container, contained) = 4)
    End Function
    '''**********************************************************************
    '''    Determina si dos estados se cortan.
    '''    Si alguno de los 4 puntos (rect) que forman el contained, pero no
    '''    todos, está dentro del container  ---> Intersection = True
    '''**********************************************************************
    Public Function Intersection(ByRef container As afNode, ByRef contained As afNode) As Boolean
        Dim num As Short
        num = CornersInto(container, contained)
        ' This is True only for a partial overlap. A contained node that fully covers the
        ' container has 0 corners inside, so it gives False, as does Inside.
        Intersection = (num <> 4) And (num <> 0)
    End Function
    '''**********************************************************************
    '''   Detectamos cuántos de los 4 puntos del contained están dentro del container
    '''**********************************************************************
    Private Function CornersInto(ByRef container As afNode, ByRef contained As afNode) As Short
        Dim i As Short
        Dim t As Integer
        Dim b, l, r As Integer
        Dim cont As typeSquare
        ' Corners are kept in slots 0..3. Slot 1 is (Left, Top), slot 3 is (Left+Width,
        ' Top+Height), and slots 0 and 2 are the two mixed corners.
        ReDim cont.c(3)
        '''-> HallandoNC los límites del Container
        t = CInt(container.Top)
        l = CInt(container.Left)
        b = t + CInt(container.Height)
        r = l + CInt(container.Width)
        '''-> Hallando los 4 vértices del contained
        '''      |-> Inferior de izquierda a derecha.
        '''      |-> Superior de izquierda a derecha.
        cont.c(1).x = CInt(contained.Left)
        cont.c(1).y = CInt(contained.Top)
        cont.c(3).x = cont.c(1).x + CInt(contained.Width)
        cont.c(3).y = cont.c(1).y + CInt(contained.Height)
        cont.c(0).x = cont.c(3).x
        cont.c(0).y = cont.c(1).y
        cont.c(2).x = cont.c(1).x
        cont.c(2).y = cont.c(3).y
        '''-> Averiguamos si algún punto está dentro del marco contenedor
        For i = 0 To 3
            If (cont.c(i).x >= l) And (cont.c(i).x <= r) And (cont.c(i).y >= t) And (cont.c(i).y <= b) Then
                CornersInto += 1
            End If
        Next i
    End Function
    ''-------------------------------------------------------'
    '''    OOOOOTTTTTRRRRROOOOOSSSS MMMMMEEEEETTTTTOOOOODDDDDOOOOOSSSS 
    '''    DDDDDEEEEE CCCCCOOOOONNNNNSSSSSUUUUULLLLLTTTTTAAAAA     
    '''    Los métodos que no encajan en otras categorías
    '''
    ''-------------------------------------------------------'
    '''**********************************************************************
    '''    Comprueba si el dominio de un estado contiene exactamente
    '''    un estado inicial y sólo estados.
    '''    Otro requisito de las sentencias Case en cascada es que sólo puede haber
    '''    un estado inicial
    '''**********************************************************************
    Public Function ItIsAValidStateLevel() As Boolean
        Dim nIniStates As Integer
        Dim oNode As afNode
        For Each oNode In dominion
            ' Any node that is neither an initial state nor a state ends the check with False at
            ' once.
            If nd.IsAInitialState(oNode) Then
                nIniStates = nIniStates + 1
            Else
                If nd.IsAState(oNode) = False Then
                    ItIsAValidStateLevel = False
                    Exit Function
                End If
            End If
        Next
        ' An empty dominion gives 0 initial states and returns False, as do two or more initial
        ' states.
        ItIsAValidStateLevel = nIniStates = 1
    End Function
    '''**********************************************************************
    '''    Un estado inicial sólo puede seguir a un proceso(para sincronizar)
    '''    No obstante se permite el paso a un estado con salidas cruzadas
    '''    sin eventos
    '''    La transición origen-inicial destino-estado lleva siepre acciones,
    '''    no condiciones, lo que es ilógico en ese primer paso. Por ello se permite
    '''**********************************************************************
    Public Function AllThereAreProcesses() As Boolean
        Dim oNode As afNode
        ' An empty dominion returns True, because the loop never runs.
        For Each oNode In dominion
            If nd.IsAProcess(oNode) = False Then
                AllThereAreProcesses = False
                Exit Function
            End If
        Next
        AllThereAreProcesses = True
    End Function
End Class
