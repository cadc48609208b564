Option Strict Off
Option Explicit On
Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	Private WithEvents cmdOK As System.Windows.Forms.Button
	Private lblTitle As System.Windows.Forms.Label
	Private lblVersion As System.Windows.Forms.Label

	''' <summary>
	''' The first form built becomes the default instance, whether it is made here directly or
	''' through DefInstance.
	''' </summary>
	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			m_vb6FormDefInstance = Me
		End If
		InitializeComponent()
	End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmAbout
	Private Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Builds a fresh form when none exists or the stored one was disposed, so each read after the
	''' dialog closes returns a usable form.
	''' </summary>
	Public Shared Property DefInstance() As frmAbout
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmAbout
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

	Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label
		Me.lblVersion = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblTitle.Text = "HSM Editor"
		Me.lblTitle.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold)
		Me.lblTitle.SetBounds(16, 16, 260, 24)
		Me.lblVersion.Text = "Version " & sVersion
		Me.lblVersion.SetBounds(16, 48, 260, 20)
		Me.cmdOK.Text = "OK"
		Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOK.SetBounds(104, 80, 80, 25)
		Me.Text = "About HSM Editor"
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.ClientSize = New System.Drawing.Size(292, 120)
		Me.AcceptButton = Me.cmdOK
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitle, Me.lblVersion, Me.cmdOK})
		Me.Name = "frmAbout"
	End Sub
End Class
