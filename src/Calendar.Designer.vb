Partial Class Calendar
	Inherits System.Windows.Forms.Form
	
	Private MonthCalendar1 As System.Windows.Forms.MonthCalendar
	
	Private Sub InitializeComponent()
		Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
		Me.SuspendLayout()
		'
		'MonthCalendar1
		'
		Me.MonthCalendar1.Location = New System.Drawing.Point(0, 0)
		Me.MonthCalendar1.Name = "MonthCalendar1"
		'
		'Calendar
		'
		Me.ClientSize = Me.MonthCalendar1.Size
		Me.Controls.Add(Me.MonthCalendar1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
		Me.Name = "Calendar"
		Me.Text = "Calendar"
		Me.ResumeLayout(False)
	End Sub
End Class
