''' <summary>
''' Holds one playlist entry: a file name, a display title and a length in seconds, all fixed at
''' construction. ToString returns the title, so any code that formats the object as text shows the
''' title. GetFileName and GetLength return the same values as the FileName and Length properties.
''' </summary>
Public Class PlayListData
    Private sFileName As String
    Private sTitle As String
    Private lLength As Long 'In seconds

    ''' <summary>
    ''' longLength is in seconds; 0 or less means the length is unknown.
    ''' </summary>
    Public Sub New(ByVal strFileName As String, ByVal strTitle As String, Optional ByVal longLength As Long = 0)
        sFileName = strFileName
        sTitle = strTitle
        lLength = longLength
    End Sub
    Public ReadOnly Property FileName() As String
        Get
            Return sFileName
        End Get
    End Property

    Public ReadOnly Property Title() As String
        Get
            Return sTitle
        End Get
    End Property

    ''' <summary>
    ''' Holds seconds, whereas MediaPlayer's time methods return milliseconds.
    ''' </summary>
    Public ReadOnly Property Length() As Long

        Get
            Return lLength
        End Get

    End Property

    Public Overrides Function ToString() As String
        Return sTitle
    End Function


    Public Function GetFileName() As String
        Return sFileName
    End Function
    Public Function GetLength() As Long
        Return lLength
    End Function

End Class
