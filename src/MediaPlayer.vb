' Controls playback of one media file through the Windows MCI string interface, addressing the
' device by a caller-chosen alias. Open must succeed before Play, Pause, Stop, seeking, volume or
' status commands can act on that alias, and Close releases it. Three local flags track open,
' playing and paused state. They change only when mciSendString returns 0. GetTimeHMS formats the
' millisecond values returned by the status methods.
Imports System.Runtime.InteropServices

Public Class MediaPlayer
    'In this class we will declare the functions that control the media player etc
    Private sFileName As String
    Dim isOpened As Boolean = False
    ''' <summary>
    ''' Set once in the constructor. Every command string names the device by this alias.
    ''' </summary>
    Dim sAlias As String
    Dim isPlaying As Boolean = False
    Dim isPaused As Boolean = False
    Dim iVolume As Integer

    ''' <summary>
    ''' Uses the ANSI entry point. mciSendString returns 0 on success, and every method here treats
    ''' any other value as failure.
    ''' </summary>
    Private Declare Function mciSendString Lib "Winmm.dll" Alias "mciSendStringA" (ByVal lpszCommand As String,
    ByVal lpszReturnString As String, ByVal cchReturn As Integer, ByVal hwndCallback As IntPtr) As Integer


    Sub New(ByVal strAlias As String)
        sAlias = strAlias
    End Sub

    Property FileName() As String
        Get
            Return sFileName
        End Get
        Set(ByVal value As String)
            sFileName = value
        End Set
    End Property


    Public Function Open() As Boolean
        Dim sCmd As String
        ' Quoting the file name keeps a path with spaces as one argument. WAIT makes the call
        ' return only after the open finishes.
        sCmd = "OPEN """ & sFileName & """ type MPEGVideo alias " & sAlias & " WAIT"
        If Not isOpened And mciSendString(sCmd, 0, 0, 0) = 0 Then
            isOpened = True
        End If
        ' Returns the flag rather than the MCI result, so calling Open again while already open
        ' still returns True.
        Return isOpened
    End Function

    Public Function Play() As Boolean
        Dim sCmd As String
        sCmd = "PLAY " & sAlias
        If Not isPlaying And mciSendString(sCmd, 0, 0, 0) = 0 Then
            isPlaying = True
        End If
        ' Play clears the paused flag, so resuming through Play instead of Pause keeps the flags
        ' consistent.
        isPaused = False
        Return isPlaying
    End Function

    Public Function [Stop]() As Boolean
        Dim sCmd As String
        sCmd = "STOP " & sAlias
        If isPlaying And mciSendString(sCmd, 0, 0, 0) = 0 Then
            isPlaying = False
        End If

        ' Returns True whenever the player ends up stopped, including when it was not playing to
        ' begin with.
        Return Not isPlaying

    End Function

    Public Function Close() As Boolean
        Dim sCmd As String
        sCmd = "CLOSE " & sAlias
        If isOpened And mciSendString(sCmd, 0, 0, 0) = 0 Then
            isOpened = False
        End If
        Return Not isOpened
    End Function
    ''' <summary>
    ''' Works as a toggle. While playing and not paused it sends PAUSE; while paused it sends PLAY
    ''' to resume; when not playing it sends nothing. Returns the paused flag after the call.
    ''' </summary>
    Public Function Pause() As Boolean
        Dim sCmd As String
        Dim sRet As String

        If Not isPaused And isPlaying Then
            sCmd = "PAUSE " & sAlias
            sRet = 0
            If mciSendString(sCmd, sRet, 0, 0) = 0 Then
                isPaused = True
            End If
        ElseIf isPaused And isPlaying Then
            sCmd = "PLAY " & sAlias
            sRet = 0
            If mciSendString(sCmd, sRet, 0, 0) = 0 Then
                isPaused = False
            End If
        End If
        Return isPaused

    End Function

    Property Volume() As Integer
        Get
            Return iVolume
        End Get
        Set(ByVal value As Integer)
            Dim sCmd As String
            ' The value is stored even if the command fails, because the result is ignored. The
            ' getter returns the last requested value, not the device's.
            iVolume = value
            sCmd = "SETAUDIO " & sAlias & " VOLUME TO " & iVolume

            mciSendString(sCmd, 0, 0, 0)
        End Set
    End Property

    ReadOnly Property Playing() As Boolean
        Get
            Return isPlaying
        End Get
    End Property

    ReadOnly Property Paused() As Boolean
        Get
            Return isPaused
        End Get
    End Property

    ReadOnly Property Opened() As Boolean

        Get
            Return Me.isOpened

        End Get
    End Property

    Public Function GetTotalTimeMS() As Integer
        Dim sRet As String
        Dim sCmd As String

        ' The reply is written into this space-filled buffer. Its length is passed as cchReturn,
        ' and Trim removes the unused padding before conversion.
        sRet = Space(64)

        'Set format as milliseconds
        sCmd = "SET " & sAlias & " TIME FORMAT MS"
        mciSendString(sCmd, 0, 0, 0)

        sCmd = "STATUS " & sAlias & " LENGTH"
        If mciSendString(sCmd, sRet, Len(sRet), 0) = 0 Then
            ' CInt throws on a non-numeric reply. GetPositionMS instead uses Val, which yields 0
            ' for one.
            Return CInt(Trim(sRet))
        Else
            Return 0
        End If
    End Function

    Public Function GetPositionMS() As Integer
        Dim sRet, sCmd As String

        sRet = Space(128)

        ' The time format is set on every call, so POSITION comes back in milliseconds.
        sCmd = "SET " & sAlias & " TIME FORMAT MS"
        mciSendString(sCmd, 0, 0, 0)

        sCmd = "STATUS " & sAlias & " POSITION"
        If mciSendString(sCmd, sRet, Len(sRet), 0) = 0 Then
            Return Val(Trim(sRet))
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Pos is read in the device's current time format. This method does not set it, so Pos is in
    ''' milliseconds only after GetTotalTimeMS or GetPositionMS has run.
    ''' </summary>
    Public Function SetPositionMS(ByVal Pos As Integer) As Boolean
        Dim sRet, sCmd As String

        sRet = Space(128)

        If isPlaying Then 'If playback commence at new position
            sCmd = "PLAY " & sAlias & " FROM " & Pos
            sRet = 0
            If mciSendString(sCmd, sRet, 0, 0) = 0 Then
                Return True
            End If
        Else 'Change position, but don't start playing yet
            sCmd = "SEEK " & sAlias & " TO " & Pos
            sRet = 0
            If mciSendString(sCmd, sRet, 0, 0) = 0 Then
                Return True
            End If
        End If
        Return False
    End Function

    Function GetTimeHMS(ByVal ms As Integer) As String
        Dim iHours, iMins, iSec As Integer
        Dim sResult As String
        ' ms is the length in milliseconds, so first convert to seconds
        iSec = ms / 1000

        ' Dividing by 1000 produces a Double, which rounds on assignment to Integer, so 1500 ms
        ' gives 2 s. For example, 3725000 ms gives 3725 s, which is 1 hour with 125 s left, then 2
        ' minutes and 5 s, giving "01:02:05".
        If iSec >= 3600 Then
            iHours = Math.Floor(iSec / 3600)
            iSec = iSec - (iHours * 3600)
        Else
            iHours = 0
        End If

        If iSec >= 60 Then
            iMins = Math.Floor(iSec / 60)
            iSec = iSec - (iMins * 60)
        Else
            iMins = 0
        End If

        sResult = Format$(iMins, "00") & ":" & Format$(iSec, "00")
        ' Hours appear only when there is at least one, so 125000 ms gives "02:05".
        If iHours > 0 Then
            sResult = Format$(iHours, "00") & ":" & sResult
        End If

        GetTimeHMS = sResult
    End Function

End Class 'media player
