<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmRepository
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents cmdSeekAllFsm As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdInsert As System.Windows.Forms.Button
	Public WithEvents cmbReposi As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRepository))
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ToolTip1.Active = True
        Me.cmdCopy = New System.Windows.Forms.Button
        Me.cmdSeekAllFsm = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdInsert = New System.Windows.Forms.Button
        Me.cmbReposi = New System.Windows.Forms.ComboBox
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Text = "Repository"
        Me.ClientSize = New System.Drawing.Size(559, 59)
        Me.Location = New System.Drawing.Point(3, 27)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmRepository"
        Me.cmdCopy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdCopy.Text = "Copy"
        Me.cmdCopy.Size = New System.Drawing.Size(129, 24)
        Me.cmdCopy.Location = New System.Drawing.Point(147, 32)
        Me.cmdCopy.TabIndex = 2
        Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCopy.CausesValidation = True
        Me.cmdCopy.Enabled = True
        Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCopy.TabStop = True
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdSeekAllFsm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdSeekAllFsm.Text = "Seek in all FSM"
        Me.cmdSeekAllFsm.Size = New System.Drawing.Size(129, 24)
        Me.cmdSeekAllFsm.Location = New System.Drawing.Point(286, 32)
        Me.cmdSeekAllFsm.TabIndex = 3
        Me.cmdSeekAllFsm.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSeekAllFsm.CausesValidation = True
        Me.cmdSeekAllFsm.Enabled = True
        Me.cmdSeekAllFsm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSeekAllFsm.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSeekAllFsm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSeekAllFsm.TabStop = True
        Me.cmdSeekAllFsm.Name = "cmdSeekAllFsm"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CancelButton = Me.cmdCancel
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.Size = New System.Drawing.Size(129, 24)
        Me.cmdCancel.Location = New System.Drawing.Point(424, 32)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.CausesValidation = True
        Me.cmdCancel.Enabled = True
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.TabStop = True
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdInsert.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdInsert.Text = "Insert"
        Me.AcceptButton = Me.cmdInsert
        Me.cmdInsert.Size = New System.Drawing.Size(129, 24)
        Me.cmdInsert.Location = New System.Drawing.Point(8, 32)
        Me.cmdInsert.TabIndex = 1
        Me.cmdInsert.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInsert.CausesValidation = True
        Me.cmdInsert.Enabled = True
        Me.cmdInsert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInsert.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdInsert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdInsert.TabStop = True
        Me.cmdInsert.Name = "cmdInsert"
        Me.cmbReposi.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbReposi.Size = New System.Drawing.Size(553, 24)
        Me.cmbReposi.Location = New System.Drawing.Point(4, 2)
        Me.cmbReposi.Sorted = True
        Me.cmbReposi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReposi.TabIndex = 0
        Me.cmbReposi.BackColor = System.Drawing.SystemColors.Window
        Me.cmbReposi.CausesValidation = True
        Me.cmbReposi.Enabled = True
        Me.cmbReposi.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbReposi.IntegralHeight = True
        Me.cmbReposi.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbReposi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbReposi.TabStop = True
        Me.cmbReposi.Visible = True
        Me.cmbReposi.Name = "cmbReposi"
        Me.Controls.Add(cmdCopy)
        Me.Controls.Add(cmdSeekAllFsm)
        Me.Controls.Add(cmdCancel)
        Me.Controls.Add(cmdInsert)
        Me.Controls.Add(cmbReposi)
    End Sub
#End Region
End Class
