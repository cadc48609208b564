Option Strict Off
Option Explicit On
Partial Class frmPropTransition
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
	Public WithEvents txtCondicion As AxCodeMax.AxCodeMax
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents lblAcciones As System.Windows.Forms.Label
	Public WithEvents txtAccion As AxCodeMax.AxCodeMax
	Public WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents SSTab1 As System.Windows.Forms.TabControl
	Public WithEvents chkSelfTransition As System.Windows.Forms.CheckBox
	Public WithEvents txtPrioridad As System.Windows.Forms.TextBox
	Public WithEvents cmdCancelar As System.Windows.Forms.Button
	Public WithEvents cmdValidar As System.Windows.Forms.Button
	Public WithEvents lblPrioridad As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropTransition))
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ToolTip1.Active = True
		Me.SSTab1 = New System.Windows.Forms.TabControl
		Me._SSTab1_TabPage0 = New System.Windows.Forms.TabPage
		Me.txtCondicion = New AxCodeMax.AxCodeMax()
		Me.Label1 = New System.Windows.Forms.Label
		Me._SSTab1_TabPage1 = New System.Windows.Forms.TabPage
		Me.lblAcciones = New System.Windows.Forms.Label
		Me.txtAccion = New AxCodeMax.AxCodeMax()
		Me.chkSelfTransition = New System.Windows.Forms.CheckBox
		Me.txtPrioridad = New System.Windows.Forms.TextBox
		Me.cmdCancelar = New System.Windows.Forms.Button
		Me.cmdValidar = New System.Windows.Forms.Button
		Me.lblPrioridad = New System.Windows.Forms.Label
		CType(Me.txtCondicion, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtAccion, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Text = "Transition properties"
		Me.ClientSize = New System.Drawing.Size(559, 422)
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
		Me.Name = "frmPropTransition"
		Me.SSTab1.Size = New System.Drawing.Size(545, 345)
		Me.SSTab1.Location = New System.Drawing.Point(8, 40)
		Me.SSTab1.TabIndex = 5
		Me.SSTab1.SelectedIndex = 1
		Me.SSTab1.ItemSize = New System.Drawing.Size(42, 18)
		Me.SSTab1.Name = "SSTab1"
		Me._SSTab1_TabPage0.Text = "Condition"
		Me.txtCondicion.OcxState = CType(resources.GetObject("txtCondicion.OcxState"), System.Windows.Forms.AxHost.State)
		Me.txtCondicion.Size = New System.Drawing.Size(529, 296)
		Me.txtCondicion.Location = New System.Drawing.Point(8, 40)
		Me.txtCondicion.TabIndex = 6
		Me.txtCondicion.Name = "txtCondicion"
		Me.Label1.Text = "Transition condition:"
		Me.Label1.Size = New System.Drawing.Size(95, 13)
		Me.Label1.Location = New System.Drawing.Point(16, 24)
		Me.Label1.TabIndex = 7
		Me.ToolTip1.SetToolTip(Me.Label1, "Condition that permit the transition")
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
		Me._SSTab1_TabPage1.Text = "Action"
		Me.lblAcciones.Text = "Transition actions (Meally Style):"
		Me.lblAcciones.Size = New System.Drawing.Size(151, 13)
		Me.lblAcciones.Location = New System.Drawing.Point(16, 24)
		Me.lblAcciones.TabIndex = 9
		Me.ToolTip1.SetToolTip(Me.lblAcciones, "Actions to be done when the condition is true")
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
		Me.txtAccion.OcxState = CType(resources.GetObject("txtAccion.OcxState"), System.Windows.Forms.AxHost.State)
		Me.txtAccion.Size = New System.Drawing.Size(529, 296)
		Me.txtAccion.Location = New System.Drawing.Point(8, 40)
		Me.txtAccion.TabIndex = 8
		Me.txtAccion.Name = "txtAccion"
		Me.chkSelfTransition.Text = "This SelfTransition can cause entry && exit actions"
		Me.chkSelfTransition.Size = New System.Drawing.Size(273, 25)
		Me.chkSelfTransition.Location = New System.Drawing.Point(216, 8)
		Me.chkSelfTransition.TabIndex = 1
		Me.chkSelfTransition.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkSelfTransition.Visible = False
		Me.chkSelfTransition.CheckAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.chkSelfTransition.BackColor = System.Drawing.SystemColors.Control
		Me.chkSelfTransition.CausesValidation = True
		Me.chkSelfTransition.Enabled = True
		Me.chkSelfTransition.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkSelfTransition.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkSelfTransition.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkSelfTransition.Appearance = System.Windows.Forms.Appearance.Normal
		Me.chkSelfTransition.TabStop = True
		Me.chkSelfTransition.Name = "chkSelfTransition"
		Me.txtPrioridad.AutoSize = False
		Me.txtPrioridad.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPrioridad.Size = New System.Drawing.Size(49, 19)
		Me.txtPrioridad.Location = New System.Drawing.Point(128, 8)
		Me.txtPrioridad.MaxLength = 4
		Me.txtPrioridad.TabIndex = 0
		Me.txtPrioridad.AcceptsReturn = True
		Me.txtPrioridad.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
		Me.txtPrioridad.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrioridad.CausesValidation = True
		Me.txtPrioridad.Enabled = True
		Me.txtPrioridad.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrioridad.HideSelection = True
		Me.txtPrioridad.ReadOnly = False
		Me.txtPrioridad.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrioridad.Multiline = False
		Me.txtPrioridad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrioridad.ScrollBars = System.Windows.Forms.ScrollBars.None
		Me.txtPrioridad.TabStop = True
		Me.txtPrioridad.Visible = True
		Me.txtPrioridad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.txtPrioridad.Name = "txtPrioridad"
		Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.CancelButton = Me.cmdCancelar
		Me.cmdCancelar.Text = "Cancel"
		Me.cmdCancelar.Size = New System.Drawing.Size(257, 25)
		Me.cmdCancelar.Location = New System.Drawing.Point(288, 392)
		Me.cmdCancelar.TabIndex = 3
		Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancelar.CausesValidation = True
		Me.cmdCancelar.Enabled = True
		Me.cmdCancelar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancelar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancelar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancelar.TabStop = True
		Me.cmdCancelar.Name = "cmdCancelar"
		Me.cmdValidar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.cmdValidar.Text = "OK"
		Me.cmdValidar.Size = New System.Drawing.Size(257, 25)
		Me.cmdValidar.Location = New System.Drawing.Point(16, 392)
		Me.cmdValidar.TabIndex = 2
		Me.cmdValidar.BackColor = System.Drawing.SystemColors.Control
		Me.cmdValidar.CausesValidation = True
		Me.cmdValidar.Enabled = True
		Me.cmdValidar.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdValidar.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdValidar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdValidar.TabStop = True
		Me.cmdValidar.Name = "cmdValidar"
		Me.lblPrioridad.Text = "Transition priority:"
		Me.lblPrioridad.Size = New System.Drawing.Size(103, 13)
		Me.lblPrioridad.Location = New System.Drawing.Point(16, 8)
		Me.lblPrioridad.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.lblPrioridad, "Priority in the analysis of the transition")
		Me.lblPrioridad.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.lblPrioridad.BackColor = System.Drawing.SystemColors.Control
		Me.lblPrioridad.Enabled = True
		Me.lblPrioridad.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblPrioridad.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblPrioridad.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblPrioridad.UseMnemonic = True
		Me.lblPrioridad.Visible = True
		Me.lblPrioridad.AutoSize = True
		Me.lblPrioridad.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.lblPrioridad.Name = "lblPrioridad"
		Me.Controls.Add(SSTab1)
		Me.Controls.Add(chkSelfTransition)
		Me.Controls.Add(txtPrioridad)
		Me.Controls.Add(cmdCancelar)
		Me.Controls.Add(cmdValidar)
		Me.Controls.Add(lblPrioridad)
		Me.SSTab1.Controls.Add(_SSTab1_TabPage0)
		Me.SSTab1.Controls.Add(_SSTab1_TabPage1)
		Me._SSTab1_TabPage0.Controls.Add(txtCondicion)
		Me._SSTab1_TabPage0.Controls.Add(Label1)
		Me._SSTab1_TabPage1.Controls.Add(lblAcciones)
		Me._SSTab1_TabPage1.Controls.Add(txtAccion)
		CType(Me.txtAccion, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtCondicion, System.ComponentModel.ISupportInitialize).EndInit()
	End Sub
#End Region 
End Class
