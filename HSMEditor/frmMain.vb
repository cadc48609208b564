' Hosts the editor's main window, which opens each diagram as an frmDoc child window, routes menu
' and toolbar commands to the active child, and saves and restores its own bounds in the
' application settings. InitMainFrm is meant to run first: it sets Mainfrm, creates cMax and
' linkInst, shows the form (which raises Load) and opens the first child. Documents push their
' toolbar state through SetButtons, which compares it against the cached shownConf so the toolbar
' is only rewritten when something differs. DisableButtons clears that cache. The two View toggles
' copy their check state to every child that instanceCtrl tracks and that is tagged "HSM".
Option Strict Off
Option Explicit On
Imports MSComctlLib
Imports System.Reflection
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmMain
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Default instance of the form. The constructor sets it to the first form built, and
    ''' DefInstance rebuilds it after disposal.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmMain
    ''' <summary>
    ''' True only while the DefInstance getter is constructing a new form.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Shared across all forms. ViewStatusBar and ViewToolbar walk its instances from 1 to
    ''' numInstances.
    ''' </summary>
    Private Shared instanceCtrl As New clsInstanceControl
    Public Mainfrm As Form
    ''' <summary>
    ''' The last configuration written to the toolbar. SetButtons uses it to skip unchanged updates,
    ''' and DisableButtons resets it to a default value.
    ''' </summary>
    Private shownConf As typeButtonsConf

    Public Sub New()
        MyBase.New()
        ' Only the first form constructed becomes the default instance, so a later DefInstance
        ' call returns it instead of building another.
        If m_vb6FormDefInstance Is Nothing Then
            m_vb6FormDefInstance = Me
        End If
        InitializeComponent()
        ' frmMain_Load has no Handles clause, so it is only reached through this handler.
        AddHandler Me.Load, AddressOf frmMain_Load
    End Sub

    Public Shared Property DefInstance() As frmMain
        Get
            ' A closed and disposed form is replaced, so callers never get back a disposed
            ' instance.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMain()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMain)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    ''' <summary>
    ''' Order matters: linkInst must exist before the Closed handler or HelpAbout use it. Show
    ''' raises Load, which restores the bounds and disables the buttons before NewMDIChild opens the
    ''' first document with file and bEmpty passed through unchanged.
    ''' </summary>
    Public Sub InitMainFrm(ByRef file As String, Optional ByRef bEmpty As Boolean = False)
        Mainfrm = Me
        BorraLogout()
        cMax = New clsLib_OptCMax
        linkInst = New frmLib_LinkInstance


        Me.Show()
        Me.ResumeLayout(True)
        Me.Text = "HSM Editor v" & sVersion
        ' The help file is expected in the application folder, named hsm.hlp.
        helpFile = VB6.GetPath() & "\hsm.hlp"
        NewMDIChild(file, bEmpty)

    End Sub
    ''' <summary>
    ''' The child's Initialize decides whether the document can be opened. On False the child is
    ''' closed without ever being shown. File &gt; New passes no file with bEmpty True, and File
    ''' &gt; Open passes no file with bEmpty False.
    ''' </summary>
    Public Sub NewMDIChild(Optional ByRef file As String = Nothing, Optional ByRef bEmpty As Boolean = False)
        Dim child As New frmDoc

        child.MdiParent = Me
        child.bNewDoc = bEmpty

        If child.Initialize(file) = False Then
            child.Close()
        Else
            child.Show()
        End If

    End Sub
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Closed
        linkInst.Dispose()


        ' Minimized windows are skipped so their minimized coordinates are not stored as the next
        ' start position. Values are stored in twips, and frmMain_Load converts them back to
        ' pixels.
        If Not Me.WindowState = FormWindowState.Minimized Then
            SaveSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainLeft", VB6.PixelsToTwipsX(Me.Left))
            SaveSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainTop", VB6.PixelsToTwipsY(Me.Top))
            SaveSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainWidth", VB6.PixelsToTwipsX(Me.Width))
            SaveSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainHeight", VB6.PixelsToTwipsY(Me.Height))
        End If

    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Restores the bounds that frmMain_Closed saved in twips; the current ones are the defaults.
        Left = VB6.TwipsToPixelsX(CDbl(GetSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainLeft", CStr(VB6.PixelsToTwipsX(Left)))))
        Top = VB6.TwipsToPixelsY(CDbl(GetSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainTop", CStr(VB6.PixelsToTwipsY(Top)))))
        Width = VB6.TwipsToPixelsX(CDbl(GetSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainWidth", CStr(VB6.PixelsToTwipsX(Width)))))
        Height = VB6.TwipsToPixelsY(CDbl(GetSetting(Assembly.GetExecutingAssembly.GetName.Name, "Settings", "MainHeight", CStr(VB6.PixelsToTwipsY(Height)))))
        ' With no document yet, the document buttons are off until one sets them.
        DisableButtons()
    End Sub

	''' <summary>
	''' Each Popup handler forwards to its Click handler, so the item acts on either event.
	''' </summary>
	Public Sub mnuFileExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Popup
        mnuFileExit_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Close()
	End Sub
    Public Sub mnuFileNew_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Popup

        mnuFileNew_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click

        ' The omitted first argument leaves file as Nothing, and True marks the child as a new
        ' document.
        NewMDIChild(, True)

    End Sub
    Public Sub mnuFileOpen_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Popup
        mnuFileOpen_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click

        ' With no file and bEmpty False, the child's Initialize handles choosing what to open.
        NewMDIChild(, False)

    End Sub
	Public Sub mnuHelpAbout_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Popup
        mnuHelpAbout_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        ' mnuHelpAbout is a menu array. The index of the sender picks the item, and HelpAbout
        ' treats 0 differently from the rest.
        Dim Index As Short = mnuHelpAbout.GetIndex(eventSender)
        HelpAbout(Index)
    End Sub
	Public Sub mnuViewStatusBar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewStatusBar.Popup
        mnuViewStatusBar_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuViewStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewStatusBar.Click
        ViewStatusBar()
    End Sub
    Public Sub mnuViewToolbar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewToolbar.Popup
        mnuViewToolbar_Click(eventSender, eventArgs)
    End Sub

    Public Sub mnuViewToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewToolbar.Click
        ViewToolbar()
    End Sub
    ''' <summary>
    ''' Buttons are matched by their three-letter Key. Keys with empty cases do nothing here. The
    ''' drawing keys choose the shape that the active child will create next.
    ''' </summary>
    Private Sub Toolbar1_ButtonClick(ByVal eventSender As Object, ByVal eventArgs As AxMSComctlLib.IToolbarEvents_ButtonClickEvent) Handles Toolbar1.ButtonClick
        Dim child As frmDoc = Me.ActiveMdiChild
        Select Case eventArgs.button.Key
            Case "new" : mnuFileNew_Click(mnuFileNew, New System.EventArgs())
            Case "ope" : mnuFileOpen_Click(mnuFileOpen, New System.EventArgs())
            Case "sav" : child.Save()
            Case "pri"
            Case "pre"
            Case "cut"
            Case "cop"
            Case "pas"
            Case "fin"
            Case "und" : child.Undo()
            Case "rdo" : child.Redo()
            Case "red"
            Case "fon"
            Case "enl"
            Case "poi" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_NOTHING)
            Case "sta" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_STATE)
            Case "prc" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_PROCESS)
            Case "ini" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_INIT)
            Case "inh" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_INIT_H)
            Case "and" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_AND)
            Case "lbl" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_LABEL)
            Case "rem" : child.NextNodeShape(clsGrafo.tipoNextNodo.NEXT_NODO_IS_REMARK)
            Case "cur" : child.NextLineShape(clsGrafo.tipoNextLine.NEXT_LINE_IS_CURVE)
            Case "bez" : child.NextLineShape(clsGrafo.tipoNextLine.NEXT_LINE_IS_BEZIER)
            Case "lin" : child.NextLineShape(clsGrafo.tipoNextLine.NEXT_LINE_IS_POLYLINE)
            ' The argument is True while the button shows the "unl" image (SetButtons sets that
            ' while editing is enabled) and False while it shows "loc".
            Case "loc" : child.LockDiagram(Not (eventArgs.button.Image = "loc"))
            Case "val" : child.ValidateHsm()
        End Select

    End Sub
    ''' <summary>
    ''' The result is always True, because NewMDIChild reports no outcome.
    ''' </summary>
    Public Function FileOpen_Renamed(ByRef sFilename As String) As Boolean
        NewMDIChild(sFilename)
        FileOpen_Renamed = True
    End Function

    Public Shared Function IsThisAValidFile(ByRef file As String) As Boolean
        ' The check takes the last Len(FILE_HSM_EXT)+1 characters, uppercases them, and compares
        ' them with a dot plus the constant. For a three-letter extension that means the last four
        ' characters. And does not short-circuit, so FileExist runs even when the suffix fails.
        IsThisAValidFile = UCase(Microsoft.VisualBasic.Right(file, Len(FILE_HSM_EXT) + 1)) = "." & FILE_HSM_EXT And FileExist(file, FileAttribute.Normal)
    End Function
    Public Sub ViewStatusBar()

        ' The menu check is toggled first and then becomes the single source for the bar's
        ' visibility and for the children's menus.
        mnuViewStatusBar.Checked = Not mnuViewStatusBar.Checked
        StatusBar1.Visible = mnuViewStatusBar.Checked
        With instanceCtrl
            Dim i As Integer
            ' Only children tagged "HSM" have their menu check mirrored. Other instances are
            ' skipped.
            For i = 1 To .numInstances
                Dim child As frmDoc = .Instance(i)
                If child.Tag = "HSM" Then
                    child.mnuViewStatusBar.Checked = mnuViewStatusBar.Checked
                End If
                child = Nothing
            Next
        End With
    End Sub
    Public Sub ViewToolbar()
        ' Mirrors ViewStatusBar, but for the toolbar.
        mnuViewToolbar.Checked = Not mnuViewToolbar.Checked

        Toolbar1.Visible = mnuViewToolbar.Checked
        With instanceCtrl
            Dim i As Integer
            For i = 1 To .numInstances
                Dim child As frmDoc = .Instance(i)
                If child.Tag = "HSM" Then
                    child.mnuViewToolbar.Checked = mnuViewToolbar.Checked
                End If
                child = Nothing
            Next
        End With
    End Sub
    ''' <summary>
    ''' Compares every field against the cached shownConf and stores btnConf only when something
    ''' differs, so an unchanged configuration returns False on the next call.
    ''' </summary>
    Private Function ButtonsConfChanged(ByRef btnConf As typeButtonsConf) As Boolean

        ' Or evaluates every comparison, and the whole expression is True if any single field
        ' differs.
        ButtonsConfChanged = (shownConf.ena_cop <> btnConf.ena_cop) Or (shownConf.ena_cut <> btnConf.ena_cut) Or _
                             (shownConf.ena_edit <> btnConf.ena_edit) Or (shownConf.ena_fin <> btnConf.ena_fin) Or _
                             (shownConf.ena_pas <> btnConf.ena_pas) Or (shownConf.ena_pre <> btnConf.ena_pre) Or _
                             (shownConf.ena_pri <> btnConf.ena_pri) Or (shownConf.ena_rdo <> btnConf.ena_rdo) Or _
                             (shownConf.ena_sav <> btnConf.ena_sav) Or (shownConf.ena_und <> btnConf.ena_und) Or _
                             (shownConf.nextLine <> btnConf.nextLine) Or (shownConf.nextNode <> btnConf.nextNode) Or _
                             (shownConf.sel_val <> btnConf.sel_val)

        If ButtonsConfChanged Then
            ' The cache changes only on a difference, so repeating the same configuration returns
            ' False.
            shownConf = btnConf
        End If

    End Function
    ''' <summary>
    ''' Shows a document's button configuration on the toolbar; an unchanged configuration leaves
    ''' the toolbar as it is.
    ''' </summary>
    Public Sub SetButtons(ByRef btnConf As typeButtonsConf)
        Dim nodeKeys() As String = {"poi", "sta", "prc", "ini", "inh", "and", "lbl", "rem"}
        Dim lineKeys() As String = {"lin", "cur", "bez"}
        Dim i As Integer

        ' Exiting here leaves every button exactly as the previous call set it.
        If Not ButtonsConfChanged(btnConf) Then Exit Sub
        With Toolbar1.Buttons
            .Item("sav").Enabled = btnConf.ena_sav
            .Item("pri").Enabled = btnConf.ena_pri
            .Item("pre").Enabled = btnConf.ena_pre
            .Item("cut").Enabled = btnConf.ena_cut
            .Item("cop").Enabled = btnConf.ena_cop
            .Item("pas").Enabled = btnConf.ena_pas
            .Item("fin").Enabled = btnConf.ena_fin
            .Item("und").Enabled = btnConf.ena_und
            .Item("rdo").Enabled = btnConf.ena_rdo
            ' The drawing buttons follow ena_edit; a locked diagram shows the "loc" image.
            For i = 0 To UBound(nodeKeys)
                .Item(nodeKeys(i)).Enabled = btnConf.ena_edit
                ' A key's position in nodeKeys must match the nextNode value. For example,
                ' nextNode 0 presses "poi" and 2 presses "prc", while every other node button is
                ' released.
                .Item(nodeKeys(i)).Value = IIf(btnConf.nextNode = i, ValueConstants.tbrPressed, ValueConstants.tbrUnpressed)
            Next
            For i = 0 To UBound(lineKeys)
                .Item(lineKeys(i)).Enabled = btnConf.ena_edit
                ' The same rule applies to lines with the order lin, cur, bez, so nextLine 1
                ' presses "cur".
                .Item(lineKeys(i)).Value = IIf(btnConf.nextLine = i, ValueConstants.tbrPressed, ValueConstants.tbrUnpressed)
            Next
            ' Lock and validate stay enabled even when editing is off, so a locked diagram can be
            ' unlocked and validated.
            .Item("loc").Enabled = True
            .Item("loc").Image = IIf(btnConf.ena_edit, "unl", "loc")
            .Item("val").Enabled = True
            .Item("val").Value = IIf(btnConf.sel_val, ValueConstants.tbrPressed, ValueConstants.tbrUnpressed)
        End With
    End Sub
    ''' <summary>
    ''' Disables the document buttons when a document closes; the next SetButtons shows them again.
    ''' </summary>
    Public Sub DisableButtons()
        ' Every document-dependent key is listed. "new" and "ope" are left out so a document can
        ' still be created or opened.
        Dim keys() As String = {"sav", "pri", "pre", "cut", "cop", "pas", "fin", "und", "rdo", "poi", "sta", "prc", "ini", "inh", "and", "lbl", "rem", "cur", "bez", "lin", "loc", "val"}
        Dim i As Integer
        For i = 0 To UBound(keys)
            Toolbar1.Buttons.Item(keys(i)).Enabled = False
        Next
        ' Resetting the cache makes the next SetButtons compare against a default configuration
        ' instead of the one that was last shown.
        shownConf = New typeButtonsConf
    End Sub
    ''' <summary>
    ''' Writes the state text to the "sta" panel and the debug text to the "dbg" panel.
    ''' </summary>
    Public Sub SetStatusBar(ByRef sState As String, ByRef sDbg As String)
        With StatusBar1
            .Panels("sta")._ObjectDefault = sState
            .Panels("dbg")._ObjectDefault = sDbg
        End With
    End Sub

    Public Sub HelpAbout(ByRef Index As Short)

        Select Case Index
            Case 0 ' Ayuda
            Case Else ' Acerca de....
                ' linkInst is stopped for as long as the modal About dialog is open and resumed
                ' once it closes.
                linkInst.Stopped()
                frmAbout.DefInstance.ShowDialog()
                linkInst.Running()
        End Select
    End Sub
    Private Sub CommonDialog1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


End Class
