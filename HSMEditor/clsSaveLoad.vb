' Saves and loads the state-machine diagrams shown in an AddFlow control on a document form, and
' tracks the document's file name and window title. Initialize must run first: it binds the
' control, graph, form and undo/redo object, then either gives a new document a generated name or
' opens a file. Saving goes through AskName, then Save, then SaveDiagram, which writes the diagram
' and then appends the tree-list block to the same file. The numDoc counter is shared by every
' instance.
Option Strict Off
Option Explicit On
Imports AxAddFlow4Lib
Imports Microsoft.VisualBasic.Compatibility
Friend Class clsSaveLoad
	'UPGRADE_WARNING: El arreglo 'af' se estableció en la variable de objeto de AddFlow. Haga clic aquí para obtener más información:
	'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
	Private af As AxAddFlow4Lib.AxAddFlow
    Private fr As frmDoc
	Private g As clsGrafo
	Private undRed As clsLib_UndoRedo
	
	''' <summary>
	''' sTreeList holds the wrapped tree list, and lenTreeList holds its length, which the getter
	''' appends as digits.
	''' </summary>
	Private sTreeList As String
	Private lenTreeList As Integer
	Private sFuncName As String
	
    ''' <summary>
    ''' OpenDiagram looks through this for another HSM document that already has the chosen file
    ''' open.
    ''' </summary>
    Private instanceCtrl As New clsInstanceControl
    Private Shared numDoc As Integer
	
	''' <summary>
	''' For a new document no file is read and True is returned; otherwise the result of OpenDiagram
	''' is returned, which is False on cancel, on a failed load, or when the file is already open
	''' elsewhere.
	''' </summary>
	Public Function Initialize(ByRef frm As frmDoc, ByRef objGraph As clsGrafo, ByRef oUndRed As clsLib_UndoRedo) As Boolean
		af = frm.AddFlow1
		g = objGraph
		fr = frm
		undRed = oUndRed
        If fr.bNewDoc Then
            OpenDiagramEmpty()
            Initialize = True
        Else
            Initialize = OpenDiagram()
		End If
	End Function
	
	Private Sub Class_Initialize_Renamed()
		' Until a caller sets treeList, saves append this placeholder block.
		treeList = "[**NOT_VALIDATED**]"
	End Sub
	
	Public Sub New()
        MyBase.New()
		Class_Initialize_Renamed()
	End Sub
	
	Public Property treeList() As String
		Get
			treeList = sTreeList & VB6.Format(lenTreeList)
		End Get
		Set(ByVal Value As String)
			' For example, Value "X" gives a CRLF, "(SLO]", a CRLF, "X" and "[SLO)#", which is 16
			' characters, so the getter returns that text followed by "16".
			sTreeList = vbCrLf & "(SLO]" & vbCrLf & Value & "[SLO)#"
			lenTreeList = Len(sTreeList)
		End Set
	End Property
	
	Private Property sFullFilename() As String
		Get
			sFullFilename = fr.sFullDocname
		End Get
		Set(ByVal sNewFullFilename As String)
			' The previous name is kept in sLastFullDocname before the new one is stored, and the
			' trimmed name without path or extension becomes the window title.
			fr.sLastFullDocname = fr.sFullDocname
			fr.sFullDocname = FileConRuta(sNewFullFilename)
			sFuncName = Trim(FileSinRutaNiExtension(sNewFullFilename))
			fr.Text = sFuncName
		End Set
	End Property
	
	Public ReadOnly Property sFunctionName() As String
		Get
			sFunctionName = sFuncName
		End Get
	End Property
	
	Public Function AskName(ByVal bAskName As Boolean) As Boolean
		' A new document, or a save that asks for a name, goes through Save As before the tree
		' list is generated. False when the user cancels.
		AskName = True
		If fr.bNewDoc Or bAskName Then
			fr.Activate()
			AskName = FileSaveAs
		End If
	End Function
	
	Public Function Save() As Boolean
		' Returns False when nothing has changed. A new document keeps bNewDoc until a save
		' succeeds.
		If g.HasChanged() Then
			fr.Activate()
			Save = SaveDiagram
			If Save Then fr.bNewDoc = False
		End If
	End Function
	
	Public Function AskIfChanged() As Boolean
		
		Dim ansSave As Short
		Dim sMsg As String

		' True tells the caller to stop, after Cancel or a failed save; No and an unchanged
		' diagram both return False.
		AskIfChanged = False
		If g.HasChanged() Then
			If Len(fr.Text) <> 0 Then
				sMsg = "The diagram in [" & fr.Text & "] has changed." & vbCrLf
			End If
			sMsg = sMsg & "Do you want to save the changes?"
			ansSave = MsgBox(sMsg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name)
			Select Case ansSave
				Case MsgBoxResult.Yes
					' Saved as the "sav" button saves, with the tree list generated first.
					If Not g.Save Then
						AskIfChanged = True
					End If
				Case MsgBoxResult.No
				Case MsgBoxResult.Cancel
					AskIfChanged = True
			End Select
		End If
        End Function
	
	Private Function FileSaveAs() As Boolean
        
        Dim sfd As New System.Windows.Forms.SaveFileDialog
		
        With sfd
            .Filter = FILE_HSM_FLT
            .DefaultExt = FILE_HSM_EXT
            .CheckFileExists = False
            .OverwritePrompt = True
            ' The dialog starts at the current name; on Cancel the name stays unchanged and False
            ' is returned.
            .FileName = sFullFilename
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                sFullFilename = .FileName
                FileSaveAs = True
            End If
        End With
	End Function
	
    Private Function SaveDiagram() As Boolean
		
		Dim newFilname As String
		Dim baknewFilname As String
		Dim errs As Integer
		Dim ok As Boolean
		
		newFilname = sFullFilename
		baknewFilname = newFilname & ".bak"
		ok = True
		If Len(sFullFilename) = 0 Then
			ok = False
			Exit Function
		End If
		' A file marked read-only, hidden or system is refused. Otherwise the old .bak is deleted
		' and the current file is renamed to .bak, so the previous version survives the write.
		If FileExist(newFilname, FileAttribute.ReadOnly Or FileAttribute.Hidden Or FileAttribute.System) Then
			If (GetAttr(sFullFilename) And (FileAttribute.ReadOnly Or FileAttribute.Hidden Or FileAttribute.System)) <> 0 Then
				MsgBox("I can't save the changes in:" & vbCrLf & sFullFilename, MsgBoxStyle.Exclamation, "Attention!")
				ok = False
			Else
				EliminaFile(baknewFilname)
				Rename(sFullFilename, baknewFilname)
			End If
        End If
        
		If ok Then
			errs = 0
			' For error -2147417848, Resume repeats SaveFile: errs values 1 to 9 retry, and the
			' tenth failure is raised to the caller.
			On Error GoTo ErrorSave
			af.SaveFile(sFullFilename)
			On Error GoTo 0
			' This must follow SaveFile because it appends to the file that was just written.
			Call AppendTreeList(newFilname)
			' After a successful write, the undo/redo object is cleared and reinitialized against
			' the form.
			undRed.ClearGraphChanges()
			undRed.Init(fr)
			SaveDiagram = True
        End If
        Exit Function


ErrorSave:
        Select Case Err.Number
            Case -2147417848
                errs = errs + 1
                If errs < 10 Then
                    Logout(" SaveDiagram: af.SaveFile " & sFullFilename & " reintento" & Str(errs))
                    Resume
                Else
                    Logout(" SaveDiagram, Error #" & Str(Err.Number) & ": " & Err.Description)
                    Err.Raise(Err.Number)
                End If
            Case Else
                Logout(" SaveDiagram, Error #" & Str(Err.Number) & ": " & Err.Description)
                Err.Raise(Err.Number)
        End Select
        Resume Next
        
    End Function
	
	Public Sub AppendTreeList(ByRef fileTreeList As String)
		Dim ff As Short
		' Errors while opening or writing the file are passed over, so SaveDiagram still returns
		' True.
		On Error Resume Next
		'UPGRADE_WARNING: Obteniendo un entero sin usar no se devolverá 0 a menos que se use el número libre. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		ff = FreeFile
		FileOpen(ff, fileTreeList, OpenMode.Append)
		PrintLine(ff, treeList)
        FileClose(ff)
	End Sub
	
	Private Function GetFileName(ByRef myext As String, ByRef myfilter As String, ByRef hideReadOnly As Boolean) As String
        
        Dim ofd As New System.Windows.Forms.OpenFileDialog
        
        With ofd
            .DefaultExt = myext
            .Filter = myfilter
            .FileName = vbNullString
            .CheckFileExists = True
            ' hideReadOnly is both input and output: it hides the read-only checkbox on the way in
            ' and returns the checkbox state on the way out. On Cancel an empty name is returned.
            .ShowReadOnly = Not hideReadOnly
            .ShowDialog()
            hideReadOnly = .ReadOnlyChecked
            GetFileName = .FileName
        End With
	End Function
	
	Private Sub OpenDiagramEmpty()
		' contador para generar el nombre automático de los diagramas nuevos
		' HSM_0000.hsm, HSM_0001.hsm...
		' numDoc is shared by all documents and starts at 0. For example, 12 gives
		' "HSM_0012.hsm", and 10000 wraps to "HSM_0000.hsm".
		sFullFilename = DEF_DOC_NAME & Right("000" & VB6.Format(numDoc), 4) & "." & LCase(FILE_HSM_EXT)
		numDoc = numDoc + 1
	End Sub

	Private Function OpenDiagram() As Boolean
		
		Dim errs As Integer
		Dim i As Short
		Dim openedfile As String
		Dim hideReadOnly As Boolean
		Dim docLoaded As Boolean
		
        ' With no name known the user picks a file, and the read-only checkbox decides
        ' af.ReadOnly. A document opened by an existing name is opened read-only and maximized.
        If Len(sFullFilename) = 0 Then
            hideReadOnly = False
            openedfile = GetFileName(FILE_HSM_EXT, FILE_HSM_FLT, hideReadOnly)
            If Len(openedfile) = 0 Then
                Exit Function
            End If
			
		Else
			openedfile = sFullFilename
			hideReadOnly = True
			docLoaded = True
			
        End If
		
		
		' If another HSM window already shows this file, case-insensitively, that window is
		' activated and False is returned without loading.
		For i = 1 To instanceCtrl.numInstances
			'UPGRADE_WARNING: No se pudo resolver completamente el acceso predeterminado a la propiedad 'Tag'. Haga clic aquí para obtener más información: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			With instanceCtrl(i)
            If .Tag = "HSM" Then
                If LCase(.sFullDocname) = LCase(openedfile) Then
                    .Activate()
                    Exit Function
                End If
            End If
			End With
		Next i
		
		
		If FileExist(openedfile, FileAttribute.ReadOnly) Then
			On Error GoTo ErrOpen
			af.LoadFile(openedfile)
			
			On Error GoTo 0
			' The name is stored only after LoadFile succeeds, so a failed load leaves the form's
			' name unchanged.
			sFullFilename = openedfile
			undRed.Init(fr)
            undRed.ClearGraphChanges()
			af.ReadOnly = hideReadOnly
			If docLoaded Then fr.WindowState = System.Windows.Forms.FormWindowState.Maximized
			OpenDiagram = True
		End If
        Exit Function

ErrOpen:
        Select Case Err.Number
            ' Errors 61704 and 438 retry LoadFile, with DoEvents between attempts, for errs values
            ' 1 to 199. The first failure and each retry are logged, and at 200 the function exits
            ' returning False.
            Case 61704
                errs = errs + 1
                If errs < 200 Then
                    If errs = 1 Then
                        Logout(" OpenDiagram, af.LoadFile " & openedfile)
                    End If
                    Logout("  reintento" & Str(errs))
                    System.Windows.Forms.Application.DoEvents()
                    Resume
                Else
                    Logout(" OpenDiagram, Error #" & Str(Err.Number) & ": no es un fichero HSM")
					Exit Function
				End If
			Case 438
                errs = errs + 1
                If errs < 200 Then
                    If errs = 1 Then
                        Logout(" OpenDiagram, Error #" & Str(Err.Number) & ": " & Err.Description)
                    End If
                    Logout("  reintento" & Str(errs))
                    System.Windows.Forms.Application.DoEvents()
                    Resume
                Else
                    Logout(" OpenDiagram, Error #" & Str(Err.Number) & ": " & Err.Description)
					Exit Function
				End If
			' Any other load error is logged and raised again to the caller.
			Case Else
                Logout(" OpenDiagram, Error #" & Str(Err.Number) & ": " & Err.Description)
                Err.Raise(Err.Number)
        End Select
        Resume Next

    End Function
End Class
