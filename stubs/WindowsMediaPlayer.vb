' Stand-in for the Windows Media Player ActiveX control (AxWMPLib, WMPLib), which can't be had
' here: only the members MainForm and its designer use. The media work is handed to the MCI device
' (mciSendStringA in Winmm.dll, whose stand-in is winmm.c beside this file) under an alias of its
' own. It shows nothing.
Namespace WMPLib
    ''' <summary>
    ''' Only three states are defined here, while the WMPLib enum also has others such as
    ''' wmppsUndefined (0) and wmppsMediaEnded (8); in this stub a finished file reads as
    ''' wmppsStopped.
    ''' </summary>
    Public Enum WMPPlayState
        wmppsStopped = 1
        wmppsPaused = 2
        wmppsPlaying = 3
    End Enum
End Namespace

Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private Shared iPlayers As Integer
        Private sUrl As String = ""
        Private oControls As MediaControls

        Public Sub New()
            iPlayers += 1
            oControls = New MediaControls("wmp" & iPlayers)
        End Sub

        ''' <summary>
        ''' OcxState is only stored in this stub, while an ActiveX host applies it to the control.
        ''' </summary>
        Public Property OcxState() As AxHost.State

        Public Property URL() As String
            Get
                Return sUrl
            End Get
            Set(ByVal value As String)
                sUrl = value
                oControls.Load(value)
            End Set
        End Property

        Public ReadOnly Property Ctlcontrols() As MediaControls
            Get
                Return oControls
            End Get
        End Property

        Public ReadOnly Property playState() As WMPLib.WMPPlayState
            Get
                Return oControls.State()
            End Get
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class MediaControls
        Private Declare Function mciSendString Lib "Winmm.dll" Alias "mciSendStringA" (ByVal lpszCommand As String,
        ByVal lpszReturnString As String, ByVal cchReturn As Integer, ByVal hwndCallback As IntPtr) As Integer

        Private sAlias As String
        Private eState As WMPLib.WMPPlayState = WMPLib.WMPPlayState.wmppsStopped

        Friend Sub New(ByVal strAlias As String)
            sAlias = strAlias
        End Sub

        Friend Sub Load(ByVal fileName As String)
            mciSendString("CLOSE " & sAlias, "", 0, IntPtr.Zero)
            mciSendString("OPEN """ & fileName & """ type MPEGVideo alias " & sAlias & " WAIT", "", 0, IntPtr.Zero)
            mciSendString("SET " & sAlias & " TIME FORMAT MS", "", 0, IntPtr.Zero)
            eState = WMPLib.WMPPlayState.wmppsStopped
        End Sub

        Private Function Status(ByVal item As String) As Integer
            Dim sRet As String = Space(32)
            If mciSendString("STATUS " & sAlias & " " & item, sRet, Len(sRet), IntPtr.Zero) <> 0 Then Return 0
            Return CInt(Val(sRet))
        End Function

        ''' <summary>
        ''' Playing turns Stopped once the position reaches the length, and the next play starts
        ''' from the beginning again.
        ''' </summary>
        Friend Function State() As WMPLib.WMPPlayState
            If eState = WMPLib.WMPPlayState.wmppsPlaying AndAlso Status("POSITION") >= Status("LENGTH") Then [stop]()
            Return eState
        End Function

        Public Sub play()
            If mciSendString("PLAY " & sAlias, "", 0, IntPtr.Zero) = 0 Then eState = WMPLib.WMPPlayState.wmppsPlaying
        End Sub

        Public Sub pause()
            If eState = WMPLib.WMPPlayState.wmppsPlaying AndAlso mciSendString("PAUSE " & sAlias, "", 0, IntPtr.Zero) = 0 Then
                eState = WMPLib.WMPPlayState.wmppsPaused
            End If
        End Sub

        Public Sub [stop]()
            mciSendString("STOP " & sAlias, "", 0, IntPtr.Zero)
            mciSendString("SEEK " & sAlias & " TO 0", "", 0, IntPtr.Zero)
            eState = WMPLib.WMPPlayState.wmppsStopped
        End Sub

        Public ReadOnly Property currentPositionString() As String
            Get
                Dim iSec As Integer = Status("POSITION") \ 1000
                Return Format(iSec \ 60, "00") & ":" & Format(iSec Mod 60, "00")
            End Get
        End Property
    End Class
End Namespace
