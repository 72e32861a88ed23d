Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

' The forms share state in GroundModul, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: each runs on one thread that owns the forms and pumps their messages, in a
''' working folder of its own (default.m3u lands there), and leaves no settings key behind.
''' </summary>
Public MustInherit Class PlayerTest
    Implements IDisposable

    Private Shared Pump As Control
    Private Shared Failure As Exception 'what Mono's forms caught, such as an error in Load
    Private ReadOnly HomeFolder As String = Environment.CurrentDirectory
    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "lyricamp-" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        ' The thread must not touch this class's shared fields while it is being initialized.
        Dim Ready As New ManualResetEvent(False)
        Dim Created As Control = Nothing
        Dim UiThread As New Thread(Sub()
                                       Created = New Control()
                                       Created.CreateControl()
                                       AddHandler Application.ThreadException, Sub(Sender, e) Failure = e.Exception
                                       Ready.Set()
                                       Application.Run()
                                   End Sub)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        Ready.WaitOne()
        Pump = Created
    End Sub

    Protected Sub New()
        OnUi(Sub()
                 Directory.CreateDirectory(Folder)
                 Environment.CurrentDirectory = Folder
                 ForgetSettings()
                 ' What a new process starts with.
                 CurrentPlayFile = ""
                 CurrentPlayIndex = 0
                 DisplayPlayName = ""
                 Shuffle = Nothing
                 ReDim Playlist_File(512)
                 ReDim Playlist_Name(512)
                 ReDim Playlist_Display(512)
                 CommandLine = ""
                 i_TTT_Phase = 0
                 i_TTT_Zaehler1 = 0
                 i_TTT_Zaehler2 = 0
             End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub()
                 Global.LyricAmp.My.MyProject.Forms.Form1 = Nothing
                 Global.LyricAmp.My.MyProject.Forms.Form2 = Nothing
                 ForgetSettings()
                 Environment.CurrentDirectory = HomeFolder
                 Directory.Delete(Folder, True)
             End Sub)
    End Sub

    Private Shared Sub ForgetSettings()
        MyRegistry.DeleteKey(MyKey)
        MyRegistry.DeleteKey("Software\Zallaro productions")
    End Sub

    ''' <summary>Runs Body on the forms' thread; what it throws fails the test.</summary>
    Protected Shared Sub OnUi(ByVal Body As Action)
        Try
            Pump.Invoke(Body)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
        If Failure IsNot Nothing Then
            Dim Caught As Exception = Failure
            Failure = Nothing
            ExceptionDispatchInfo.Capture(Caught).Throw()
        End If
    End Sub

    Protected Shared ReadOnly Property Bar As Form1
        Get
            Return Global.LyricAmp.My.MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared ReadOnly Property List As Form2
        Get
            Return Global.LyricAmp.My.MyProject.Forms.Form2
        End Get
    End Property

    ''' <summary>Starts the bar as the program does, with Argument as its command line.</summary>
    Protected Shared Sub Start(Optional ByVal Argument As String = "")
        CommandLine = Argument
        Bar.Show()
    End Sub

    ''' <summary>Writes a silent WAV file of Seconds into the working folder and gives its path.</summary>
    Protected Function Wav(ByVal Name As String, ByVal Seconds As Integer) As String
        Const Rate As Integer = 1000 '1000 samples of one byte a second
        Dim FilePath As String = Path.Combine(Folder, Name)
        Using Writer As New BinaryWriter(File.Create(FilePath))
            Writer.Write("RIFF".ToCharArray())
            Writer.Write(36 + Rate * Seconds)
            Writer.Write("WAVEfmt ".ToCharArray())
            Writer.Write(16)
            Writer.Write(CShort(1)) 'PCM
            Writer.Write(CShort(1)) 'mono
            Writer.Write(Rate)
            Writer.Write(Rate) 'bytes a second
            Writer.Write(CShort(1))
            Writer.Write(CShort(8))
            Writer.Write("data".ToCharArray())
            Writer.Write(Rate * Seconds)
            Writer.Write(Enumerable.Repeat(CByte(128), Rate * Seconds).ToArray())
        End Using
        Return FilePath
    End Function

    ''' <summary>Appends the files to the playlist by dropping them on it.</summary>
    Protected Shared Sub Fill(ByVal ParamArray Files() As String)
        Drop(List.PlayListBox, Files)
    End Sub

    ''' <summary>Raises an event on Target through its protected On... method.</summary>
    Protected Shared Sub Raise(ByVal Target As Object, ByVal Method As String, ByVal e As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Target, New Object() {e})
    End Sub

    ''' <summary>A left-button mouse event (MouseDown, MouseUp, MouseMove, MouseClick ...) at X, Y.</summary>
    Protected Shared Sub Mouse(ByVal Target As Control, ByVal EventName As String, Optional ByVal X As Integer = 0, Optional ByVal Y As Integer = 0)
        Raise(Target, "On" & EventName, New MouseEventArgs(MouseButtons.Left, 1, X, Y, 0))
    End Sub

    Protected Shared Sub Tick(ByVal Timer As System.Windows.Forms.Timer)
        Raise(Timer, "OnTick", EventArgs.Empty)
    End Sub

    Protected Shared Sub Drop(ByVal Target As Control, ByVal ParamArray Files() As String)
        Dim Data As New DataObject(DataFormats.FileDrop, Files)
        Raise(Target, "OnDragDrop", New DragEventArgs(Data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Clicks OK in the next file dialog that opens, taking the FileName set before.</summary>
    Protected Shared Sub AnswerDialog()
        Dim Answer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Answer.Tick, Sub()
                                    For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If Open.AcceptButton IsNot Nothing Then
                                            Answer.Dispose()
                                            Open.AcceptButton.PerformClick()
                                        End If
                                    Next
                                End Sub
        Answer.Start()
    End Sub

    Protected Shared Function Setting(ByVal Name As String) As String
        Return MyRegistry.ReadValue(MyKey, Name)
    End Function
End Class
