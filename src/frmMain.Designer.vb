<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.btnOpen = New System.Windows.Forms.Button()
		Me.lvContacts = New System.Windows.Forms.ListView()
		Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
		Me.SuspendLayout()
		'
		'btnOpen
		'
		Me.btnOpen.Dock = System.Windows.Forms.DockStyle.Top
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.TabIndex = 0
		Me.btnOpen.Text = "Open..."
		'
		'lvContacts
		'
		Me.lvContacts.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lvContacts.FullRowSelect = True
		Me.lvContacts.Name = "lvContacts"
		Me.lvContacts.TabIndex = 1
		Me.lvContacts.View = System.Windows.Forms.View.Details
		'
		'dlgOpen
		'
		Me.dlgOpen.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
		'
		'frmMain
		'
		Me.ClientSize = New System.Drawing.Size(600, 400)
		Me.Controls.Add(Me.lvContacts)
		Me.Controls.Add(Me.btnOpen)
		Me.Name = "frmMain"
		Me.Text = "ContactsImport"
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents btnOpen As System.Windows.Forms.Button
	Friend WithEvents lvContacts As System.Windows.Forms.ListView
	Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
End Class
