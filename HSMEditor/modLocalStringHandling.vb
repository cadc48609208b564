' Reformats multi-line text into indented lines. It splits at carriage returns, drops line feeds,
' prefixes each line with the given number of spaces and ends it with CR LF. Lines containing
' //HIDE_LINE are left out.
Imports VB = Microsoft.VisualBasic
Module modLocalStringHandling
    ''' <summary>
    ''' Example: "a" CR LF "b" with sangrado 2 gives "  a" CR LF "  b" CR LF. A trailing CR adds one
    ''' more indented empty line. Empty input returns Nothing.
    ''' </summary>
    Public Function FiterAndMakeTxtState(ByRef origen As String, ByRef sangrado As Short) As String
        Dim nPos As Integer
        Dim sCaracter As String
        Dim sLinea As String
        Dim nLargo As Integer


        nLargo = Len(origen)
        FiterAndMakeTxtState = Nothing
        If nLargo = 0 Then Exit Function

        For nPos = 1 To nLargo
            sCaracter = Mid$(origen, nPos, 1)
            Select Case sCaracter
                Case vbCr '/r
                    sLinea = Space(sangrado) + sLinea + vbCrLf
                    FiterAndMakeTxtState = FiterAndMakeTxtState + RemoveHideComent(sLinea)
                    sLinea = Nothing
                Case vbLf   '/n
                Case Else
                    sLinea = sLinea + sCaracter
            End Select
        Next nPos

        ' The text after the last CR is always emitted, even when empty.
        sLinea = Space(sangrado) + sLinea + vbCrLf
        FiterAndMakeTxtState = FiterAndMakeTxtState + RemoveHideComent(sLinea)
    End Function
    Private Function RemoveHideComent(ByRef s As String) As String
        ' Matches the marker anywhere in the line, not only at its start.
        If InStr(LTrim(s), "//HIDE_LINE") Then
            RemoveHideComent = Nothing
        Else
            RemoveHideComent = s
        End If
    End Function
End Module
