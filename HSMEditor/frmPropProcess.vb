' Modal dialog for editing the index of one process node in a diagram. Initialize stores the
' diagram node, its logical node and the repository, centres the form and fills the index box,
' which records the starting text. It then shows the dialog while linkInst is stopped, and
' disposes the form once it closes. On validation, a changed index is written back to the node,
' the process indices are renumbered, and the box is refreshed from the node.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmPropProcess
	Inherits System.Windows.Forms.Form
	'Estado Inicial que sirve para reconocer lo q ha cambiado
	Private Structure typeOldState
		Dim indice As String
	End Structure
	''' <summary>
	''' Holds the index text as loaded; HasChanged compares the box against it.
	''' </summary>
	Dim old As typeOldState
	

	Dim node As AddFlow4Lib.afNode ' Referencia temporal al nodo en curso
	Dim nd As clsNode ' referencia temporal al nodo Lógico
	Dim rep As frmRepository

	<System.Diagnostics.DebuggerStepThrough()> Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmPropProcess
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Makes a new form when none exists or the last one was disposed; the flag tells the
	''' constructor to take that form as the shared instance.
	''' </summary>
	Public Shared Property DefInstance() As frmPropProcess
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmPropProcess
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region 
	
	Public Sub Initialize(ByRef oNode As AddFlow4Lib.afNode, ByRef oNd As clsNode, ByRef oRep As frmRepository, ByRef readOnly_Renamed As Boolean)
		node = oNode
		nd = oNd
		rep = oRep
		
		' Converts to twips, halves the space left on the primary screen, then converts back to
		' pixels so the dialog is centred.
		Top = VB6.TwipsToPixelsY((VB6.PixelsToTwipsY(Windows.Forms.Screen.PrimaryScreen.Bounds.Height) - VB6.PixelsToTwipsY(Height)) / 2)
		Left = VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(Windows.Forms.Screen.PrimaryScreen.Bounds.Width) - VB6.PixelsToTwipsX(Width)) / 2)
		LoadBoxes(readOnly_Renamed)
        ' linkInst is held stopped only while the modal dialog is open and is resumed after it
        ' closes.
        linkInst.Stopped()
        ShowDialog()
        linkInst.Running()
        Dispose() ' closed, the dialog is unloaded, as in VB6; none is left for the finalizer at exit
	End Sub
	Private Sub LoadBoxes(ByRef bReadOnly As Boolean)
		If bReadOnly Then
			cmdValidar.Enabled = False
			txtIndice.ReadOnly = True
			txtIndice.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_LOCKED)
		Else
			cmdValidar.Enabled = True
			txtIndice.ReadOnly = False
			txtIndice.BackColor = System.Drawing.ColorTranslator.FromOle(TEXT_UNLOCKED)
		End If
		' The text must be loaded before MemorizeInitialState so the baseline is the node's stored
		' value.
		txtIndice.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, node)
        MemorizeInitialState()
    End Sub
    Private Sub txtIndice_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIndice.Leave
        Dim indice As Integer

        ' Val reads leading numeric text, so "abc" gives 0 and is rejected; only 1 to 9999 is
        ' accepted, and "0042" is rewritten as "42".
        indice = Val(txtIndice.Text)
        If 0 >= indice Or indice > 9999 Then
            txtIndice.Text = vbNullString
            MsgBox("Illegal index, try other different")
            txtIndice.Focus()
        Else
            txtIndice.Text = VB6.Format(indice)
        End If
    End Sub

    Private Sub cmdValidar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdValidar.Click
        If HasChanged() Then
            If MsgBox("This can reorganize all process index of the diagram", MsgBoxStyle.OkCancel, "The process index has changed") = MsgBoxResult.Ok Then
                ' A raised index is written one higher, so the process already there ends below.
                nd.PutData(VB6.Format(Val(Me.txtIndice.Text) + IIf(Val(Me.txtIndice.Text) > Val(Me.old.indice), 1, 0)), clsNode.tipoParamEstado_Process.STA_INDEX, node)
                nd.NormalizeProcessIndex(node)
                ' The box is read back because normalising can change the stored index.
                Me.txtIndice.Text = nd.GetData(clsNode.tipoParamEstado_Process.STA_INDEX, node)
                Me.old.indice = Me.txtIndice.Text
            Else
                ' Cancel puts the original index back in the box.
                Me.txtIndice.Text = Me.old.indice
            End If
            ' Runs for every change, whether it was accepted or cancelled.
            nd.ShowDataProcess(node)
        End If
        Me.Close()
    End Sub

    Private Sub MemorizeInitialState()
        old.indice = txtIndice.Text
    End Sub
    Private Function HasChanged() As Boolean
        HasChanged = old.indice <> Me.txtIndice.Text
    End Function

End Class
