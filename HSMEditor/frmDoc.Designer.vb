Partial Class frmDoc
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDoc))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AddFlow1 = New AxAddFlow4Lib.AxAddFlow
        Me.mnuFileMRU = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._mnuFileMRU_0 = New System.Windows.Forms.MenuItem
        Me._mnuFileMRU_1 = New System.Windows.Forms.MenuItem
        Me._mnuFileMRU_2 = New System.Windows.Forms.MenuItem
        Me._mnuFileMRU_3 = New System.Windows.Forms.MenuItem
        Me._mnuFileMRU_4 = New System.Windows.Forms.MenuItem
        Me._mnuFileMRU_5 = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._mnuHelpAbout_0 = New System.Windows.Forms.MenuItem
        Me._mnuHelpAbout_1 = New System.Windows.Forms.MenuItem
        Me.mnuViewGridSizeValue = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._mnuViewGridSizeValue_0 = New System.Windows.Forms.MenuItem
        Me._mnuViewGridSizeValue_1 = New System.Windows.Forms.MenuItem
        Me._mnuViewGridSizeValue_2 = New System.Windows.Forms.MenuItem
        Me._mnuViewGridSizeValue_3 = New System.Windows.Forms.MenuItem
        Me._mnuViewGridSizeValue_4 = New System.Windows.Forms.MenuItem
        Me._mnuViewGridSizeValue_5 = New System.Windows.Forms.MenuItem
        Me.mnuViewZoomValue = New Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray(Me.components)
        Me._mnuViewZoomValue_0 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_1 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_2 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_3 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_4 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_5 = New System.Windows.Forms.MenuItem
        Me._mnuViewZoomValue_6 = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileClose = New System.Windows.Forms.MenuItem
        Me.mnuFileBar0 = New System.Windows.Forms.MenuItem
        Me.mnuFileSave = New System.Windows.Forms.MenuItem
        Me.mnuFileSaveAs = New System.Windows.Forms.MenuItem
        Me.mnuFileSaveAll = New System.Windows.Forms.MenuItem
        Me.mnuFileBar5 = New System.Windows.Forms.MenuItem
        Me.mnuSaveAsEMF = New System.Windows.Forms.MenuItem
        Me.mnuSaveAsHTML = New System.Windows.Forms.MenuItem
        Me.mnuFileBar6 = New System.Windows.Forms.MenuItem
        Me.mnuFilePrinterSetup = New System.Windows.Forms.MenuItem
        Me.mnuFilePrintPreview = New System.Windows.Forms.MenuItem
        Me.mnuFilePrint = New System.Windows.Forms.MenuItem
        Me.mnuFileBar2 = New System.Windows.Forms.MenuItem
        Me.mnuFileBar3 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.mnuHSMProperties = New System.Windows.Forms.MenuItem
        Me.mnuEditBar1 = New System.Windows.Forms.MenuItem
        Me.mnuFont = New System.Windows.Forms.MenuItem
        Me.mnuChangeFont = New System.Windows.Forms.MenuItem
        Me.mnuFixedPitchOnly = New System.Windows.Forms.MenuItem
        Me.mnuEditBar2 = New System.Windows.Forms.MenuItem
        Me.mnuEditFind = New System.Windows.Forms.MenuItem
        Me.mnuEditBar3 = New System.Windows.Forms.MenuItem
        Me.mnuEditUndo = New System.Windows.Forms.MenuItem
        Me.mnuEditRedo = New System.Windows.Forms.MenuItem
        Me.mnuEditBar4 = New System.Windows.Forms.MenuItem
        Me.mnuEditCut = New System.Windows.Forms.MenuItem
        Me.mnuEditCopy = New System.Windows.Forms.MenuItem
        Me.mnuEditPaste = New System.Windows.Forms.MenuItem
        Me.mnuEditBar5 = New System.Windows.Forms.MenuItem
        Me.mnuEditDelete = New System.Windows.Forms.MenuItem
        Me.mnuEditBar6 = New System.Windows.Forms.MenuItem
        Me.mnuExportEMF = New System.Windows.Forms.MenuItem
        Me.mnuEditBar7 = New System.Windows.Forms.MenuItem
        Me.mnuEditSelectAll = New System.Windows.Forms.MenuItem
        Me.mnuEditSelectMode = New System.Windows.Forms.MenuItem
        Me.mnuEditBar8 = New System.Windows.Forms.MenuItem
        Me.mnuAutosizeNodes = New System.Windows.Forms.MenuItem
        Me.mnuLocked = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuViewToolbar = New System.Windows.Forms.MenuItem
        Me.mnuViewStatusBar = New System.Windows.Forms.MenuItem
        Me.mnuHideComments = New System.Windows.Forms.MenuItem
        Me.mnuViewBar0 = New System.Windows.Forms.MenuItem
        Me.mnuViewGrid = New System.Windows.Forms.MenuItem
        Me.mnuViewShowGrid = New System.Windows.Forms.MenuItem
        Me.mnuViewSnapToGrid = New System.Windows.Forms.MenuItem
        Me.mnuViewGridSize = New System.Windows.Forms.MenuItem
        Me.mnuViewBar1 = New System.Windows.Forms.MenuItem
        Me.mnuViewZoom = New System.Windows.Forms.MenuItem
        Me.mnuWindow = New System.Windows.Forms.MenuItem
        Me.mnuWindowCascade = New System.Windows.Forms.MenuItem
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.MenuItem
        Me.mnuWindowTileVertical = New System.Windows.Forms.MenuItem
        Me.mnuWindowArrangeIcons = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        CType(Me.AddFlow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFileMRU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuViewGridSizeValue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuViewZoomValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AddFlow1
        '
        Me.AddFlow1.Location = New System.Drawing.Point(16, 8)
        Me.AddFlow1.Name = "AddFlow1"
        Me.AddFlow1.OcxState = CType(resources.GetObject("AddFlow1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AddFlow1.Size = New System.Drawing.Size(417, 265)
        Me.AddFlow1.TabIndex = 0
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_0, CType(0, Short))
        Me._mnuFileMRU_0.Index = 15
        Me._mnuFileMRU_0.Text = ""
        Me._mnuFileMRU_0.Visible = False
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_1, CType(1, Short))
        Me._mnuFileMRU_1.Index = 16
        Me._mnuFileMRU_1.Text = ""
        Me._mnuFileMRU_1.Visible = False
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_2, CType(2, Short))
        Me._mnuFileMRU_2.Index = 17
        Me._mnuFileMRU_2.Text = ""
        Me._mnuFileMRU_2.Visible = False
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_3, CType(3, Short))
        Me._mnuFileMRU_3.Index = 18
        Me._mnuFileMRU_3.Text = ""
        Me._mnuFileMRU_3.Visible = False
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_4, CType(4, Short))
        Me._mnuFileMRU_4.Index = 19
        Me._mnuFileMRU_4.Text = ""
        Me._mnuFileMRU_4.Visible = False
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_5, CType(5, Short))
        Me._mnuFileMRU_5.Index = 20
        Me._mnuFileMRU_5.Text = ""
        Me._mnuFileMRU_5.Visible = False
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_0, CType(0, Short))
        Me._mnuHelpAbout_0.Index = 0
        Me._mnuHelpAbout_0.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_1, CType(1, Short))
        Me._mnuHelpAbout_1.Index = 1
        Me._mnuHelpAbout_1.Text = "&About..."
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_0, CType(0, Short))
        Me._mnuViewGridSizeValue_0.Index = 0
        Me._mnuViewGridSizeValue_0.Text = "60"
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_1, CType(1, Short))
        Me._mnuViewGridSizeValue_1.Index = 1
        Me._mnuViewGridSizeValue_1.Text = "120"
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_2, CType(2, Short))
        Me._mnuViewGridSizeValue_2.Index = 2
        Me._mnuViewGridSizeValue_2.Text = "180"
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_3, CType(3, Short))
        Me._mnuViewGridSizeValue_3.Index = 3
        Me._mnuViewGridSizeValue_3.Text = "240"
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_4, CType(4, Short))
        Me._mnuViewGridSizeValue_4.Index = 4
        Me._mnuViewGridSizeValue_4.Text = "300"
        '
        'mnuViewGridSizeValue
        '
        Me.mnuViewGridSizeValue.SetIndex(Me._mnuViewGridSizeValue_5, CType(5, Short))
        Me._mnuViewGridSizeValue_5.Index = 5
        Me._mnuViewGridSizeValue_5.Text = "360"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_0, CType(0, Short))
        Me._mnuViewZoomValue_0.Index = 0
        Me._mnuViewZoomValue_0.Text = "&150%"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_1, CType(1, Short))
        Me._mnuViewZoomValue_1.Index = 1
        Me._mnuViewZoomValue_1.Text = "100% (&Normal)"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_2, CType(2, Short))
        Me._mnuViewZoomValue_2.Index = 2
        Me._mnuViewZoomValue_2.Text = "&75%"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_3, CType(3, Short))
        Me._mnuViewZoomValue_3.Index = 3
        Me._mnuViewZoomValue_3.Text = "&50%"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_4, CType(4, Short))
        Me._mnuViewZoomValue_4.Index = 4
        Me._mnuViewZoomValue_4.Text = "&25%"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_5, CType(5, Short))
        Me._mnuViewZoomValue_5.Index = 5
        Me._mnuViewZoomValue_5.Text = "&Fit in Window"
        '
        'mnuViewZoomValue
        '
        Me.mnuViewZoomValue.SetIndex(Me._mnuViewZoomValue_6, CType(6, Short))
        Me._mnuViewZoomValue_6.Index = 6
        Me._mnuViewZoomValue_6.Text = "&Variable"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuWindow, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileClose, Me.mnuFileBar0, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileSaveAll, Me.mnuFileBar5, Me.mnuSaveAsEMF, Me.mnuSaveAsHTML, Me.mnuFileBar6, Me.mnuFilePrinterSetup, Me.mnuFilePrintPreview, Me.mnuFilePrint, Me.mnuFileBar2, Me._mnuFileMRU_0, Me._mnuFileMRU_1, Me._mnuFileMRU_2, Me._mnuFileMRU_3, Me._mnuFileMRU_4, Me._mnuFileMRU_5, Me.mnuFileBar3, Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Index = 2
        Me.mnuFileClose.Text = "&Close"
        '
        'mnuFileBar0
        '
        Me.mnuFileBar0.Index = 3
        Me.mnuFileBar0.Text = "-"
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Index = 4
        Me.mnuFileSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuFileSave.Text = "&Save"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Index = 5
        Me.mnuFileSaveAs.Text = "Save &As..."
        '
        'mnuFileSaveAll
        '
        Me.mnuFileSaveAll.Enabled = False
        Me.mnuFileSaveAll.Index = 6
        Me.mnuFileSaveAll.Text = "Save A&ll"
        '
        'mnuFileBar5
        '
        Me.mnuFileBar5.Index = 7
        Me.mnuFileBar5.Text = "-"
        '
        'mnuSaveAsEMF
        '
        Me.mnuSaveAsEMF.Index = 8
        Me.mnuSaveAsEMF.Text = "Save As &enhanced metafile..."
        '
        'mnuSaveAsHTML
        '
        Me.mnuSaveAsHTML.Index = 9
        Me.mnuSaveAsHTML.Text = "Save As &HTML File..."
        '
        'mnuFileBar6
        '
        Me.mnuFileBar6.Index = 10
        Me.mnuFileBar6.Text = "-"
        '
        'mnuFilePrinterSetup
        '
        Me.mnuFilePrinterSetup.Enabled = False
        Me.mnuFilePrinterSetup.Index = 11
        Me.mnuFilePrinterSetup.Text = "Printer Set&up..."
        '
        'mnuFilePrintPreview
        '
        Me.mnuFilePrintPreview.Enabled = False
        Me.mnuFilePrintPreview.Index = 12
        Me.mnuFilePrintPreview.Text = "&Print Pre&view"
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Index = 13
        Me.mnuFilePrint.Text = "&Print..."
        '
        'mnuFileBar2
        '
        Me.mnuFileBar2.Index = 14
        Me.mnuFileBar2.Text = "-"
        '
        'mnuFileBar3
        '
        Me.mnuFileBar3.Index = 21
        Me.mnuFileBar3.Text = "-"
        Me.mnuFileBar3.Visible = False
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 22
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHSMProperties, Me.mnuEditBar1, Me.mnuFont, Me.mnuEditBar2, Me.mnuEditFind, Me.mnuEditBar3, Me.mnuEditUndo, Me.mnuEditRedo, Me.mnuEditBar4, Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste, Me.mnuEditBar5, Me.mnuEditDelete, Me.mnuEditBar6, Me.mnuExportEMF, Me.mnuEditBar7, Me.mnuEditSelectAll, Me.mnuEditSelectMode, Me.mnuEditBar8, Me.mnuAutosizeNodes, Me.mnuLocked})
        Me.mnuEdit.Text = "&Edit"
        '
        'mnuHSMProperties
        '
        Me.mnuHSMProperties.Index = 0
        Me.mnuHSMProperties.Text = "HS&M Properties"
        '
        'mnuEditBar1
        '
        Me.mnuEditBar1.Index = 1
        Me.mnuEditBar1.Text = "-"
        '
        'mnuFont
        '
        Me.mnuFont.Index = 2
        Me.mnuFont.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuChangeFont, Me.mnuFixedPitchOnly})
        Me.mnuFont.Text = "F&ont"
        '
        'mnuChangeFont
        '
        Me.mnuChangeFont.Index = 0
        Me.mnuChangeFont.Text = "&Change"
        '
        'mnuFixedPitchOnly
        '
        Me.mnuFixedPitchOnly.Checked = True
        Me.mnuFixedPitchOnly.Index = 1
        Me.mnuFixedPitchOnly.Text = "&Fixed Pitch"
        '
        'mnuEditBar2
        '
        Me.mnuEditBar2.Index = 3
        Me.mnuEditBar2.Text = "-"
        '
        'mnuEditFind
        '
        Me.mnuEditFind.Index = 4
        Me.mnuEditFind.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.mnuEditFind.Text = "&Find"
        '
        'mnuEditBar3
        '
        Me.mnuEditBar3.Index = 5
        Me.mnuEditBar3.Text = "-"
        '
        'mnuEditUndo
        '
        Me.mnuEditUndo.Index = 6
        Me.mnuEditUndo.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.mnuEditUndo.Text = "&Undo"
        '
        'mnuEditRedo
        '
        Me.mnuEditRedo.Index = 7
        Me.mnuEditRedo.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.mnuEditRedo.Text = "&Redo"
        '
        'mnuEditBar4
        '
        Me.mnuEditBar4.Index = 8
        Me.mnuEditBar4.Text = "-"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Index = 9
        Me.mnuEditCut.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuEditCut.Text = "Cu&t"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Index = 10
        Me.mnuEditCopy.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnuEditCopy.Text = "&Copy"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Index = 11
        Me.mnuEditPaste.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.mnuEditPaste.Text = "&Paste"
        '
        'mnuEditBar5
        '
        Me.mnuEditBar5.Index = 12
        Me.mnuEditBar5.Text = "-"
        '
        'mnuEditDelete
        '
        Me.mnuEditDelete.Index = 13
        Me.mnuEditDelete.Text = "&Delete"
        '
        'mnuEditBar6
        '
        Me.mnuEditBar6.Index = 14
        Me.mnuEditBar6.Text = "-"
        '
        'mnuExportEMF
        '
        Me.mnuExportEMF.Index = 15
        Me.mnuExportEMF.Text = "&Export as Enhanced Metafile"
        '
        'mnuEditBar7
        '
        Me.mnuEditBar7.Index = 16
        Me.mnuEditBar7.Text = "-"
        '
        'mnuEditSelectAll
        '
        Me.mnuEditSelectAll.Index = 17
        Me.mnuEditSelectAll.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuEditSelectAll.Text = "Select &All"
        '
        'mnuEditSelectMode
        '
        Me.mnuEditSelectMode.Index = 18
        Me.mnuEditSelectMode.Text = "&Select Mode"
        '
        'mnuEditBar8
        '
        Me.mnuEditBar8.Index = 19
        Me.mnuEditBar8.Text = "-"
        '
        'mnuAutosizeNodes
        '
        Me.mnuAutosizeNodes.Index = 20
        Me.mnuAutosizeNodes.Text = "Autosize &Nodes"
        '
        'mnuLocked
        '
        Me.mnuLocked.Index = 21
        Me.mnuLocked.Text = "&Locked"
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuViewToolbar, Me.mnuViewStatusBar, Me.mnuHideComments, Me.mnuViewBar0, Me.mnuViewGrid, Me.mnuViewBar1, Me.mnuViewZoom})
        Me.mnuView.Text = "&View"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.Checked = True
        Me.mnuViewToolbar.Index = 0
        Me.mnuViewToolbar.Text = "&Toolbar"
        '
        'mnuViewStatusBar
        '
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.Index = 1
        Me.mnuViewStatusBar.Text = "&Status Bar"
        '
        'mnuHideComments
        '
        Me.mnuHideComments.Index = 2
        Me.mnuHideComments.Text = "&Hide Comments: '//'"
        '
        'mnuViewBar0
        '
        Me.mnuViewBar0.Index = 3
        Me.mnuViewBar0.Text = "-"
        '
        'mnuViewGrid
        '
        Me.mnuViewGrid.Index = 4
        Me.mnuViewGrid.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuViewShowGrid, Me.mnuViewSnapToGrid, Me.mnuViewGridSize})
        Me.mnuViewGrid.Text = "&Grid"
        '
        'mnuViewShowGrid
        '
        Me.mnuViewShowGrid.Index = 0
        Me.mnuViewShowGrid.Text = "&Show grid"
        '
        'mnuViewSnapToGrid
        '
        Me.mnuViewSnapToGrid.Index = 1
        Me.mnuViewSnapToGrid.Text = "S&nap to grid"
        '
        'mnuViewGridSize
        '
        Me.mnuViewGridSize.Index = 2
        Me.mnuViewGridSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._mnuViewGridSizeValue_0, Me._mnuViewGridSizeValue_1, Me._mnuViewGridSizeValue_2, Me._mnuViewGridSizeValue_3, Me._mnuViewGridSizeValue_4, Me._mnuViewGridSizeValue_5})
        Me.mnuViewGridSize.Text = "&Grid Size"
        '
        'mnuViewBar1
        '
        Me.mnuViewBar1.Index = 5
        Me.mnuViewBar1.Text = "-"
        '
        'mnuViewZoom
        '
        Me.mnuViewZoom.Index = 6
        Me.mnuViewZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._mnuViewZoomValue_0, Me._mnuViewZoomValue_1, Me._mnuViewZoomValue_2, Me._mnuViewZoomValue_3, Me._mnuViewZoomValue_4, Me._mnuViewZoomValue_5, Me._mnuViewZoomValue_6})
        Me.mnuViewZoom.Text = "&Zoom"
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 3
        Me.mnuWindow.MdiList = True
        Me.mnuWindow.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuWindowCascade, Me.mnuWindowTileHorizontal, Me.mnuWindowTileVertical, Me.mnuWindowArrangeIcons})
        Me.mnuWindow.Text = "&Window"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Index = 0
        Me.mnuWindowCascade.Text = "&Cascade"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Index = 1
        Me.mnuWindowTileHorizontal.Text = "Tile &Horizontally"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Index = 2
        Me.mnuWindowTileVertical.Text = "&Tile Vertically"
        '
        'mnuWindowArrangeIcons
        '
        Me.mnuWindowArrangeIcons.Index = 3
        Me.mnuWindowArrangeIcons.Text = "&Reorganise"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._mnuHelpAbout_0, Me._mnuHelpAbout_1})
        Me.mnuHelp.Text = "&?"
        '
        'frmDoc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(498, 330)
        Me.Controls.Add(Me.AddFlow1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 48)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmDoc"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        CType(Me.AddFlow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFileMRU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuViewGridSizeValue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuViewZoomValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Public WithEvents AddFlow1 As AxAddFlow4Lib.AxAddFlow
	Public WithEvents mnuFileMRU As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuHelpAbout As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuViewGridSizeValue As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
	Public WithEvents mnuViewZoomValue As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileClose As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar0 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSave As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSaveAs As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileSaveAll As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveAsEMF As System.Windows.Forms.MenuItem
    Public WithEvents mnuSaveAsHTML As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar6 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFilePrinterSetup As System.Windows.Forms.MenuItem
    Public WithEvents mnuFilePrintPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnuFilePrint As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_1 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_3 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Public WithEvents mnuFile As System.Windows.Forms.MenuItem
    Public WithEvents mnuHSMProperties As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuChangeFont As System.Windows.Forms.MenuItem
    Public WithEvents mnuFixedPitchOnly As System.Windows.Forms.MenuItem
    Public WithEvents mnuFont As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar2 As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditFind As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar3 As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditUndo As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditRedo As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditCut As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditCopy As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditPaste As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditDelete As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar6 As System.Windows.Forms.MenuItem
    Public WithEvents mnuExportEMF As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar7 As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditSelectAll As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditSelectMode As System.Windows.Forms.MenuItem
    Public WithEvents mnuEditBar8 As System.Windows.Forms.MenuItem
    Public WithEvents mnuAutosizeNodes As System.Windows.Forms.MenuItem
    Public WithEvents mnuLocked As System.Windows.Forms.MenuItem
    Public WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewToolbar As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewStatusBar As System.Windows.Forms.MenuItem
    Public WithEvents mnuHideComments As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewBar0 As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewShowGrid As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewSnapToGrid As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_1 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_3 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewGridSizeValue_5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewGridSize As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewGrid As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewBar1 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_1 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_3 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_5 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuViewZoomValue_6 As System.Windows.Forms.MenuItem
    Public WithEvents mnuViewZoom As System.Windows.Forms.MenuItem
    Public WithEvents mnuView As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowCascade As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTileHorizontal As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowTileVertical As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindowArrangeIcons As System.Windows.Forms.MenuItem
    Public WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelpAbout_0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuHelpAbout_1 As System.Windows.Forms.MenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region
End Class
