Partial Class frmPropGraph
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropGraph))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        ToolTip1.Active = True
        Me.frmSubEstados = New System.Windows.Forms.GroupBox()
        Me.cmbEnlaces = New System.Windows.Forms.ComboBox()
        Me.cmdEnlace = New System.Windows.Forms.Button()
        Me.txtParametrosGraph = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdValidar = New System.Windows.Forms.Button()
        Me.txtNombreGraph = New System.Windows.Forms.TextBox()
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.txtHeader = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblInicializacion = New System.Windows.Forms.Label()
        Me.txtInicializacion = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtBeforeAction = New AxCodeMax.AxCodeMax()
        Me.lblAcciones = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDefault = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAfterAction = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.txtFinalAction = New AxCodeMax.AxCodeMax()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.chkGenFuncEnd = New System.Windows.Forms.CheckBox()
        Me.chkAnsiComment = New System.Windows.Forms.CheckBox()
        Me.chkGenDebugInfo = New System.Windows.Forms.CheckBox()
        Me.chkGenFuncInit = New System.Windows.Forms.CheckBox()
        Me.lblParametros = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        CType(Me.txtHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtInicializacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBeforeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAfterAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFinalAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Text = "FSM properties"
        Me.ClientSize = New System.Drawing.Size(559, 478)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' The layout is computed in twips in code; Mono's font-based scaling would distort it and
        ' make the stored window size grow at every start.
        Me.AutoScale = False
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.MaximizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmPropGraph"
        Me.frmSubEstados.Text = "SubStates"
        Me.frmSubEstados.Size = New System.Drawing.Size(289, 81)
        Me.frmSubEstados.Location = New System.Drawing.Point(8, 392)
        Me.frmSubEstados.TabIndex = 10
        Me.frmSubEstados.BackColor = System.Drawing.SystemColors.Control
        Me.frmSubEstados.Enabled = True
        Me.frmSubEstados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmSubEstados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmSubEstados.Visible = True
        Me.frmSubEstados.Name = "frmSubEstados"
        Me.cmbEnlaces.BackColor = System.Drawing.Color.FromArgb(192, 255, 192)
        Me.cmbEnlaces.Size = New System.Drawing.Size(273, 21)
        Me.cmbEnlaces.Location = New System.Drawing.Point(8, 16)
        Me.cmbEnlaces.Sorted = True
        Me.cmbEnlaces.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEnlaces.TabIndex = 3
        Me.cmbEnlaces.Visible = False
        Me.cmbEnlaces.CausesValidation = True
        Me.cmbEnlaces.Enabled = True
        Me.cmbEnlaces.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbEnlaces.IntegralHeight = True
        Me.cmbEnlaces.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbEnlaces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbEnlaces.TabStop = True
        Me.cmbEnlaces.Name = "cmbEnlaces"
        Me.cmdEnlace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdEnlace.Text = "Open Child_FSM"
        Me.cmdEnlace.Size = New System.Drawing.Size(273, 25)
        Me.cmdEnlace.Location = New System.Drawing.Point(8, 48)
        Me.cmdEnlace.TabIndex = 4
        Me.cmdEnlace.Visible = False
        Me.cmdEnlace.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEnlace.CausesValidation = True
        Me.cmdEnlace.Enabled = True
        Me.cmdEnlace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEnlace.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEnlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEnlace.TabStop = True
        Me.cmdEnlace.Name = "cmdEnlace"
        Me.txtParametrosGraph.AutoSize = False
        Me.txtParametrosGraph.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtParametrosGraph.Size = New System.Drawing.Size(481, 22)
        Me.txtParametrosGraph.Location = New System.Drawing.Point(72, 32)
        Me.txtParametrosGraph.TabIndex = 1
        Me.txtParametrosGraph.AcceptsReturn = True
        Me.txtParametrosGraph.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtParametrosGraph.BackColor = System.Drawing.SystemColors.Window
        Me.txtParametrosGraph.CausesValidation = True
        Me.txtParametrosGraph.Enabled = True
        Me.txtParametrosGraph.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtParametrosGraph.HideSelection = True
        Me.txtParametrosGraph.ReadOnly = False
        Me.txtParametrosGraph.MaxLength = 0
        Me.txtParametrosGraph.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtParametrosGraph.Multiline = False
        Me.txtParametrosGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtParametrosGraph.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtParametrosGraph.TabStop = True
        Me.txtParametrosGraph.Visible = True
        Me.txtParametrosGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtParametrosGraph.Name = "txtParametrosGraph"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.cmdCancelar
        Me.cmdCancelar.Text = "Cancel"
        Me.cmdCancelar.Size = New System.Drawing.Size(249, 25)
        Me.cmdCancelar.Location = New System.Drawing.Point(304, 440)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancelar.CausesValidation = True
        Me.cmdCancelar.Enabled = True
        Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancelar.TabStop = True
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdValidar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdValidar.Text = "Ok"
        Me.cmdValidar.Size = New System.Drawing.Size(249, 25)
        Me.cmdValidar.Location = New System.Drawing.Point(304, 408)
        Me.cmdValidar.TabIndex = 5
        Me.cmdValidar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidar.CausesValidation = True
        Me.cmdValidar.Enabled = True
        Me.cmdValidar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidar.TabStop = True
        Me.cmdValidar.Name = "cmdValidar"
        Me.txtNombreGraph.AutoSize = False
        Me.txtNombreGraph.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
        Me.txtNombreGraph.Enabled = False
        Me.txtNombreGraph.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreGraph.Size = New System.Drawing.Size(297, 22)
        Me.txtNombreGraph.Location = New System.Drawing.Point(72, 8)
        Me.txtNombreGraph.TabIndex = 0
        Me.txtNombreGraph.TabStop = False
        Me.txtNombreGraph.AcceptsReturn = True
        Me.txtNombreGraph.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNombreGraph.CausesValidation = True
        Me.txtNombreGraph.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombreGraph.HideSelection = True
        Me.txtNombreGraph.ReadOnly = False
        Me.txtNombreGraph.MaxLength = 0
        Me.txtNombreGraph.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombreGraph.Multiline = False
        Me.txtNombreGraph.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombreGraph.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtNombreGraph.Visible = True
        Me.txtNombreGraph.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNombreGraph.Name = "txtNombreGraph"
        Me.SSTab1.Size = New System.Drawing.Size(545, 321)
        Me.SSTab1.Location = New System.Drawing.Point(8, 64)
        Me.SSTab1.TabIndex = 2
        Me.SSTab1.SelectedIndex = 1
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Name = "SSTab1"
        Me._SSTab1_TabPage0.Text = "Header"
        Me.lblHeader.Text = "Module header:"
        Me.lblHeader.Size = New System.Drawing.Size(74, 13)
        Me.lblHeader.Location = New System.Drawing.Point(16, 24)
        Me.lblHeader.TabIndex = 26
        ToolTip1.SetToolTip(Me.lblHeader, "Header file comments")
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblHeader.BackColor = System.Drawing.SystemColors.Control
        Me.lblHeader.Enabled = True
        Me.lblHeader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHeader.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHeader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHeader.UseMnemonic = True
        Me.lblHeader.Visible = True
        Me.lblHeader.AutoSize = True
        Me.lblHeader.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblHeader.Name = "lblHeader"
        Me.txtHeader.OcxState = CType(resources.GetObject("txtHeader.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtHeader.Size = New System.Drawing.Size(529, 267)
        Me.txtHeader.Location = New System.Drawing.Point(8, 44)
        Me.txtHeader.TabIndex = 25
        Me.txtHeader.Name = "txtHeader"
        Me._SSTab1_TabPage1.Text = "Initialization"
        Me.lblInicializacion.Text = "Module initializations (definition and external declarations to the function):"
        Me.lblInicializacion.Size = New System.Drawing.Size(342, 13)
        Me.lblInicializacion.Location = New System.Drawing.Point(16, 24)
        Me.lblInicializacion.TabIndex = 22
        ToolTip1.SetToolTip(Me.lblInicializacion, "Code to be put inside the initialization area")
        Me.lblInicializacion.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblInicializacion.BackColor = System.Drawing.SystemColors.Control
        Me.lblInicializacion.Enabled = True
        Me.lblInicializacion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInicializacion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInicializacion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInicializacion.UseMnemonic = True
        Me.lblInicializacion.Visible = True
        Me.lblInicializacion.AutoSize = True
        Me.lblInicializacion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblInicializacion.Name = "lblInicializacion"
        Me.txtInicializacion.OcxState = CType(resources.GetObject("txtInicializacion.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtInicializacion.Size = New System.Drawing.Size(529, 267)
        Me.txtInicializacion.Location = New System.Drawing.Point(8, 44)
        Me.txtInicializacion.TabIndex = 21
        Me.txtInicializacion.Name = "txtInicializacion"
        Me._SSTab1_TabPage2.Text = "PreProcess"
        Me.txtBeforeAction.OcxState = CType(resources.GetObject("txtBeforeAction.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtBeforeAction.Size = New System.Drawing.Size(529, 267)
        Me.txtBeforeAction.Location = New System.Drawing.Point(8, 44)
        Me.txtBeforeAction.TabIndex = 23
        Me.txtBeforeAction.Name = "txtBeforeAction"
        Me.lblAcciones.Text = "Actions to be executed before to process a state."
        Me.lblAcciones.Size = New System.Drawing.Size(232, 13)
        Me.lblAcciones.Location = New System.Drawing.Point(16, 24)
        Me.lblAcciones.TabIndex = 24
        ToolTip1.SetToolTip(Me.lblAcciones, "Actions executed into the fsm-function before analyze the state.")
        Me.lblAcciones.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblAcciones.BackColor = System.Drawing.SystemColors.Control
        Me.lblAcciones.Enabled = True
        Me.lblAcciones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAcciones.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAcciones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAcciones.UseMnemonic = True
        Me.lblAcciones.Visible = True
        Me.lblAcciones.AutoSize = True
        Me.lblAcciones.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblAcciones.Name = "lblAcciones"
        Me._SSTab1_TabPage3.Text = "DefaultCase"
        Me.Label3.Text = "Executed in the case that the dispatcher points to a invalid state. (included to" & _
        " be MISRA compliance)."
        Me.Label3.Size = New System.Drawing.Size(478, 13)
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.TabIndex = 16
        ToolTip1.SetToolTip(Me.Label3, "Never is reached except if the user modify directly the internal state index, th" & _
        "is exist only to be MISRA compliance and only works for switch case models.")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Enabled = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.UseMnemonic = True
        Me.Label3.Visible = True
        Me.Label3.AutoSize = True
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label3.Name = "Label3"
        Me.txtDefault.OcxState = CType(resources.GetObject("txtDefault.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtDefault.Size = New System.Drawing.Size(529, 267)
        Me.txtDefault.Location = New System.Drawing.Point(8, 44)
        Me.txtDefault.TabIndex = 15
        Me.txtDefault.Name = "txtDefault"
        Me._SSTab1_TabPage4.Text = "PostProcess"
        Me.Label1.Text = "Actions to be executed after process a state."
        Me.Label1.Size = New System.Drawing.Size(211, 16)
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.TabIndex = 18
        ToolTip1.SetToolTip(Me.Label1, "Actions executed into the fsm-function after analyze the state.")
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Enabled = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.UseMnemonic = True
        Me.Label1.Visible = True
        Me.Label1.AutoSize = True
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label1.Name = "Label1"
        Me.txtAfterAction.OcxState = CType(resources.GetObject("txtAfterAction.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtAfterAction.Size = New System.Drawing.Size(529, 267)
        Me.txtAfterAction.Location = New System.Drawing.Point(8, 44)
        Me.txtAfterAction.TabIndex = 17
        Me.txtAfterAction.Name = "txtAfterAction"
        Me._SSTab1_TabPage5.Text = "ExtraCode"
        Me.txtFinalAction.OcxState = CType(resources.GetObject("txtFinalAction.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtFinalAction.Size = New System.Drawing.Size(529, 267)
        Me.txtFinalAction.Location = New System.Drawing.Point(8, 44)
        Me.txtFinalAction.TabIndex = 19
        Me.txtFinalAction.Name = "txtFinalAction"
        Me.Label2.Text = "Code area located in the bottom of the module (outside of the FSM-Function)"
        Me.Label2.Size = New System.Drawing.Size(360, 13)
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.TabIndex = 20
        ToolTip1.SetToolTip(Me.Label2, "This is the user functions implementation area")
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Enabled = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.UseMnemonic = True
        Me.Label2.Visible = True
        Me.Label2.AutoSize = True
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Label2.Name = "Label2"
        Me._SSTab1_TabPage6.Text = "Options"
        Me.chkGenFuncEnd.Size = New System.Drawing.Size(521, 17)
        Me.chkGenFuncEnd.Location = New System.Drawing.Point(8, 80)
        Me.chkGenFuncEnd.TabIndex = 11
        ToolTip1.SetToolTip(Me.chkGenFuncEnd, "Exported function that confirm if a final node has been reached")
        Me.chkGenFuncEnd.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkGenFuncEnd.BackColor = System.Drawing.SystemColors.Control
        Me.chkGenFuncEnd.Text = ""
        Me.chkGenFuncEnd.CausesValidation = True
        Me.chkGenFuncEnd.Enabled = True
        Me.chkGenFuncEnd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGenFuncEnd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGenFuncEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGenFuncEnd.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkGenFuncEnd.TabStop = True
        Me.chkGenFuncEnd.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkGenFuncEnd.Visible = True
        Me.chkGenFuncEnd.Name = "chkGenFuncEnd"
        Me.chkAnsiComment.Text = "Generate comments in ANSI-C style (/* */)"
        Me.chkAnsiComment.Size = New System.Drawing.Size(233, 17)
        Me.chkAnsiComment.Location = New System.Drawing.Point(8, 144)
        Me.chkAnsiComment.TabIndex = 12
        ToolTip1.SetToolTip(Me.chkAnsiComment, "Change the comments // to /* */")
        Me.chkAnsiComment.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkAnsiComment.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnsiComment.CausesValidation = True
        Me.chkAnsiComment.Enabled = True
        Me.chkAnsiComment.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnsiComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAnsiComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAnsiComment.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkAnsiComment.TabStop = True
        Me.chkAnsiComment.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkAnsiComment.Visible = True
        Me.chkAnsiComment.Name = "chkAnsiComment"
        Me.chkGenDebugInfo.Text = "Generate debug Info: ""FSM_NAME(), FSM_STATE_NAME()  and  FSM_TRANS_NUMBER()"""
        Me.chkGenDebugInfo.Size = New System.Drawing.Size(473, 17)
        Me.chkGenDebugInfo.Location = New System.Drawing.Point(8, 112)
        Me.chkGenDebugInfo.TabIndex = 13
        ToolTip1.SetToolTip(Me.chkGenDebugInfo, "Macro that returns a string with the name of the state")
        Me.chkGenDebugInfo.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkGenDebugInfo.BackColor = System.Drawing.SystemColors.Control
        Me.chkGenDebugInfo.CausesValidation = True
        Me.chkGenDebugInfo.Enabled = True
        Me.chkGenDebugInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGenDebugInfo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGenDebugInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGenDebugInfo.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkGenDebugInfo.TabStop = True
        Me.chkGenDebugInfo.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkGenDebugInfo.Visible = True
        Me.chkGenDebugInfo.Name = "chkGenDebugInfo"
        Me.chkGenFuncInit.Size = New System.Drawing.Size(521, 17)
        Me.chkGenFuncInit.Location = New System.Drawing.Point(8, 48)
        Me.chkGenFuncInit.TabIndex = 14
        ToolTip1.SetToolTip(Me.chkGenFuncInit, "Exported function that restart the FSM")
        Me.chkGenFuncInit.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkGenFuncInit.BackColor = System.Drawing.SystemColors.Control
        Me.chkGenFuncInit.Text = ""
        Me.chkGenFuncInit.CausesValidation = True
        Me.chkGenFuncInit.Enabled = True
        Me.chkGenFuncInit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGenFuncInit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGenFuncInit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGenFuncInit.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkGenFuncInit.TabStop = True
        Me.chkGenFuncInit.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkGenFuncInit.Visible = True
        Me.chkGenFuncInit.Name = "chkGenFuncInit"
        Me.lblParametros.Text = "Parameters:"
        Me.lblParametros.Size = New System.Drawing.Size(56, 13)
        Me.lblParametros.Location = New System.Drawing.Point(8, 32)
        Me.lblParametros.TabIndex = 9
        ToolTip1.SetToolTip(Me.lblParametros, "Parameters of the FSM visible function")
        Me.lblParametros.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblParametros.BackColor = System.Drawing.SystemColors.Control
        Me.lblParametros.Enabled = True
        Me.lblParametros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblParametros.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblParametros.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblParametros.UseMnemonic = True
        Me.lblParametros.Visible = True
        Me.lblParametros.AutoSize = True
        Me.lblParametros.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblParametros.Name = "lblParametros"
        Me.lblVersion.Text = "FSM Signature:"
        Me.lblVersion.Size = New System.Drawing.Size(73, 13)
        Me.lblVersion.Location = New System.Drawing.Point(376, 8)
        Me.lblVersion.TabIndex = 8
        ToolTip1.SetToolTip(Me.lblVersion, "Format version of the FSM file")
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
        Me.lblVersion.Enabled = True
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.UseMnemonic = True
        Me.lblVersion.Visible = True
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblVersion.Name = "lblVersion"
        Me.lblNombre.Text = "Name:"
        Me.lblNombre.Size = New System.Drawing.Size(31, 13)
        Me.lblNombre.Location = New System.Drawing.Point(8, 8)
        Me.lblNombre.TabIndex = 7
        ToolTip1.SetToolTip(Me.lblNombre, "Name of the FSM visible function")
        Me.lblNombre.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblNombre.BackColor = System.Drawing.SystemColors.Control
        Me.lblNombre.Enabled = True
        Me.lblNombre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNombre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNombre.UseMnemonic = True
        Me.lblNombre.Visible = True
        Me.lblNombre.AutoSize = True
        Me.lblNombre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblNombre.Name = "lblNombre"
        Me.Controls.Add(frmSubEstados)
        Me.Controls.Add(txtParametrosGraph)
        Me.Controls.Add(cmdCancelar)
        Me.Controls.Add(cmdValidar)
        Me.Controls.Add(txtNombreGraph)
        Me.Controls.Add(SSTab1)
        Me.Controls.Add(lblParametros)
        Me.Controls.Add(lblVersion)
        Me.Controls.Add(lblNombre)
        Me.frmSubEstados.Controls.Add(cmbEnlaces)
        Me.frmSubEstados.Controls.Add(cmdEnlace)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage6)
        Me._SSTab1_TabPage0.Controls.Add(lblHeader)
        Me._SSTab1_TabPage0.Controls.Add(txtHeader)
        Me._SSTab1_TabPage1.Controls.Add(lblInicializacion)
        Me._SSTab1_TabPage1.Controls.Add(txtInicializacion)
        Me._SSTab1_TabPage2.Controls.Add(txtBeforeAction)
        Me._SSTab1_TabPage2.Controls.Add(lblAcciones)
        Me._SSTab1_TabPage3.Controls.Add(Label3)
        Me._SSTab1_TabPage3.Controls.Add(txtDefault)
        Me._SSTab1_TabPage4.Controls.Add(Label1)
        Me._SSTab1_TabPage4.Controls.Add(txtAfterAction)
        Me._SSTab1_TabPage5.Controls.Add(txtFinalAction)
        Me._SSTab1_TabPage5.Controls.Add(Label2)
        Me._SSTab1_TabPage6.Controls.Add(chkGenFuncEnd)
        Me._SSTab1_TabPage6.Controls.Add(chkAnsiComment)
        Me._SSTab1_TabPage6.Controls.Add(chkGenDebugInfo)
        Me._SSTab1_TabPage6.Controls.Add(chkGenFuncInit)
        CType(Me.txtFinalAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAfterAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBeforeAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtInicializacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHeader, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
    End Sub

    Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents cmbEnlaces As System.Windows.Forms.ComboBox
    Public WithEvents cmdEnlace As System.Windows.Forms.Button
    Public WithEvents frmSubEstados As System.Windows.Forms.GroupBox
    Public WithEvents txtParametrosGraph As System.Windows.Forms.TextBox
    Public WithEvents cmdCancelar As System.Windows.Forms.Button
    Public WithEvents cmdValidar As System.Windows.Forms.Button
    Public WithEvents txtNombreGraph As System.Windows.Forms.TextBox
    Public WithEvents lblHeader As System.Windows.Forms.Label
    Public WithEvents txtHeader As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents lblInicializacion As System.Windows.Forms.Label
    Public WithEvents txtInicializacion As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents txtBeforeAction As AxCodeMax.AxCodeMax
    Public WithEvents lblAcciones As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtDefault As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtAfterAction As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents txtFinalAction As AxCodeMax.AxCodeMax
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents chkGenFuncEnd As System.Windows.Forms.CheckBox
    Public WithEvents chkAnsiComment As System.Windows.Forms.CheckBox
    Public WithEvents chkGenDebugInfo As System.Windows.Forms.CheckBox
    Public WithEvents chkGenFuncInit As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents lblParametros As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label
    Public WithEvents lblNombre As System.Windows.Forms.Label
    '''<summary>
    ''' Required by the Visual Basic .NET Windows Form Designer
    '''</summary>
    Private components As System.ComponentModel.IContainer
#End Region
End Class
