Option Strict Off
Option Explicit On
Partial Friend Class frmPropState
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

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents txtAccionInput As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txtAccionMoore As AxCodeMax.AxCodeMax
    Public WithEvents lblAcciones As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents txtAccionElse As AxCodeMax.AxCodeMax
    Public WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents txtAccionOutput As AxCodeMax.AxCodeMax
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents _SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents chkGenFunctionIsIn As System.Windows.Forms.CheckBox
    Public WithEvents chkGenFunctionGoto As System.Windows.Forms.CheckBox
    Public WithEvents _SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents cmdEnlace As System.Windows.Forms.Button
	Public WithEvents cmbEnlaces As System.Windows.Forms.ComboBox
    Public WithEvents frmSubEstados As System.Windows.Forms.GroupBox
	Public WithEvents txtIndice As System.Windows.Forms.TextBox
	Public WithEvents cmdCancelar As System.Windows.Forms.Button
	Public WithEvents cmdValidar As System.Windows.Forms.Button
	Public WithEvents txtNombre As System.Windows.Forms.TextBox
	Public WithEvents lblIndice As System.Windows.Forms.Label
    Public WithEvents lblNombre As System.Windows.Forms.Label
    '--NOTE: The following procedure is required by the Windows Form Designer
    '--It can be modified using the Windows Form Designer.
    '--Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropState))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        ToolTip1.Active = True
        Me.SSTab1 = New System.Windows.Forms.TabControl()
        Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccionInput = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtAccionMoore = New AxCodeMax.AxCodeMax()
        Me.lblAcciones = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAccionElse = New AxCodeMax.AxCodeMax()
        Me._SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtAccionOutput = New AxCodeMax.AxCodeMax()
        Me.Label2 = New System.Windows.Forms.Label()
        Me._SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkGenFunctionIsIn = New System.Windows.Forms.CheckBox()
        Me.chkGenFunctionGoto = New System.Windows.Forms.CheckBox()
        Me.frmSubEstados = New System.Windows.Forms.GroupBox()
        Me.cmdEnlace = New System.Windows.Forms.Button()
        Me.cmbEnlaces = New System.Windows.Forms.ComboBox()
        Me.txtIndice = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdValidar = New System.Windows.Forms.Button()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblIndice = New System.Windows.Forms.Label()
        Me.lblNombre = New System.Windows.Forms.Label()
        CType(Me.txtAccionInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccionMoore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccionElse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAccionOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Text = "State properties"
        Me.ClientSize = New System.Drawing.Size(559, 478)
        Me.Location = New System.Drawing.Point(4, 28)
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
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmPropState"
        Me.SSTab1.Size = New System.Drawing.Size(545, 345)
        Me.SSTab1.Location = New System.Drawing.Point(8, 40)
        Me.SSTab1.TabIndex = 2
        Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
        Me.SSTab1.Name = "SSTab1"
        Me._SSTab1_TabPage0.Text = "Entry"
        Me.Label1.Text = "Actions to be done one time when entry:"
        Me.Label1.Size = New System.Drawing.Size(190, 13)
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Label1, "Actions to be done only when entry to this state")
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
        Me.txtAccionInput.OcxState = CType(resources.GetObject("txtAccionInput.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtAccionInput.Size = New System.Drawing.Size(529, 296)
        Me.txtAccionInput.Location = New System.Drawing.Point(8, 40)
        Me.txtAccionInput.TabIndex = 12
        Me.txtAccionInput.Name = "txtAccionInput"
        Me._SSTab1_TabPage1.Text = "During"
        Me.txtAccionMoore.OcxState = CType(resources.GetObject("txtAccionMoore.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtAccionMoore.Size = New System.Drawing.Size(529, 296)
        Me.txtAccionMoore.Location = New System.Drawing.Point(8, 40)
        Me.txtAccionMoore.TabIndex = 14
        Me.txtAccionMoore.Name = "txtAccionMoore"
        Me.lblAcciones.Text = "Actions (Moore style):"
        Me.lblAcciones.Size = New System.Drawing.Size(101, 13)
        Me.lblAcciones.Location = New System.Drawing.Point(16, 24)
        Me.lblAcciones.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.lblAcciones, "Actions to be done every time that this state is analyzed")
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
        Me._SSTab1_TabPage2.Text = "Else"
        Me.Label3.Text = "Actions to be done if no transition:"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.Label3, "Actions to be done if all transition conditions are false")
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
        Me.txtAccionElse.OcxState = CType(resources.GetObject("txtAccionElse.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtAccionElse.Size = New System.Drawing.Size(529, 296)
        Me.txtAccionElse.Location = New System.Drawing.Point(8, 40)
        Me.txtAccionElse.TabIndex = 16
        Me.txtAccionElse.Name = "txtAccionElse"
        Me._SSTab1_TabPage3.Text = "Exit"
        Me.txtAccionOutput.OcxState = CType(resources.GetObject("txtAccionOutput.OcxState"), System.Windows.Forms.AxHost.State)
        Me.txtAccionOutput.Size = New System.Drawing.Size(529, 296)
        Me.txtAccionOutput.Location = New System.Drawing.Point(8, 40)
        Me.txtAccionOutput.TabIndex = 18
        Me.txtAccionOutput.Name = "txtAccionOutput"
        Me.Label2.Text = "Actions to be done one time when exit:"
        Me.Label2.Size = New System.Drawing.Size(183, 13)
        Me.Label2.Location = New System.Drawing.Point(16, 24)
        Me.Label2.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.Label2, "Actions to be done only when leaves this state")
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
        Me._SSTab1_TabPage4.Text = "Options"
        Me.chkGenFunctionIsIn.Size = New System.Drawing.Size(521, 17)
        Me.chkGenFunctionIsIn.Location = New System.Drawing.Point(8, 56)
        Me.chkGenFunctionIsIn.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.chkGenFunctionIsIn, "Exported function that confirm if this is the selected state")
        Me.chkGenFunctionIsIn.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkGenFunctionIsIn.BackColor = System.Drawing.SystemColors.Control
        Me.chkGenFunctionIsIn.Text = ""
        Me.chkGenFunctionIsIn.CausesValidation = True
        Me.chkGenFunctionIsIn.Enabled = True
        Me.chkGenFunctionIsIn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGenFunctionIsIn.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGenFunctionIsIn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGenFunctionIsIn.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkGenFunctionIsIn.TabStop = True
        Me.chkGenFunctionIsIn.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkGenFunctionIsIn.Visible = True
        Me.chkGenFunctionIsIn.Name = "chkGenFunctionIsIn"
        Me.chkGenFunctionGoto.Size = New System.Drawing.Size(521, 17)
        Me.chkGenFunctionGoto.Location = New System.Drawing.Point(8, 88)
        Me.chkGenFunctionGoto.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.chkGenFunctionGoto, "Exported function that change the pointed state")
        Me.chkGenFunctionGoto.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkGenFunctionGoto.BackColor = System.Drawing.SystemColors.Control
        Me.chkGenFunctionGoto.Text = ""
        Me.chkGenFunctionGoto.CausesValidation = True
        Me.chkGenFunctionGoto.Enabled = True
        Me.chkGenFunctionGoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGenFunctionGoto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkGenFunctionGoto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkGenFunctionGoto.Appearance = System.Windows.Forms.Appearance.Normal
        Me.chkGenFunctionGoto.TabStop = True
        Me.chkGenFunctionGoto.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkGenFunctionGoto.Visible = True
        Me.chkGenFunctionGoto.Name = "chkGenFunctionGoto"
        Me.frmSubEstados.Text = "SubStates"
        Me.frmSubEstados.Size = New System.Drawing.Size(273, 81)
        Me.frmSubEstados.Location = New System.Drawing.Point(104, 392)
        Me.frmSubEstados.TabIndex = 9
        Me.frmSubEstados.BackColor = System.Drawing.SystemColors.Control
        Me.frmSubEstados.Enabled = True
        Me.frmSubEstados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmSubEstados.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmSubEstados.Visible = True
        Me.frmSubEstados.Name = "frmSubEstados"
        Me.cmdEnlace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdEnlace.Text = "Open Child_FSM"
        Me.cmdEnlace.Size = New System.Drawing.Size(257, 25)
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
        Me.cmbEnlaces.BackColor = System.Drawing.Color.FromARGB(192, 255, 192)
        Me.cmbEnlaces.Size = New System.Drawing.Size(257, 21)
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
        Me.txtIndice.AutoSize = False
        Me.txtIndice.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIndice.Size = New System.Drawing.Size(41, 19)
        Me.txtIndice.Location = New System.Drawing.Point(56, 8)
        Me.txtIndice.MaxLength = 4
        Me.txtIndice.TabIndex = 0
        Me.txtIndice.AcceptsReturn = True
        Me.txtIndice.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtIndice.BackColor = System.Drawing.SystemColors.Window
        Me.txtIndice.CausesValidation = True
        Me.txtIndice.Enabled = True
        Me.txtIndice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIndice.HideSelection = True
        Me.txtIndice.ReadOnly = False
        Me.txtIndice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIndice.MultiLine = False
        Me.txtIndice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIndice.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtIndice.TabStop = True
        Me.txtIndice.Visible = True
        Me.txtIndice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIndice.Name = "txtIndice"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.cmdCancelar
        Me.cmdCancelar.Text = "Cancel"
        Me.cmdCancelar.Size = New System.Drawing.Size(161, 25)
        Me.cmdCancelar.Location = New System.Drawing.Point(384, 440)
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
        Me.cmdValidar.Size = New System.Drawing.Size(161, 25)
        Me.cmdValidar.Location = New System.Drawing.Point(384, 408)
        Me.cmdValidar.TabIndex = 5
        Me.cmdValidar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidar.CausesValidation = True
        Me.cmdValidar.Enabled = True
        Me.cmdValidar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidar.TabStop = True
        Me.cmdValidar.Name = "cmdValidar"
        Me.txtNombre.AutoSize = False
        Me.txtNombre.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombre.Size = New System.Drawing.Size(209, 21)
        Me.txtNombre.Location = New System.Drawing.Point(200, 8)
        Me.txtNombre.MaxLength = 25
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.AcceptsReturn = True
        Me.txtNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtNombre.BackColor = System.Drawing.SystemColors.Window
        Me.txtNombre.CausesValidation = True
        Me.txtNombre.Enabled = True
        Me.txtNombre.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNombre.HideSelection = True
        Me.txtNombre.ReadOnly = False
        Me.txtNombre.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNombre.MultiLine = False
        Me.txtNombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNombre.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtNombre.TabStop = True
        Me.txtNombre.Visible = True
        Me.txtNombre.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNombre.Name = "txtNombre"
        Me.lblIndice.Text = "Index:"
        Me.lblIndice.Size = New System.Drawing.Size(29, 13)
        Me.lblIndice.Location = New System.Drawing.Point(16, 8)
        Me.lblIndice.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.lblIndice, "Index of the state in the C-code")
        Me.lblIndice.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblIndice.BackColor = System.Drawing.SystemColors.Control
        Me.lblIndice.Enabled = True
        Me.lblIndice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIndice.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIndice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIndice.UseMnemonic = True
        Me.lblIndice.Visible = True
        Me.lblIndice.AutoSize = True
        Me.lblIndice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblIndice.Name = "lblIndice"
        Me.lblNombre.Text = "Name:"
        Me.lblNombre.Size = New System.Drawing.Size(31, 13)
        Me.lblNombre.Location = New System.Drawing.Point(168, 8)
        Me.lblNombre.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.lblNombre, "Name of the state")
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
        Me.Controls.Add(SSTab1)
        Me.Controls.Add(frmSubEstados)
        Me.Controls.Add(txtIndice)
        Me.Controls.Add(cmdCancelar)
        Me.Controls.Add(cmdValidar)
        Me.Controls.Add(txtNombre)
        Me.Controls.Add(lblIndice)
        Me.Controls.Add(lblNombre)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(_SSTab1_TabPage4)
        Me._SSTab1_TabPage0.Controls.Add(Label1)
        Me._SSTab1_TabPage0.Controls.Add(txtAccionInput)
        Me._SSTab1_TabPage1.Controls.Add(txtAccionMoore)
        Me._SSTab1_TabPage1.Controls.Add(lblAcciones)
        Me._SSTab1_TabPage2.Controls.Add(Label3)
        Me._SSTab1_TabPage2.Controls.Add(txtAccionElse)
        Me._SSTab1_TabPage3.Controls.Add(txtAccionOutput)
        Me._SSTab1_TabPage3.Controls.Add(Label2)
        Me._SSTab1_TabPage4.Controls.Add(chkGenFunctionIsIn)
        Me._SSTab1_TabPage4.Controls.Add(chkGenFunctionGoto)
        Me.frmSubEstados.Controls.Add(cmdEnlace)
        Me.frmSubEstados.Controls.Add(cmbEnlaces)
        CType(Me.txtAccionOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccionElse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccionMoore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAccionInput, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub
#End Region
End Class
