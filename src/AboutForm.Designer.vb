Partial Class AboutForm
	Inherits System.Windows.Forms.Form
	
	Private lblName As System.Windows.Forms.Label
	Private WithEvents btnOK As System.Windows.Forms.Button
	
	Private Sub InitializeComponent()
		Me.lblName = New System.Windows.Forms.Label()
		Me.btnOK = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lblName
		'
		Me.lblName.Font = New System.Drawing.Font("Trebuchet MS", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblName.Location = New System.Drawing.Point(12, 15)
		Me.lblName.Name = "lblName"
		Me.lblName.Size = New System.Drawing.Size(256, 30)
		Me.lblName.Text = "Aero Playlist Player"
		Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(102, 58)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(75, 25)
		Me.btnOK.Text = "OK"
		'
		'AboutForm
		'
		Me.AcceptButton = Me.btnOK
		Me.ClientSize = New System.Drawing.Size(280, 95)
		Me.Controls.Add(Me.lblName)
		Me.Controls.Add(Me.btnOK)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "AboutForm"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "About"
		Me.ResumeLayout(False)
	End Sub
End Class
