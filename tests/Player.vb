Imports System.Reflection

''' <summary>
''' Each test opens MainForm as the start does, in a working folder of its own, drives it through
''' its controls and closes it with File > Exit, which also releases the MCI alias.
''' </summary>
Public MustInherit Class PlayerTest
    Implements IDisposable

    Protected ReadOnly Folder As String = NewFolder()
    Protected ReadOnly Main As Aero.MainForm

    Protected Sub New()
        Environment.CurrentDirectory = Folder
        Main = Start()
    End Sub

    Public Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "aero-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' The start: My.MyApplication.OnCreateMainForm picks MainForm's default instance.
    ''' </summary>
    Public Shared Function Start() As Aero.MainForm
        Aero.My.MyProject.Forms.MainForm = Nothing
        Dim app As Object = Aero.My.MyProject.Application
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim f As Aero.MainForm = CType(app.GetType().GetProperty("MainForm", flags Or BindingFlags.Public).GetValue(app), Aero.MainForm)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If Not Main.IsDisposed Then Click("exitToolStripMenuItem")
    End Sub

    ''' <summary>A control, menu item or field of a form, private or not.</summary>
    Protected Shared Function Member(ByVal target As Object, ByVal name As String) As Object
        ' A WithEvents field is compiled as a property of that name.
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance
        Dim p As PropertyInfo = target.GetType().GetProperty(name, flags)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, flags).GetValue(target)
    End Function

    Protected Function Part(ByVal name As String) As Object
        Return Member(Main, name)
    End Function

    Protected Function Text(ByVal name As String) As String
        Return CType(Part(name), Control).Text
    End Function

    Protected Sub Click(ByVal name As String)
        Press(Main, name)
    End Sub

    Protected Shared Sub Press(ByVal form As Object, ByVal name As String)
        CallByName(Member(form, name), "PerformClick", CallType.Method)
        Application.DoEvents()
    End Sub

    Protected Sub Tick(ByVal timer As String)
        Raise(Part(timer), "OnTick", EventArgs.Empty)
    End Sub

    Protected Sub Key(ByVal keys As Keys)
        Raise(Main.lstMediaList, "OnKeyUp", New KeyEventArgs(keys))
    End Sub

    Protected Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected ReadOnly Property Player() As Aero.MediaPlayer
        Get
            Return CType(Part("mp"), Aero.MediaPlayer)
        End Get
    End Property

    Protected Function Titles(Optional ByVal form As Aero.MainForm = Nothing) As String()
        Return If(form, Main).lstMediaList.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray()
    End Function

    ''' <summary>A mono 8-bit WAV at 8000 Hz of the given length.</summary>
    Public Shared Function Wav(ByVal fileName As String, ByVal ms As Integer) As String
        Dim data As Integer = ms * 8
        Using w As New BinaryWriter(File.Create(fileName))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + data) : w.Write("WAVEfmt ".ToCharArray())
            w.Write(16) : w.Write(CShort(1)) : w.Write(CShort(1)) : w.Write(8000) : w.Write(8000)
            w.Write(CShort(1)) : w.Write(CShort(8)) : w.Write("data".ToCharArray()) : w.Write(data)
            w.Write(New Byte(data - 1) {})
        End Using
        Return fileName
    End Function

    ''' <summary>
    ''' An MPEG-1 layer III file of silent 128 kbit/s frames at 44.1 kHz (26.1 ms each), with
    ''' an ID3v1 tag where one is given.
    ''' </summary>
    Public Shared Function Mp3(ByVal fileName As String, ByVal frames As Integer, Optional ByVal tag As String = Nothing) As String
        Using w As New BinaryWriter(File.Create(fileName))
            For i As Integer = 1 To frames
                w.Write(New Byte() {&HFF, &HFB, &H90, 0})
                w.Write(New Byte(412) {})
            Next
            If tag IsNot Nothing Then w.Write(System.Text.Encoding.ASCII.GetBytes(tag.PadRight(128, Chr(0))))
        End Using
        Return fileName
    End Function

    ''' <summary>
    ''' Runs act on the next modal window once it shows, so that a dialog opened by a handler can be
    ''' answered and closed.
    ''' </summary>
    Protected Shared Sub OnDialog(ByVal act As Action(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each frm As Form In Application.OpenForms
                                   If frm.Modal Then
                                       t.Dispose()
                                       act(frm)
                                       Exit Sub
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>Answers the next file dialog with this file name, or cancels it for Nothing.</summary>
    Protected Shared Sub Answer(ByVal fileName As String)
        OnDialog(Sub(frm)
                     If fileName Is Nothing Then
                         frm.CancelButton.PerformClick()
                     Else
                         frm.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                         CType(frm.AcceptButton, Button).PerformClick()
                     End If
                 End Sub)
    End Sub
End Class
