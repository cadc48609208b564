' Font-resizing entry points for document forms and text boxes; every routine here has an empty
' body, so calling them has no effect.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Module modFont
    Public Sub AmpliaFont(ByRef frm As frmDoc)
    End Sub
    Public Sub ReduceFont(ByRef frm As frmDoc)
    End Sub

    Public Sub AjustaFontText(ByRef txt As System.Windows.Forms.TextBox)
    End Sub

    Public Sub AjustaFont(ByRef frm As frmDoc, ByRef fixedOnly As Boolean)
    End Sub

End Module
