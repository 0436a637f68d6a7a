' Runs a Windows Forms music player with two playback paths: a playlist list box of PlayListData
' entries played through the mp field, and a separate WMPLib control, PlayerControl3, that plays
' one file picked on its own. Entries reach the list from the open dialog, from drag and drop,
' from directories walked recursively, and from .m3u playlists read through PlayListManager. The
' list is written to gongapl.dat on closing and imported again on load. The play handlers open the
' selected entry, fill in its length and record playingIndex, which the next/previous, delete,
' drag-reorder and owner-draw code all read and keep in step. Two timers poll mp: one refreshes
' the time label and advances at the end of a track, the other moves the position slider in 100 ms
' steps.
Imports WMPLib

Public Partial Class MainForm
	''' <summary>
	''' Player shared by every playlist handler; each one calls Stop and Close before setting
	''' FileName and reopening, so only one file is open at a time.
	''' </summary>
	private mp as MediaPlayer = new MediaPlayer("media1")
	private newmp As MediaPlayer = New MediaPlayer("media2")
	Private rndPlay As Boolean = False
	''' <summary>
	''' Running total in milliseconds of the lengths known so far, built from PlayListData lengths
	''' in seconds times 1000.
	''' </summary>
	Private lAllTime As long
	''' <summary>
	''' Index of the entry that is playing or was played last; insert, remove and reorder code
	''' shifts it so it keeps pointing at the same entry, and DrawItem paints that entry in its own
	''' colour.
	''' </summary>
	Private playingIndex As Integer
	Private PlayAgain As Boolean
	
	Public Sub New()
		 
		' The Me.InitializeComponent call is required for Windows Forms designer support.
		Me.InitializeComponent()
		
		' Owner drawing is what makes LstMediaList_DrawItem run, so entries are painted by this
		' form and not by the list box.
		lstMediaList.DrawMode = DrawMode.OwnerDrawVariable
	End Sub
	
	''' <summary>
	''' Plays the selected entry, or the first one if nothing is selected, and also is the common
	''' restart path for next, previous, random, double-click and the Return key.
	''' </summary>
	Sub BtnPlayClick(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSOPlay.Click
		'Show total song length on playlist
		If lstMediaList.Items.Count <= 0 Then Exit Sub 'if no items, exit sub
		If lstMediaList.SelectedItems.Count <= 0 Then lstMediaList.SelectedIndex = 0 
		
		Dim dat As PlayListData
		
		dat = CType(lstMediaList.SelectedItem, PlayListData)
		
		tmrTimer.Enabled = True
		tmrTick.Enabled = True
		' The file must be opened before GetTotalTimeMS is read below, because the new entry's
		' length and the slider range come from the opened file.
		mp.Stop()
		mp.Close()
		mp.FileName = dat.GetFileName()
		mp.Open()
				
		Dim i As Integer
		' A Length of -1 marks an entry whose duration is not yet known, as created by
		' AddSongToList and ImportPlayList. The first play appends the time to the title and adds
		' it to lAllTime.
		If dat.Length = -1 Then
			' Example: a total of 215000 ms gives Length 215 and the title gets the formatted time
			' in brackets appended, e.g. "Song (03:35)".
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title & " (" & mp.GetTimeHMS(mp.GetTotalTimeMS) & ")", mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			' Replacing the entry at the same index makes the list box show the new title;
			' removing it drops the selection, so the index is selected again right after.
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
			lAllTime = lAllTime + (pld.Length * 1000)
		Else
			' The length is already known, so the title keeps its time suffix and only Length is
			' refreshed from the opened file.
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title, mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
		End If

		' The track number shown is 1-based, so index 0 displays as "#1".
		lblTrackInfo.Text = "TRACK: #" & (lstMediaList.SelectedIndex + 1) & " - " & lstMediaList.SelectedItem.ToString()

		' The volume slider runs 0 to 100 and is scaled by 10, e.g. 75 becomes 750.
		mp.Volume = traVolume.value * 10
		mp.Play()
		
		playingIndex = lstMediaList.SelectedIndex
		' One slider step is 100 ms: a 215000 ms track gives a maximum of 2150, and TmrTickTick
		' and TraTimerMouseUp use the same factor.
		traTimer.Maximum = mp.GetTotalTimeMS / 100
		traTimer.Value = 0
		lblTimer.Text = "TIME: " & mp.GetTimeHMS(mp.GetPositionMS()) & " / " & mp.GetTimeHMS(mp.GetTotalTimeMS())
	End Sub

	''' <summary>
	''' Both timers are turned off along with the player, so neither tick handler keeps polling mp
	''' after it is closed.
	''' </summary>
	Sub BtnStopClick(ByVal sender As Object, ByVal e As EventArgs)
		traTimer.Value = 0
		lblTimer.Text = "TIME: 00:00 / " & mp.GetTimeHMS(mp.GetTotalTimeMS)
		tmrTimer.Enabled = False
		tmrTick.Enabled = False
		mp.Stop()
		mp.Close()
	End Sub

	Sub BtnPauseClick(ByVal sender As Object, ByVal e As EventArgs)
		'PAUSES the media player or else if it is already paused, UNPAUSES it. (Depends on condition)
		'If no items in the listbox then exit this...
		If lstMediaList.Items.Count <= 0 Then Exit Sub
		' Pause only runs while Playing is true; Paused is read after the call to decide whether
		' the timers stop or run again.
		If mp.Playing then
		  mp.Pause
		 if mp.Paused then
		   tmrTimer.Enabled = False
		   tmrTick.Enabled = False
		  else
		   tmrTimer.Enabled = True
		   tmrTick.Enabled = True
		 end if
		end if
	End Sub
	
	''' <summary>
	''' Picks a random entry; Next(Count) returns 0 to Count-1, and callers have already checked
	''' that the list is not empty.
	''' </summary>
	Sub PlayRndSong(ByVal sender As Object, ByVal e As EventArgs)
		Dim di As Random = New Random()
		Dim n As Integer = di.Next(lstMediaList.Items.Count)
		' The old selection is cleared first so that only the randomly chosen entry stays
		' selected.
		If lstMediaList.SelectedIndex >= 0 Then lstMediaList.SetSelected(lstMediaList.SelectedIndex, False)
		lstMediaList.SelectedIndex = n
		'stop and start again
		If mp.Playing = False Then Exit Sub
		mp.Stop()
		mp.Close()
		BtnPlayClick(sender, e)
	End Sub
	
	Sub TmrTimerTick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTimer.Tick
	lblTimer.Text = "TIME: " & mp.GetTimeHMS(mp.GetPositionMS()) & " / " & mp.GetTimeHMS(mp.GetTotalTimeMS())
	' Reaching the total length while still playing counts as the end of the track and moves to
	' the next entry, or a random one.
	If (mp.GetPositionMS >= mp.GetTotalTimeMS) And (mp.Playing) Then
		BtnFwdClick (sender,e)
	End If
	End Sub
	
	Sub TmrTickTick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrTick.Tick
	' Converts the position into 100 ms slider steps, e.g. 107500 ms gives 1075.
	traTimer.Value = mp.GetPositionMS / 100
	End Sub

	''' <summary>
	''' The mouse-up handler turns tmrTick back on after seeking.
	''' </summary>
	Sub TraTimerMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles traTimer.MouseDown
	'Stop the timer from adjusting when you click on the slider
	tmrTick.Enabled = False
	End Sub
	
	Sub TraTimerMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles traTimer.MouseUp
	' Seeks to the slider position, e.g. value 1075 seeks to 107500 ms.
	mp.SetPositionMS(traTimer.Value() *  100)
	tmrTick.enabled = True
	End Sub

	Sub BtnOpenClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnOpen.Click
		Dim frmLoading As LoadingForm = New LoadingForm() 'Loading Form init for load files in listbox
		dlgOpenFiles.Filter = "All Music Files|*.wav;*.mp3;*.wma;*.m3u|WinAmp Playlist M3U|*.m3u|All Files|*.*"
		
		If dlgOpenFiles.ShowDialog() <> Windows.Forms.DialogResult.OK then Exit Sub
		
		' Each chosen path goes through AddSongToList, so .m3u files are imported and other files
		' are appended with unknown length.
		If dlgOpenFiles.FileNames(0) <> "" then
			'show loading form loading files load in listbox
			frmLoading.Show()
			'add files to list
			Dim i As Integer
			For i = 0 to ubound(dlgOpenFiles.FileNames)
				AddSongToList(dlgOpenFiles.FileNames(i), lstMediaList.Items.Count)
			Next
			'Close loading form after files load
			frmLoading.Close()
		End If
		lblInfo.Text = "SONGS: " & lstMediaList.Items.Count
	End Sub

	''' <summary>
	''' The player is stopped before the call, so the double-clicked entry replaces the current
	''' track.
	''' </summary>
	Sub LstMediaListDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstMediaList.DoubleClick
		mp.Stop()
		mp.Close()
		tmrTimer.Enabled = True
		tmrTick.Enabled = True
		BtnPlayClick(sender, e)
	End Sub
	
	Sub TraVolumeScroll(ByVal sender As Object, ByVal e As EventArgs) Handles traVolume.Scroll
	lblVolume.Text = "VOL: " & traVolume.value  & "%"
	' Uses the same 0 to 100 times 10 scaling as BtnPlayClick, so a volume change takes effect at
	' once.
	mp.Volume = traVolume.value * 10
	End Sub

	''' <summary>
	''' Steps back from playingIndex rather than from the selection, or picks a random entry when
	''' random play is on.
	''' </summary>
	Sub BtnRevClick(ByVal sender As Object, ByVal e As EventArgs)
		If lstMediaList.Items.Count <= 0 Then Exit Sub 'if no items, exit sub
		If randomPlayToolStripMenuItem.Checked = True Then
			PlayRndSong(sender, e)
			Exit Sub
		End If
		
		lstMediaList.SelectedItems.Clear()
		' Wraps around: from the first entry, or with no entry played yet, it goes to the last
		' one.
		If playingIndex <= 0 Then
			lstMediaList.SelectedIndex = lstMediaList.Items.Count - 1
		Else
			lstMediaList.SelectedIndex = playingIndex - 1
			' Deselects the entry after the new one, so only the previous track stays selected.
			lstMediaList.SetSelected(lstMediaList.SelectedIndex + 1, False)
		End If
		
		playingIndex = lstMediaList.SelectedIndex
		
		' Only moves the selection when stopped; the player is restarted only if it was playing.
		If mp.Playing = False Then Exit Sub
		mp.stop()
		mp.Close()
		BtnPlayClick(sender, e) 'play previous song
	End Sub
	
	''' <summary>
	''' Advances from playingIndex, wrapping at the end: with 5 entries and playingIndex 4, entry 0
	''' is selected next.
	''' </summary>
	Sub BtnFwdClick(ByVal sender As Object, ByVal e As EventArgs)
		If lstMediaList.Items.Count <= 0 Then Exit Sub 'if no items, exit sub
		If randomPlayToolStripMenuItem.Checked = True Then 'If random play checked...
			PlayRndSong(sender, e) '...select random song to play
			Exit Sub
		End If
		
		lstMediaList.SelectedItems.Clear()
		
		If playingIndex >= lstMediaList.Items.Count - 1 Then
			lstMediaList.SelectedIndex = 0
		Else
			lstMediaList.SelectedIndex = playingIndex + 1
			' Deselects the entry just left, so only the new track stays selected.
			lstMediaList.SetSelected(lstMediaList.SelectedIndex - 1, False)
		End If
		playingIndex = lstMediaList.SelectedIndex
		'stop and start again
		If mp.Playing = False Then Exit Sub
		mp.Stop()
		mp.Close()
		BtnPlayClick(sender, e)
	End Sub

	''' <summary>
	''' Toggles random play the same way as the menu item.
	''' </summary>
	Sub Button1Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
		RandomPlayToolStripMenuItemClick(sender, e)
	End Sub
	
	'remove with Delete key, play with enter key
	Sub LstMediaListKeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lstMediaList.KeyUp
		Dim i As Integer
		'remove the media
	If e.KeyCode = Keys.Delete Then
	   ' Removes the selected entries one at a time until none is selected, taking each length out
	   ' of lAllTime.
	   While lstMediaList.SelectedItems.Count > 0 
			Dim playListDat As PlayListData = CType(lstMediaList.SelectedItem, PlayListData)
			lAllTime = lAllTime - (playListDat.GetLength * 1000)
			' An entry removed above the playing one shifts it up by one, so playingIndex is
			' lowered to keep pointing at the same song.
			If lstMediaList.SelectedIndex < playingIndex Then
				playingIndex = playingIndex - 1
			End If
			lstMediaList.Items.Remove(lstMediaList.SelectedItem)
		End While
		lblInfo.Text = "SONGS: " & lstMediaList.Items.Count

		'play the selected media with Return key press
		ElseIf e.KeyCode = Keys.Return Then
			BtnPlayClick(sender, e)
	  End If
	 
	' Show information of the song selected on the list
		If (e.Alt = True) And (e.KeyCode = Keys.I) Then
			mnuSOShowInfo_Click(sender, e)
   	End If
   	
     'Select ALl files in music list
	If (e.Control) And (e.KeyCode = Keys.A) Then
		' Ctrl+A: the 1-based counter minus one assigns each index from 0 to Count-1 in turn.
		For i = 1 To lstMediaList.Items.Count
			lstMediaList.SelectedIndex = i - 1
		Next
	 End If
	End Sub
	
	'Clean file name from full path to file name
	Function FilterFileName(sPath As String) As String
	Dim lPos1 As Integer
	Dim lPos2 As Integer
	Dim sName As String
	
		' Finds the last backslash, then the last dot. Example: "C:\Music\a.b.mp3" leaves
		' "a.b.mp3", and cutting at its last dot gives "a.b".
		lPos1 = InStr(sPath, "\")
		' With no backslash both positions stay 0, and Mid$ from 1 keeps the whole string.
		lPos2 = lPos1
		Do While lPos1 > 0
			lPos2 = lPos1
			lPos1 = InStr(lPos2 + 1, sPath, "\")
		Loop
		sName = Mid$(sPath, lPos2 + 1)
		lPos1 = InStr(sName, ".")
		lPos2 = lPos1
		Do While lPos1 > 0
			lPos2 = lPos1
			lPos1 = InStr(lPos2 + 1, sName, ".")
		Loop
		' A name without a dot is returned whole.
		If lPos2 > 0 Then sName = Mid$(sName, 1, lPos2 - 1)
		FilterFileName = sName
	End Function
	
	'Add songs to playlist by drag and drop
	Private Sub LstMediaListDragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstMediaList.DragEnter
		' Only file-drop data gets the copy effect; anything else keeps no effect and cannot be
		' dropped.
		If e.Data.GetDataPresent(DataFormats.FileDrop) Then
			e.Effect = DragDropEffects.Copy
		End If
	End Sub

	Private Sub LstMediaListDragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles lstMediaList.DragDrop
	Dim s As String
	Dim frmLoading As LoadingForm = New LoadingForm()
	
	frmLoading.Show()
	' Dropped paths may be files or folders; a folder is walked with AddDirectoryToList, and a
	' path that is neither is skipped.
	For Each s in e.Data.GetData(DataFormats.FileDrop)
		If System.IO.File.Exists(s) Then
			AddSongToList(s, lstMediaList.Items.Count)
		ElseIf System.IO.Directory.Exists(s) Then
			AddDirectoryToList(s, lstMediaList.Items.Count)
		End If
		
	Next
	frmLoading.Close()
	lblInfo.Text = "SONGS: " & lstMediaList.Items.Count
	End Sub
	
	'Add song to playlist
	Sub AddSongToList(fileN As String, modifier As Integer)
		' Compares the last four characters, case-insensitively. Example: "x.m3u" has length 5, so
		' Mid$ from 2 gives ".m3u" and the playlist is imported, not added as one song.
		If UCase(Mid$(fileN, Len(fileN) - 3)) = ".M3U" Then
			ImportPlayList(fileN)
		Else
			' New entries get a title made from the file name and length -1, so the first play
			' fills in the duration.
			Dim mpld As PlayListData = New PlayListData(fileN, Trim(FilterFileName(fileN)), -1)
			lstMediaList.Items.add(mpld)
		End If
	End Sub
	
	'import full .m3u playlists
 Sub ImportPlayList(sFileName As String)
	Dim pl As PlayListManager = New PlayListManager(sFileName)
	Dim lLen As long
	Dim i As Integer
	
	pl.Read()
	' An empty or unreadable playlist adds nothing.
	If pl.Songs < 1 Then Exit Sub
	For i = 0 To pl.Songs - 1
		' SongLength is taken as seconds and scaled to milliseconds, e.g. 215 gives 215000.
		lLen = pl.SongLength(i) * 1000
		If lLen > 0 Then
		 ' Entries with a known length get the same bracketed time suffix that BtnPlayClick
		 ' appends, and are counted in lAllTime.
		 Dim plr As PlayListData = New PlayListData(pl.SongFile(i), pl(i) & " (" & mp.GetTimeHMS(lLen) & ")", pl.SongLength(i))
			lstMediaList.Items.Add(plr)
			lAllTime = lAllTime + lLen
		Else
			' A zero or negative length becomes the -1 unknown marker, so the first play fills it
			' in.
			Dim pld As PlayListData = New PlayListData(pl.SongFile(i), pl(i),-1)
			lstMediaList.Items.Add(pld)
		End If
	Next
End Sub

	'Add all files in a directory to list
	Sub AddDirectoryToList(dirN As String, modifier As Integer)
		Dim fileNameList(0) As String
		Dim fName As String
		Dim fileList() As String
		Dim name As String
		Dim filters() As String = New String(3) {"*.mp3", "*.wav", "*.wma", "*.m3u"}
		
		' Subfolders are added first, depth-first, and the folder's own files after them.
		fileNameList = System.IO.Directory.GetDirectories(dirN)
		For Each name in fileNameList
			AddDirectoryToList(name, lstMediaList.Items.Count)
		Next
		' Files are grouped by pattern in this order, so all .mp3 files come before .wav, .wma and
		' .m3u; .m3u files are imported through AddSongToList.
		For Each f As String In filters
			fileList = System.IO.Directory.GetFiles(dirN, f)
			For Each fName In fileList
				AddSongToList(fName, lstMediaList.Items.Count)
		Next
		Next
	End Sub
	
	'Save playlist to (*.m3u) file
	Sub BtnSaveClick(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
	Dim i As Integer
	dlgSaveFile.Title = "Save Playlist"
	dlgSaveFile.Filter = "WinAmp Playlist|*.m3u"
	If dlgSaveFile.ShowDialog() <> Windows.Forms.DialogResult.OK then Exit Sub
	
	Dim pl As PlayListManager = New PlayListManager(dlgSaveFile.FileName)
	
	'prepare the arrays for call.
	Dim afilenames(lstMediaList.Items.Count) As String
	Dim alenght() As Long
	Dim atitles(lstMediaList.Items.Count) as String
	' The arrays use upper bound Count, so they hold Count+1 slots and the last one stays empty.
	ReDim alenght(lstMediaList.Items.Count)
	
	For i = 1 To lstMediaList.Items.Count
		Dim pld As PlayListData = CType(lstMediaList.Items(i - 1), PlayListData)
		afilenames(i - 1) = pld.GetFileName()
		' Only entries with a known length carry the time suffix; the last 8 characters are cut,
		' e.g. " (03:35)", so the saved title is bare. Titles of other entries stay Nothing.
		If pld.Length > 0 Then
		   	atitles(i - 1) = pld.Title.Substring(0, Len(pld.Title) - 8)
	 	End If
			alenght(i - 1) = pld.GetLength()
	Next
	'Save file with above data
	pl.SaveToM3U(afilenames, atitles, alenght)
	End Sub
	
	'Check multiple selection of files with right-click
	Sub LstMediaList_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstMediaList.MouseDown
		' Right-click with a valid row and no Shift selects only that row and opens the song menu
		' at the pointer.
		Dim pt As Point = New Point(e.X, e.Y)
		Dim index As Integer = lstMediaList.IndexFromPoint(pt)
		If (e.Button = MouseButtons.Right) And (index >= 0) And (index < lstMediaList.Items.Count) And (Control.ModifierKeys <> Keys.Shift) Then
			lstMediaList.SelectedItems.Clear()
			lstMediaList.SelectedIndex = index
			mnuSongOption.Show(lstMediaList, pt)
		ElseIf (e.Button = MouseButtons.Left) And (index >= 0) And (index < lstMediaList.Items.Count) And (Control.ModifierKeys <> Keys.Shift) Then
			lstMediaList.ClearSelected()
			lstMediaList.SelectedIndex = index
			' Clicking a row while stopped makes it playingIndex, so next and previous step from
			' it.
			If mp.Playing = False Then playingIndex = index
		End If
	End Sub
	
	Sub LstMediaList_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstMediaList.MouseMove
		Dim pt As Point = New Point(e.X, e.Y)
		Dim index As Integer = lstMediaList.IndexFromPoint(pt)
		Dim dat As PlayListData 
		If (index > lstMediaList.Items.Count - 1) Or (index < 0) Then Exit Sub
		' Dragging with the left button and one row selected moves that row to the hovered
		' position, one row per move event.
		If (e.Button = MouseButtons.Left) And (lstMediaList.SelectedItems.Count = 1) And (Control.ModifierKeys <> Keys.Shift) And (Control.ModifierKeys <> Keys.Control) Then
			If lstMediaList.SelectedIndex <> index Then
				dat = CType(lstMediaList.SelectedItem, PlayListData)
				' Keeps playingIndex on the playing song. Example: playing at 3, a row dragged up
				' from 5 to 3 pushes it to 4; a row dragged down from 1 to 3 pulls it to 2. If the
				' dragged row is the playing one, the index follows it.
				If lstMediaList.SelectedIndex = playingIndex Then
					playingIndex = index
				ElseIf (index = playingIndex) And (index < lstMediaList.SelectedIndex) Then
					playingIndex = playingIndex + 1
				ElseIf (index = playingIndex) And (index > lstMediaList.SelectedIndex) Then
					playingIndex = playingIndex - 1
				End If
				lstMediaList.SetSelected(index, False)
				lstMediaList.Items.Remove(lstMediaList.SelectedItem())
				lstMediaList.Items.Insert(index, dat)
				lstMediaList.SelectedIndex = index
				' Clears the neighbours that may have been selected during the move, so only the
				' moved row stays selected.
				If index > 0 Then lstMediaList.SetSelected(index - 1, False)
				If index < (lstMediaList.SelectedItems.Count - 1) Then
				lstMediaList.SetSelected(index + 1, False)
				End If
			End If
			ElseIf (e.Button = MouseButtons.Left) And (Control.ModifierKeys = Keys.Shift) Then
			lstMediaList.SelectedIndex = index
		End If
	End Sub
	
	' Delete selected song from the playlist
	Sub mnuSODelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSODelete.Click
	' Same shift rule as the Delete key: removing a row above the playing one lowers playingIndex.
	If lstMediaList.SelectedIndex < playingIndex Then playingIndex = playingIndex - 1
	lstMediaList.Items.Remove(lstMediaList.SelectedItem)
	lblInfo.Text = "SONGS: " & lstMediaList.Items.Count
	End Sub
	
	' Show info dialog of selected song
	Sub mnuSOShowInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSOShowInfo.Click
		Dim playlistdat As PlayListData = CType(lstMediaList.SelectedItem, PlayListData)
		' Exits when nothing is selected.
		If playlistdat Is Nothing Then Exit Sub
		Dim frmInfo As FileInfo = New FileInfo()
		Dim sTitle As String = playlistdat.Title
		' Strips the 8-character time suffix from titles with a known length before showing them.
		If playlistdat.Length > 0 Then sTitle = playlistdat.Title.Substring(0, Len(playlistdat.Title) - 8)
		frmInfo.SetInfo(sTitle, playlistdat.GetFileName, playlistdat.Length)
		frmInfo.ShowDialog()
	End Sub
	
	'Save files before closing the program
	Sub MainForm_UnLoad(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
		Dim i As Integer
	' The relative name resolves against the working directory; MainFormLoad reads the same file
	' back on start.
	Dim pl As PlayListManager = New PlayListManager("gongapl.dat")
	
	Dim afilenames(lstMediaList.Items.Count) As String
	Dim alenght() As Long
	Dim atitles(lstMediaList.Items.Count) as String
	ReDim alenght(lstMediaList.Items.Count)
	
	For i = 1 To lstMediaList.Items.Count
		Dim pld As PlayListData = CType(lstMediaList.Items(i - 1), PlayListData)
		afilenames(i - 1) = pld.GetFileName()
		If pld.Length > 0 Then
		   	atitles(i - 1) = pld.Title.Substring(0, Len(pld.Title) - 8)
			
	 	End If
			alenght(i - 1) = pld.GetLength()
	Next	
	pl.SaveToM3U(afilenames, atitles, alenght)
	End Sub

	'Last playlist restoration on start up
	Sub MainFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		' Restores the list saved when the form last closed, using the .m3u import path.
		If System.IO.File.Exists("gongapl.dat") = True Then
			ImportPlayList("gongapl.dat")
			lblInfo.Text = "SONGS: " & lstMediaList.Items.Count
		End If
		' Shows today's date; Timer2_Tick keeps the clock in Label3.
		Label2.Text = DateTime.Today.Date
	End Sub
	'Remove all entries in listbox 
	Sub RemoveAllEntriesToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles removeAllEntriesToolStripMenuItem.Click
					' Removal is left to the Areyousure form, which is shown without waiting for
					' an answer.
					Areyousure.Show()
	End Sub
	
	'Custom item painting with a different colour for the playing song
	Sub LstMediaList_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstMediaList.DrawItem
		'This is a custom drawn listbox.
		e.DrawBackground()
		
		' Index is -1 when the list has no items, and only the background is drawn.
		If e.Index < 0 Then Exit Sub
		
		Dim NormBrush As SolidBrush = New SolidBrush(Color.FromArgb(40, 30, 220))
		Dim SelBrush As SolidBrush = New SolidBrush(Color.FromArgb(45, 100, 20))
		Dim curFont As Font = New Font("Tahoma", 12)
		
		' The playing entry is drawn with the second brush so it stands out from the others.
		If e.Index = playingIndex Then
			'highlight the playingIndex item
			e.Graphics.DrawString(lstMediaList.Items(e.Index).ToString(), curFont, SelBrush, new RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
			e.DrawFocusRectangle
		Else
			e.Graphics.DrawString(lstMediaList.Items(e.Index).ToString(), curFont, NormBrush, new RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
			e.DrawFocusRectangle
		End If
		' The brushes and font are created per item and disposed here after drawing.
		NormBrush.Dispose()
		SelBrush.Dispose()
		curFont.Dispose()
	End Sub

	Sub AddFilesToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles addFilesToolStripMenuItem.Click 'Opens files 
		 BtnOpenClick(sender, e)
	End Sub
	
	Sub ExitToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles exitToolStripMenuItem.Click
		mp.Stop()
		mp.Close()
		' Closing the form raises Closing, so the playlist is saved to gongapl.dat on this path
		' too.
		Me.Close()
	End Sub
	
	Sub SavePlaylistAsToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles savePlaylistAsToolStripMenuItem.Click 'Saves songs file in the playlist to (.m3u)
		BtnSaveClick(sender, e)
	End Sub
	
	Sub PlayToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles playToolStripMenuItem.Click ' Plays selected music file
		BtnPlayClick(sender,e)
		' Starting play clears the pause check mark.
		pauseToolStripMenuItem.Checked = False
	End Sub
	
	Sub ClearPlaylistToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles clearPlaylistToolStripMenuItem.Click
		Areyousure.Show()
	End Sub
	
	'About form
	Sub AboutToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles aboutToolStripMenuItem.Click
		Dim about As AboutForm = New AboutForm()
		about.ShowDialog()
	End Sub
	
	'Enable Randomly play the music files on the playlist
	Sub RandomPlayToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles randomPlayToolStripMenuItem.Click
		' Flips the check mark; BtnFwdClick, BtnRevClick and the button versions read it to choose
		' random or sequential order.
		randomPlayToolStripMenuItem.Checked = not(randomPlayToolStripMenuItem.Checked)
				If randomPlayToolStripMenuItem.Checked = False Then
					lblRandom.Text = "RANDOM: OFF"
				Else
					lblRandom.Text = "RANDOM: ON"
				End If
	End Sub
	
	Sub StopToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles stopToolStripMenuItem.Click
		BtnStopClick(sender, e)
		pauseToolStripMenuItem.Checked = False
	End Sub
	
	Sub ToolStripMenuItem7Click(ByVal sender As Object, ByVal e As EventArgs) Handles toolStripMenuItem7.Click
		traVolume.value = 100
		' Setting Value in code does not raise Scroll, so the handler is called directly to update
		' the label and the player.
		TraVolumeScroll(sender, e)
	End Sub
	
	Sub ToolStripMenuItem8Click(ByVal sender As Object, ByVal e As EventArgs) Handles toolStripMenuItem8.Click
		traVolume.value =75
		TraVolumeScroll(sender, e)
	End Sub
	
	Sub ToolStripMenuItem9Click(ByVal sender As Object, ByVal e As EventArgs) Handles toolStripMenuItem9.Click
		traVolume.value = 50
		TraVolumeScroll(sender, e)
	End Sub
	
	Sub ToolStripMenuItem10Click(ByVal sender As Object, ByVal e As EventArgs) Handles toolStripMenuItem10.Click
		traVolume.value = 25
		TraVolumeScroll(sender, e)
	End Sub
	
	Sub MuteToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles muteToolStripMenuItem.Click
		traVolume.value = 0
		TraVolumeScroll(sender, e)
	End Sub
	
	Sub PauseToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles pauseToolStripMenuItem.Click
		BtnPauseClick(sender, e)
		' The check mark follows the player's Paused state after the toggle.
		pauseToolStripMenuItem.Checked = mp.Paused
	End Sub
	
	Sub NextTrackToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles nextTrackToolStripMenuItem.Click
		BtnFwdClick(sender, e)
	End Sub
	
	Sub PreviousTrackToolStripMenuItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles previousTrackToolStripMenuItem.Click
		BtnRevClick(sender, e)
	End Sub
	
	''' <summary>
	''' Same steps as BtnPlayClick.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If lstMediaList.Items.Count <= 0 Then Exit Sub
		If lstMediaList.SelectedItems.Count <= 0 Then lstMediaList.SelectedIndex = 0 
		
		Dim dat As PlayListData
		
		dat = CType(lstMediaList.SelectedItem, PlayListData)
		
		tmrTimer.Enabled = True
		tmrTick.Enabled = True
		mp.Stop()
		mp.Close()
		mp.FileName = dat.GetFileName()
		mp.Open()
				
		Dim i As Integer
		If dat.Length = -1 Then
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title & " (" & mp.GetTimeHMS(mp.GetTotalTimeMS) & ")", mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
			lAllTime = lAllTime + (pld.Length * 1000)
		Else
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title, mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
		End If

		lblTrackInfo.Text = "TRACK: #" & (lstMediaList.SelectedIndex + 1) & " - " & lstMediaList.SelectedItem.ToString()

		mp.Volume = traVolume.value * 10
		mp.Play()
		
		playingIndex = lstMediaList.SelectedIndex
		traTimer.Maximum = mp.GetTotalTimeMS / 100
		traTimer.Value = 0
		lblTimer.Text = "TIME: " & mp.GetTimeHMS(mp.GetPositionMS()) & " / " & mp.GetTimeHMS(mp.GetTotalTimeMS())
	End Sub
	
	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If lstMediaList.Items.Count <= 0 Then Exit Sub
		
		If mp.Playing then
		  mp.Pause
		 if mp.Paused then
		   tmrTimer.Enabled = False
		   tmrTick.Enabled = False
		  else
		   tmrTimer.Enabled = True
		   tmrTick.Enabled = True
		 end if
		end if
	End Sub
	
	Private Sub lstMediaList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMediaList.SelectedIndexChanged
		
	End Sub
	
	Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click
		
	End Sub
	
	Private Sub lblTimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTimer.Click
		
	End Sub
	
	Private Sub volumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles volumeToolStripMenuItem.Click
		
	End Sub
	
	Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		
	End Sub
	
	Private Sub lblTrackInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTrackInfo.Click
		
	End Sub
	
	''' <summary>
	''' Play button: same steps as BtnPlayClick, opening the selected or first entry and recording
	''' playingIndex.
	''' </summary>
	Private Sub PlayBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayBtn.Click
	If lstMediaList.Items.Count <= 0 Then Exit Sub
		If lstMediaList.SelectedItems.Count <= 0 Then lstMediaList.SelectedIndex = 0 
		
		Dim dat As PlayListData
		
		dat = CType(lstMediaList.SelectedItem, PlayListData)
		
		tmrTimer.Enabled = True
		tmrTick.Enabled = True
		mp.Stop()
		mp.Close()
		mp.FileName = dat.GetFileName()
		mp.Open()
				
		Dim i As Integer
		If dat.Length = -1 Then
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title & " (" & mp.GetTimeHMS(mp.GetTotalTimeMS) & ")", mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
			lAllTime = lAllTime + (pld.Length * 1000)
		Else
			Dim pld As PlayListData = New PlayListData(dat.FileName, dat.Title, mp.GetTotalTimeMS()/1000)
			i = lstMediaList.SelectedIndex
			lstMediaList.Items.RemoveAt(i)
			lstMediaList.Items.Insert(i, pld)
			lstMediaList.SelectedIndex = i
		End If

		lblTrackInfo.Text = "TRACK: #" & (lstMediaList.SelectedIndex + 1) & " - " & lstMediaList.SelectedItem.ToString()

		mp.Volume = traVolume.value * 10
		mp.Play()
		
		playingIndex = lstMediaList.SelectedIndex
		traTimer.Maximum = mp.GetTotalTimeMS / 100
		traTimer.Value = 0
		lblTimer.Text = "TIME: " & mp.GetTimeHMS(mp.GetPositionMS()) & " / " & mp.GetTimeHMS(mp.GetTotalTimeMS())
	End Sub
	
	''' <summary>
	''' Pause button: toggles the pause the same way as BtnPauseClick.
	''' </summary>
	Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		If lstMediaList.Items.Count <= 0 Then Exit Sub
		
		If mp.Playing then
		  mp.Pause
		 if mp.Paused then
		   tmrTimer.Enabled = False
		   tmrTick.Enabled = False
		  else
		   tmrTimer.Enabled = True
		   tmrTick.Enabled = True
		 end if
		end if
	End Sub
	
	Private Sub StopBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopBtn.Click
	traTimer.Value = 0
		lblTimer.Text = "TIME: 00:00 / " & mp.GetTimeHMS(mp.GetTotalTimeMS)
		tmrTimer.Enabled = False
		tmrTick.Enabled = False
		mp.Stop()
		mp.Close()
	End Sub
	
	''' <summary>
	''' Previous button: same wrap and random rules as BtnRevClick.
	''' </summary>
	Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
		If lstMediaList.Items.Count <= 0 Then Exit Sub 'if no items, exit sub
		If randomPlayToolStripMenuItem.Checked = True Then
			PlayRndSong(sender, e)
			Exit Sub
		End If
		
		lstMediaList.SelectedItems.Clear()
		If playingIndex <= 0 Then
			lstMediaList.SelectedIndex = lstMediaList.Items.Count - 1
		Else
			lstMediaList.SelectedIndex = playingIndex - 1
			lstMediaList.SetSelected(lstMediaList.SelectedIndex + 1, False)
		End If
		
		playingIndex = lstMediaList.SelectedIndex
		
		If mp.Playing = False Then Exit Sub
		mp.stop()
		mp.Close()
		BtnPlayClick(sender, e) 'play previous song
	End Sub
	
	''' <summary>
	''' Next button: same wrap and random rules as BtnFwdClick.
	''' </summary>
	Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
		If lstMediaList.Items.Count <= 0 Then Exit Sub 'if no items, exit sub
		If randomPlayToolStripMenuItem.Checked = True Then 'If random play checked...
			PlayRndSong(sender, e) '...select random song to play
			Exit Sub
		End If
		
		lstMediaList.SelectedItems.Clear()
		
		If playingIndex >= lstMediaList.Items.Count - 1 Then
			lstMediaList.SelectedIndex = 0
		Else
			lstMediaList.SelectedIndex = playingIndex + 1
			lstMediaList.SetSelected(lstMediaList.SelectedIndex - 1, False)
		End If
		playingIndex = lstMediaList.SelectedIndex
		'stop and start again
		If mp.Playing = False Then Exit Sub
		mp.Stop()
		mp.Close()
		BtnPlayClick(sender, e)
	End Sub
	
	''' <summary>
	''' Refreshes the clock label on each Timer2 tick.
	''' </summary>
	Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
		Label3.Text = Format(TimeOfDay, "HH:mm:ss")
	End Sub
	
	Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		
	End Sub
	
	Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub PictureBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub PictureBox8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim about As AboutForm = New AboutForm()
		about.ShowDialog()
			End Sub
	
	Private Sub traTimer_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles traTimer.Scroll
		
	End Sub
	
	Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
		If OpenFileDialog1.ShowDialog() = DialogResult.OK And OpenFileDialog1.FileName <> "" Then
			PlayerControl3.URL = OpenFileDialog1.FileName
			' Assigning URL would start playback, so stop is called at once and playing waits for
			' Button2; the name label shows only the file name.
			PlayerControl3.Ctlcontrols.stop()
			DurationTimer3.Enabled = True
			Label12.Text = OpenFileDialog1.SafeFileName
		End If
	End Sub
	
	Private Sub DurationTimer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DurationTimer3.Tick
			Duration3.Text = PlayerControl3.Ctlcontrols.currentPositionString
			Dim play3 As WMPLib.WMPPlayState
			play3 = PlayerControl3.playState()
			' Once the control reports stopped, the label is reset to "00:00" and polling ends.
			If play3 = WMPPlayState.wmppsStopped Then
				Duration3.Text = "00:00"
				DurationTimer3.Enabled = False
			Else
				DurationTimer3.Enabled = True
			End If
			' With PlayAgain set, a stopped control is restarted, and PlaySong turns the timer
			' back on.
			If PlayAgain = True Then
				If PlayerControl3.playState() = WMPPlayState.wmppsStopped Then
					PlaySong()
				End If
				Exit Sub
			End If
	End Sub
	
	''' <summary>
	''' Plays only when a URL is loaded; with none, the duration timer is turned off.
	''' </summary>
	Private Sub PlaySong()
		If PlayerControl3.URL <> "" Then
			PlayerControl3.Ctlcontrols.play()
			DurationTimer3.Enabled = True
		Else
			DurationTimer3.Enabled = False
		End If
	End Sub
	
	Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
			If PlayerControl3.URL <> "" Then
			PlayerControl3.Ctlcontrols.play()
			DurationTimer3.Enabled = True
		Else
			DurationTimer3.Enabled = False
		End If
	End Sub
	
	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		PlayerControl3.Ctlcontrols.pause()
	End Sub
	
	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		PlayerControl3.Ctlcontrols.stop()
		Duration3.Text = "00:00"
		DurationTimer3.Enabled = False
	End Sub
	
	Private Sub Panel6_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		
	End Sub
	
	Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
		' Checked mutes and unchecked restores full volume; an indeterminate state changes
		' nothing.
		If CheckBox1.CheckState = CheckState.Checked Then
			traVolume.value = 0
			TraVolumeScroll(sender, e)
		End If
		If CheckBox1.CheckState = CheckState.Unchecked Then
			traVolume.value = 100
			TraVolumeScroll(sender, e)
		End If
	End Sub
	
	Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim about As AboutForm = New AboutForm()
		about.ShowDialog()
	End Sub
	
	Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
		Areyousure.Show()
	End Sub
	
	Private Sub InformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
		My.Forms.Help.Show()
	End Sub
	
	Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
	End Sub
	
	Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
		
	End Sub
	
	''' <summary>
	''' Highlights the open button while the pointer is over it; MouseLeave sets it back to white.
	''' </summary>
	Private Sub Button16_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.MouseEnter
		Button16.ForeColor = Color.Orange
	End Sub
	
	Private Sub Button16_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.MouseLeave
	Button16.ForeColor = Color.White
	End Sub
	
	Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint
		
	End Sub
	
	''' <summary>
	''' Clicking the date opens the Calendar form without blocking.
	''' </summary>
	Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
		Calendar.Show()
	End Sub
End Class
