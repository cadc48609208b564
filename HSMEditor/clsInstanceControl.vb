''' <summary>
''' Keeps a shared, 1-based list of frmDoc instances: the constructor that takes a form appends it
''' and grows the array by one, RemoveInstances shifts later entries over the first match and
''' shrinks the array, and the instance members read that shared count and slots. Slot 0 is never
''' filled, and the parameterless constructor registers nothing.
''' </summary>
Friend Class clsInstanceControl


    ' --- FRMDOC
    Public ReadOnly Property numInstances() As Integer
        Get
            numInstances = CInt(nFrmInst)
        End Get
    End Property

    Default Public ReadOnly Property Instance(ByVal index As Integer) As frmDoc
        Get
            Instance = frmInst(index)
        End Get
    End Property


    Private Shared frmInst() As frmDoc
    Private Shared nFrmInst As Long = 0

    Public Shared Sub RemoveInstances(ByVal frm As frmDoc)
        Dim i As Integer
        Dim j As Integer
        For i = 1 To nFrmInst
            If frmInst(i) Is frm Then
                For j = i To nFrmInst - 1
                    frmInst(j) = frmInst(j + 1)
                Next
                nFrmInst = nFrmInst - 1
                ReDim Preserve frmInst(0 To nFrmInst)
                Exit For
            End If
        Next i
    End Sub

    Public Sub New()
    End Sub

    Public Sub New(ByRef frm As frmDoc)
        nFrmInst = nFrmInst + 1
        ReDim Preserve frmInst(0 To nFrmInst)
        frmInst(nFrmInst) = frm
    End Sub
End Class
