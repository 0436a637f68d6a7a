' Reads an ID3v1 tag from the last 128 bytes of a file. It checks for the "TAG" marker, then reads
' the title, artist, album and year as fixed-width ASCII fields, one after another. The stream
' position carries from one GetTagData call to the next.
Imports System.Text

Public Class MP3TagData


    Private sArtist As String
    Private sSongTitle As String
    Private sAlbum As String
    Private sYear As String

    Public ReadOnly Property Artist() As String
        Get
            Return sArtist
        End Get
    End Property
    Public ReadOnly Property SongTitle() As String
        Get
            Return sSongTitle
        End Get
    End Property
    Public ReadOnly Property Album() As String
        Get
            Return sAlbum
        End Get
    End Property
    Public ReadOnly Property Year() As String
        Get
            Return sYear
        End Get
    End Property

    ''' <summary>
    ''' All four fields are cleared first, so a file with no tag, or one that fails to open, leaves
    ''' every property empty instead of keeping a previous file's values.
    ''' </summary>
    Sub ReadFromFile(ByVal filename As String)

        sSongTitle = ""
        sArtist = ""
        sAlbum = ""
        sYear = ""

        ' Any error, such as a file shorter than 128 bytes, skips to closing the file; fields read
        ' before it keep their values.
        On Error GoTo L0


        Dim fs As System.IO.FileStream = New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
        fs.Seek(-128, IO.SeekOrigin.End)
        Dim tagStart As Byte() = New Byte(2) {}
        fs.Read(tagStart, 0, 3)
        Dim s As String = System.Text.Encoding.ASCII.GetString(tagStart)
        ' The marker occupies the first 3 of the 128 bytes. The fields follow directly: 30 + 30 +
        ' 30 + 4 bytes.
        If (s.Trim() = "TAG") Then

            ' These calls must stay in this order, because each read continues from where the
            ' previous one left the stream.
            sSongTitle = GetTagData(fs, 30)
            sArtist = GetTagData(fs, 30)
            sAlbum = GetTagData(fs, 30)
            sYear = GetTagData(fs, 4)
        End If
L0:
        ' If the FileStream constructor failed, fs is still Nothing and the close is skipped.
        If fs IsNot Nothing Then fs.Close()
    End Sub
    ''' <summary>
    ''' Reads length bytes and strips trailing and leading spaces and NUL padding. For example,
    ''' "Song" followed by 26 zero bytes becomes "Song".
    ''' </summary>
    Private Function GetTagData(ByVal stream As IO.Stream, ByVal length As Integer) As String
        Dim data As Byte() = New Byte(length - 1) {}
        stream.Read(data, 0, length)
        Dim s As String = System.Text.Encoding.ASCII.GetString(data)
        Dim c As Char()
        c = {" "c, Chr(0)}

        s = s.Trim(c)
        Return s
    End Function


End Class
