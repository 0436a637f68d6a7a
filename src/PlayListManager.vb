Public Class PlayListManager
    Private sFileName As String
    Private lSongs As New List(Of PlayListData) 'Lengths in seconds, 0 when unknown

    Public Sub New(ByVal strFileName As String)
        sFileName = strFileName
    End Sub

    Public ReadOnly Property Songs() As Integer
        Get
            Return lSongs.Count
        End Get
    End Property

    Public ReadOnly Property SongFile(ByVal i As Integer) As String
        Get
            Return lSongs(i).FileName
        End Get
    End Property

    Public ReadOnly Property SongLength(ByVal i As Integer) As Long
        Get
            Return lSongs(i).Length
        End Get
    End Property

    ''' <summary>
    ''' The song's title.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal i As Integer) As String
        Get
            Return lSongs(i).Title
        End Get
    End Property

    ''' <summary>
    ''' Reads an M3U file: #EXTINF:seconds,title gives the length and title of the path after it;
    ''' other lines starting with # and blank lines are skipped. A path with no #EXTINF is titled by
    ''' its file name, and a relative path is taken from the playlist's own folder.
    ''' </summary>
    Public Sub Read()
        Dim sFolder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(sFileName))
        Dim sTitle As String = Nothing
        Dim lLength As Long = 0
        lSongs.Clear()
        For Each sLine As String In IO.File.ReadAllLines(sFileName)
            sLine = sLine.Trim()
            If sLine.StartsWith("#EXTINF:", StringComparison.OrdinalIgnoreCase) Then
                Dim iComma As Integer = sLine.IndexOf(","c)
                If iComma < 0 Then iComma = sLine.Length
                lLength = Math.Max(0, CLng(Val(sLine.Substring(8, iComma - 8))))
                sTitle = sLine.Substring(Math.Min(iComma + 1, sLine.Length))
            ElseIf sLine <> "" And Not sLine.StartsWith("#") Then
                If sTitle = "" Then sTitle = IO.Path.GetFileNameWithoutExtension(sLine)
                lSongs.Add(New PlayListData(IO.Path.Combine(sFolder, sLine), sTitle, lLength))
                sTitle = Nothing
                lLength = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes an extended M3U file. The arrays may hold more slots than songs: an empty file name
    ''' is no song. Where a title is given, an #EXTINF line with the length in seconds comes first.
    ''' </summary>
    Public Sub SaveToM3U(ByVal fileNames() As String, ByVal titles() As String, ByVal lengths() As Long)
        Dim lines As New List(Of String)
        lines.Add("#EXTM3U")
        For i As Integer = 0 To UBound(fileNames)
            If fileNames(i) <> "" Then
                If titles(i) <> "" Then lines.Add("#EXTINF:" & lengths(i) & "," & titles(i))
                lines.Add(fileNames(i))
            End If
        Next
        IO.File.WriteAllLines(sFileName, lines)
    End Sub
End Class
