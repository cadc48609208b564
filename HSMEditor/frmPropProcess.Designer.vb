<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPropProcess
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
    Public WithEvents txtIndice As System.Windows.Forms.TextBox
    Public WithEvents cmdValidar As System.Windows.Forms.Button
    Public WithEvents lblIndice As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPropProcess))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1.Active = True
        Me.txtIndice = New System.Windows.Forms.TextBox
        Me.cmdValidar = New System.Windows.Forms.Button
        Me.lblIndice = New System.Windows.Forms.Label
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Process"
        Me.ClientSize = New System.Drawing.Size(108, 63)
        Me.Location = New System.Drawing.Point(3, 27)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        ' The layout is computed in twips in code; Mono's font-based scaling would distort it and
        ' make the stored window size grow at every start.
        Me.AutoScale = False
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmPropProcess"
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
        Me.txtIndice.Multiline = False
        Me.txtIndice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIndice.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.txtIndice.TabStop = True
        Me.txtIndice.Visible = True
        Me.txtIndice.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtIndice.Name = "txtIndice"
        Me.cmdValidar.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdValidar.Text = "Ok"
        Me.cmdValidar.Size = New System.Drawing.Size(89, 25)
        Me.cmdValidar.Location = New System.Drawing.Point(8, 32)
        Me.cmdValidar.TabIndex = 1
        Me.cmdValidar.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidar.CausesValidation = True
        Me.cmdValidar.Enabled = True
        Me.cmdValidar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidar.TabStop = True
        Me.cmdValidar.Name = "cmdValidar"
        Me.lblIndice.Text = "Index:"
        Me.lblIndice.Size = New System.Drawing.Size(29, 13)
        Me.lblIndice.Location = New System.Drawing.Point(16, 8)
        Me.lblIndice.TabIndex = 2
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
        Me.Controls.Add(txtIndice)
        Me.Controls.Add(cmdValidar)
        Me.Controls.Add(lblIndice)
    End Sub
#End Region 
End Class
