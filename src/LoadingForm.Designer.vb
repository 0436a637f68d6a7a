Partial Class LoadingForm
	Inherits System.Windows.Forms.Form
	
	Private lblLoading As System.Windows.Forms.Label
	
	Private Sub InitializeComponent()
		Me.lblLoading = New System.Windows.Forms.Label()
		Me.SuspendLayout()
		'
		'lblLoading
		'
		Me.lblLoading.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblLoading.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLoading.ForeColor = System.Drawing.Color.White
		Me.lblLoading.Name = "lblLoading"
		Me.lblLoading.Text = "Loading..."
		Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'LoadingForm
		'
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer), CType(CType(38, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(240, 80)
		Me.Controls.Add(Me.lblLoading)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.Name = "LoadingForm"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Loading"
		Me.ResumeLayout(False)
	End Sub
End Class
