Partial Class FileInfo
	Inherits System.Windows.Forms.Form
	
	Friend lblTitle As System.Windows.Forms.Label
	Friend lblFile As System.Windows.Forms.Label
	Friend lblLength As System.Windows.Forms.Label
	Friend lblArtist As System.Windows.Forms.Label
	Friend lblAlbum As System.Windows.Forms.Label
	Friend lblYear As System.Windows.Forms.Label
	Private WithEvents btnClose As System.Windows.Forms.Button
	
	Private Sub InitializeComponent()
		Me.lblTitle = New System.Windows.Forms.Label()
		Me.lblFile = New System.Windows.Forms.Label()
		Me.lblLength = New System.Windows.Forms.Label()
		Me.lblArtist = New System.Windows.Forms.Label()
		Me.lblAlbum = New System.Windows.Forms.Label()
		Me.lblYear = New System.Windows.Forms.Label()
		Me.btnClose = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		Dim i As Integer = 0
		For Each lbl As System.Windows.Forms.Label In New System.Windows.Forms.Label() {Me.lblTitle, Me.lblFile, Me.lblLength, Me.lblArtist, Me.lblAlbum, Me.lblYear}
			lbl.AutoEllipsis = True
			lbl.Location = New System.Drawing.Point(12, 12 + i * 24)
			lbl.Size = New System.Drawing.Size(396, 20)
			lbl.UseMnemonic = False
			Me.Controls.Add(lbl)
			i = i + 1
		Next
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(333, 160)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(75, 25)
		Me.btnClose.Text = "Close"
		'
		'FileInfo
		'
		Me.AcceptButton = Me.btnClose
		Me.ClientSize = New System.Drawing.Size(420, 197)
		Me.Controls.Add(Me.btnClose)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FileInfo"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Song Info"
		Me.ResumeLayout(False)
	End Sub
End Class
