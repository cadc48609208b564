Option Strict Off
Option Explicit On

Partial Class frmMain
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusBar1 = New AxMSComctlLib.AxStatusBar
        Me.ImageList = New AxMSComctlLib.AxImageList
        Me.Toolbar1 = New AxMSComctlLib.AxToolbar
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
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.mnuFileBar0 = New System.Windows.Forms.MenuItem
        Me.mnuFileBar4 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.mnuViewToolbar = New System.Windows.Forms.MenuItem
        Me.mnuViewStatusBar = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Toolbar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuFileMRU, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar1.Location = New System.Drawing.Point(0, 263)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.OcxState = CType(resources.GetObject("StatusBar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.StatusBar1.Size = New System.Drawing.Size(458, 17)
        Me.StatusBar1.TabIndex = 1
        '
        'ImageList
        '
        Me.ImageList.Enabled = True
        Me.ImageList.Location = New System.Drawing.Point(40, 64)
        Me.ImageList.Name = "ImageList"
        Me.ImageList.OcxState = CType(resources.GetObject("ImageList.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageList.Size = New System.Drawing.Size(38, 38)
        Me.ImageList.TabIndex = 3
        '
        'Toolbar1
        '
        Me.Toolbar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Toolbar1.Location = New System.Drawing.Point(0, 0)
        Me.Toolbar1.Name = "Toolbar1"
        Me.Toolbar1.OcxState = CType(resources.GetObject("Toolbar1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Toolbar1.Size = New System.Drawing.Size(458, 28)
        Me.Toolbar1.TabIndex = 0
        '
        'Toolbar buttons, status bar panels and images: they lived only in the controls' OcxState
        'data. The images are blank placeholders; each button shows its key as a caption.
        '
        Me.ImageList.ListImages.Add(, "loc", New System.Drawing.Bitmap(16, 16))
        Me.ImageList.ListImages.Add(, "unl", New System.Drawing.Bitmap(16, 16))
        Me.Toolbar1.ImageList = Me.ImageList
        For Each sButton As String In New String() {"new:New", "ope:Open", "sav:Save", "|", "pri:Print", "pre:Preview", "|", "cut:Cut", "cop:Copy", "pas:Paste", "fin:Find", "und:Undo", "rdo:Redo", "|", "red:Redraw", "fon:Font", "enl:Enlarge", "|", _
                "poi:Pointer", "sta:State", "prc:Process", "ini:Initial", "inh:Initial with history", "and:AND", "lbl:Label", "rem:Remark", "|", "cur:Curve", "bez:Bezier", "lin:Polyline", "|", "loc:Lock/Unlock", "val:Validate"}
            If sButton = "|" Then
                Me.Toolbar1.Buttons.Add(, , , MSComctlLib.ButtonStyleConstants.tbrSeparator)
            Else
                Dim sKey As String = Microsoft.VisualBasic.Left(sButton, 3)
                With Me.Toolbar1.Buttons.Add(, sKey, sKey, IIf(InStr("poi sta prc ini inh and lbl rem cur bez lin", sKey) > 0, MSComctlLib.ButtonStyleConstants.tbrButtonGroup, IIf(sKey = "val", MSComctlLib.ButtonStyleConstants.tbrCheck, MSComctlLib.ButtonStyleConstants.tbrDefault)))
                    .ToolTipText = Mid(sButton, 5)
                End With
            End If
        Next
        Me.Toolbar1.Buttons.Item("loc").Image = "unl"
        Me.StatusBar1.Panels.Add(, "sta").AutoSize = MSComctlLib.SbrAutoSizeConstants.sbrSpring
        Me.StatusBar1.Panels.Add(, "dbg")
        '
        'mnuFileMRU
        '
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_0, CType(0, Short))
        Me._mnuFileMRU_0.Index = 3
        Me._mnuFileMRU_0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_0.Text = ""
        Me._mnuFileMRU_0.Visible = False
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_1, CType(1, Short))
        Me._mnuFileMRU_1.Index = 4
        Me._mnuFileMRU_1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_1.Text = ""
        Me._mnuFileMRU_1.Visible = False
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_2, CType(2, Short))
        Me._mnuFileMRU_2.Index = 5
        Me._mnuFileMRU_2.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_2.Text = ""
        Me._mnuFileMRU_2.Visible = False
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_3, CType(3, Short))
        Me._mnuFileMRU_3.Index = 6
        Me._mnuFileMRU_3.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_3.Text = ""
        Me._mnuFileMRU_3.Visible = False
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_4, CType(4, Short))
        Me._mnuFileMRU_4.Index = 7
        Me._mnuFileMRU_4.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_4.Text = ""
        Me._mnuFileMRU_4.Visible = False
        Me.mnuFileMRU.SetIndex(Me._mnuFileMRU_5, CType(5, Short))
        Me._mnuFileMRU_5.Index = 8
        Me._mnuFileMRU_5.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuFileMRU_5.Text = ""
        Me._mnuFileMRU_5.Visible = False
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_0, CType(0, Short))
        Me._mnuHelpAbout_0.Index = 0
        Me._mnuHelpAbout_0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuHelpAbout_0.Text = "&Help"
        Me.mnuHelpAbout.SetIndex(Me._mnuHelpAbout_1, CType(1, Short))
        Me._mnuHelpAbout_1.Index = 1
        Me._mnuHelpAbout_1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._mnuHelpAbout_1.Text = "&About..."
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuView, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileBar0, Me._mnuFileMRU_0, Me._mnuFileMRU_1, Me._mnuFileMRU_2, Me._mnuFileMRU_3, Me._mnuFileMRU_4, Me._mnuFileMRU_5, Me.mnuFileBar4, Me.mnuFileExit})
        Me.mnuFile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileNew.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuFileOpen.Text = "&Open"
        '
        'mnuFileBar0
        '
        Me.mnuFileBar0.Index = 2
        Me.mnuFileBar0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileBar0.Text = "-"
        '
        'mnuFileBar4
        '
        Me.mnuFileBar4.Index = 9
        Me.mnuFileBar4.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileBar4.Text = "-"
        Me.mnuFileBar4.Visible = False
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 10
        Me.mnuFileExit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuView
        '
        Me.mnuView.Index = 1
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuViewToolbar, Me.mnuViewStatusBar})
        Me.mnuView.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuView.Text = "&View"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.Checked = True
        Me.mnuViewToolbar.Index = 0
        Me.mnuViewToolbar.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuViewToolbar.Text = "&Toolbar"
        '
        'mnuViewStatusBar
        '
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.Index = 1
        Me.mnuViewStatusBar.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuViewStatusBar.Text = "&Status Bar"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._mnuHelpAbout_0, Me._mnuHelpAbout_1})
        Me.mnuHelp.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.mnuHelp.Text = "&?"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(458, 280)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ImageList)
        Me.Controls.Add(Me.Toolbar1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(11, 57)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "MDIForm1"
        CType(Me.StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Toolbar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuFileMRU, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnuHelpAbout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Dim components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents StatusBar1 As AxMSComctlLib.AxStatusBar
    Public WithEvents ImageList As AxMSComctlLib.AxImageList
	Public WithEvents Toolbar1 As AxMSComctlLib.AxToolbar
    Public WithEvents mnuFileMRU As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
    Public WithEvents mnuHelpAbout As Microsoft.VisualBasic.Compatibility.VB6.MenuItemArray
    Public WithEvents mnuFileNew As System.Windows.Forms.MenuItem
	Public WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_0 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_1 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_2 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_3 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_4 As System.Windows.Forms.MenuItem
    Public WithEvents _mnuFileMRU_5 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileBar4 As System.Windows.Forms.MenuItem
    Public WithEvents mnuFileExit As System.Windows.Forms.MenuItem
	Public WithEvents mnuFile As System.Windows.Forms.MenuItem
	Public WithEvents mnuViewToolbar As System.Windows.Forms.MenuItem
	Public WithEvents mnuViewStatusBar As System.Windows.Forms.MenuItem
	Public WithEvents mnuView As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelpAbout_0 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelpAbout_1 As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelp As System.Windows.Forms.MenuItem
	Public MainMenu1 As System.Windows.Forms.MainMenu
#End Region 
End Class
