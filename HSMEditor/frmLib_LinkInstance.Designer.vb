Partial Class frmLib_LinkInstance
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public Sub New()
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
    Public WithEvents tmrRetry As System.Windows.Forms.Timer
	Public WithEvents cmdPrevInstance As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLib_LinkInstance))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1.Active = True
        Me.tmrRetry = New System.Windows.Forms.Timer(Me.components)
        Me.cmdPrevInstance = New System.Windows.Forms.Button
        Me.Text = "frmLinkInstance"
        Me.ClientSize = New System.Drawing.Size(134, 70)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultLocation
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Sizable
        Me.ControlBox = True
        Me.Enabled = True
        Me.KeyPreview = False
        Me.MaximizeBox = True
        Me.MinimizeBox = True
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = True
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "frmLib_LinkInstance"
        Me.tmrRetry.Enabled = False
        Me.tmrRetry.Interval = 10
        Me.cmdPrevInstance.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.cmdPrevInstance.Text = "PrevInstance"
        Me.cmdPrevInstance.Size = New System.Drawing.Size(105, 25)
        Me.cmdPrevInstance.Location = New System.Drawing.Point(0, 0)
        Me.cmdPrevInstance.TabIndex = 0
        Me.cmdPrevInstance.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevInstance.CausesValidation = True
        Me.cmdPrevInstance.Enabled = True
        Me.cmdPrevInstance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevInstance.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevInstance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevInstance.TabStop = True
        Me.cmdPrevInstance.Name = "cmdPrevInstance"
        Me.Controls.Add(Me.cmdPrevInstance)
    End Sub
#End Region
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmLib_LinkInstance
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmLib_LinkInstance
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLib_LinkInstance()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmLib_LinkInstance)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region 
End Class
