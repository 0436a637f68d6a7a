Partial Class Areyousure
	Inherits System.Windows.Forms.Form
	
	Private lblQuestion As System.Windows.Forms.Label
	Private WithEvents btnYes As System.Windows.Forms.Button
	Private WithEvents btnNo As System.Windows.Forms.Button
	
	Private Sub InitializeComponent()
		Me.lblQuestion = New System.Windows.Forms.Label()
		Me.btnYes = New System.Windows.Forms.Button()
		Me.btnNo = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lblQuestion
		'
		Me.lblQuestion.Location = New System.Drawing.Point(12, 15)
		Me.lblQuestion.Name = "lblQuestion"
		Me.lblQuestion.Size = New System.Drawing.Size(256, 20)
		Me.lblQuestion.Text = "Are you sure you want to clear the playlist?"
		'
		'btnYes
		'
		Me.btnYes.Location = New System.Drawing.Point(112, 48)
		Me.btnYes.Name = "btnYes"
		Me.btnYes.Size = New System.Drawing.Size(75, 25)
		Me.btnYes.Text = "Yes"
		'
		'btnNo
		'
		Me.btnNo.Location = New System.Drawing.Point(193, 48)
		Me.btnNo.Name = "btnNo"
		Me.btnNo.Size = New System.Drawing.Size(75, 25)
		Me.btnNo.Text = "No"
		'
		'Areyousure
		'
		Me.AcceptButton = Me.btnNo
		Me.CancelButton = Me.btnNo
		Me.ClientSize = New System.Drawing.Size(280, 85)
		Me.Controls.Add(Me.lblQuestion)
		Me.Controls.Add(Me.btnYes)
		Me.Controls.Add(Me.btnNo)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Areyousure"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Clear Playlist"
		Me.ResumeLayout(False)
	End Sub
End Class
