Imports System.IO

''' <summary>The bar (Form1): starting, playing and the controls on it.</summary>
Public Class BarTests
    Inherits PlayerTest

    ''' <summary>
    ''' Drives the bar window the way a user would and checks what it shows and saves. Each test
    ''' runs its body on the forms' thread through OnUi and starts the bar with Start, sometimes
    ''' with a command line. It then fires control events with the Mouse, Raise, Tick and Drop
    ''' helpers instead of real input. Results are read from the bar's controls, from the Tag
    ''' numbers kept on its buttons, from the shared playlist fields, and from the saved settings
    ''' through Setting. Silent WAV files made by Wav have exact lengths, so times, progress values
    ''' and track ends can be checked to the second.
    ''' </summary>
    <Fact>
    Public Sub FirstStartWritesTheDefaultSettings()
        ' PlayerTest deletes the settings key before every test, so this Start takes the
        ' first-start path and must write every default, including the bar's width as it is now.
        OnUi(Sub()
                 Start()
                 Assert.True(Bar.Visible)
                 ' Volume is in hundredths of a decibel with 0 the loudest, so the default of
                 ' -1500 is 15 dB below full.
                 Assert.Equal("-1500", Setting("Volume"))
                 Assert.Equal("0", Setting("Loop"))
                 Assert.Equal("0", Setting("Shuffle"))
                 Assert.Equal("0", Setting("Playlist"))
                 Assert.Equal("0", Setting("MostTop"))
                 Assert.True(MyRegistry.IsValue(MyKey, "MyPosX") And MyRegistry.IsValue(MyKey, "MyPosY"))
                 Assert.Equal(CStr(Bar.Width), Setting("MyWidth"))
             End Sub)
    End Sub

    <Fact>
    Public Sub LaterStartRestoresTheSettings()
        OnUi(Sub()
                 ' The key must exist before SaveValue is called, because SaveValue writes nothing
                 ' without it (see SettingsAreKeptInTheRegistryKey).
                 MyRegistry.CreateKey(MyKey)
                 ' Each pair is a setting name and its stored string, and every value differs from
                 ' its default, so a value the bar did not restore shows up as a failure.
                 For Each Pair As String() In {({"Volume", "-3000"}), ({"MyPosX", "40"}), ({"MyPosY", "50"}), ({"MyWidth", "800"}),
                                               ({"Loop", "2"}), ({"Shuffle", "1"}), ({"Playlist", "1"}), ({"MostTop", "1"})}
                     MyRegistry.SaveValue(MyKey, Pair(0), Pair(1))
                 Next
                 Start()
                 ' The stored string -3000 must reach the player as the number -3000.
                 Assert.Equal(-3000, Bar.AxMediaPlayer1.Volume)
                 Assert.Equal(New Point(40, 50), Bar.Location)
                 Assert.Equal(800, Bar.Width)
                 ' The tests read each button's mode from its Tag, so a restored mode must land
                 ' there.
                 Assert.Equal(2, CInt(Bar.BtnLoop.Tag))
                 Assert.Equal(1, CInt(Bar.BtnShuffle.Tag))
                 ' A Playlist value of 1 shows the playlist window at start, and a MostTop value
                 ' of 1 puts both windows on top.
                 Assert.True(List.Visible)
                 Assert.True(Bar.TopMost And List.TopMost)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartWithAFileAddsAndPlaysIt()
        OnUi(Sub()
                 Dim Song As String = Wav("a.wav", 5)
                 ' Chr(34) wraps the path in double quotes, and the asserts below expect the
                 ' quotes removed, because the player's file name must be the bare path.
                 Start(Chr(34) & Song & Chr(34))
                 ' An entry's text is the path without its extension, followed by the length as
                 ' [mm:ss]. Here a 5-second track gives [00:05].
                 Assert.Equal({Path.Combine(Folder, "a") & " [00:05]"}, List.PlayListBox.Items.Cast(Of String)())
                 Assert.Equal(Song, Bar.AxMediaPlayer1.FileName)
                 ' BtnPlay.Tag holds the play state that these tests check: 0 means stopped, 1
                 ' playing and 2 paused.
                 Assert.Equal(1, CInt(Bar.BtnPlay.Tag))
                 ' SndTimer is expected to run only while a track plays, because its tick updates
                 ' the time and progress and moves on at a track's end.
                 Assert.True(Bar.SndTimer.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub StartWithASavedOneEntryPlaylistSelectsItReadyToPlay()
        OnUi(Sub()
                 Dim Song As String = Wav("a.wav", 5)
                 ' A default.m3u in the working folder is the playlist that a later start loads.
                 File.WriteAllLines("default.m3u", {"#EXTM3U", "#EXTINF:-1,a", Song})
                 Start()
                 ' Loading the saved list selects its only entry and makes it the current file,
                 ' but it does not play it. The player gets a file name only when Play is pressed.
                 Assert.Equal(0, List.PlayListBox.SelectedIndex)
                 Assert.Equal(Song, CurrentPlayFile)
                 Mouse(Bar.BtnPlay, "MouseUp")
                 Assert.Equal(Song, Bar.AxMediaPlayer1.FileName)
                 Assert.Equal(Path.Combine(Folder, "a") & " [00:05]", Bar.LblFilename.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayOnTheFirstStartWithAnEmptyPlaylistDoesNothing()
        OnUi(Sub()
                 ' There is no saved playlist and no command line, so the list is empty and Play
                 ' must leave the state at 0 with no file opened.
                 Start()
                 Mouse(Bar.BtnPlay, "MouseUp")
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))
                 Assert.Equal("", Bar.AxMediaPlayer1.FileName)
             End Sub)
    End Sub

    <Fact>
    Public Sub OpenReplacesThePlaylistWithTheChosenFileAndPlaysIt()
        OnUi(Sub()
                 Start()
                 ' Two entries go in first, so the test can tell whether Open kept the list or
                 ' replaced it.
                 Fill(Wav("a.wav", 5), Wav("b.wav", 5))
                 File.WriteAllText("notes.txt", "")
                 Bar.OpenFileDialog1.FileName = Path.Combine(Folder, "notes.txt")
                 ' AnswerDialog must be armed before the click, because the dialog blocks inside
                 ' the MouseUp handler. Only the timer, ticking in the dialog's own message loop,
                 ' can press OK with the FileName set above.
                 AnswerDialog()
                 Mouse(Bar.BtnOpen, "MouseUp")
                 ' A text file is not an accepted type, so both entries stay and nothing plays.
                 Assert.Equal(2, List.PlayListBox.Items.Count)
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))

                 Dim Song As String = Wav("c.wav", 5)
                 Bar.OpenFileDialog1.FileName = Song
                 AnswerDialog()
                 Mouse(Bar.BtnOpen, "MouseUp")
                 ' An accepted track replaces the whole list with its single entry and starts
                 ' playing.
                 Assert.Equal({Path.Combine(Folder, "c") & " [00:05]"}, List.PlayListBox.Items.Cast(Of String)())
                 Assert.Equal(Song, Bar.AxMediaPlayer1.FileName)
                 Assert.Equal(1, CInt(Bar.BtnPlay.Tag))
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayStartsTheFirstEntryThenPausesAndResumes()
        OnUi(Sub()
                 Start()
                 ' 60-second tracks keep the position far from the end during the sleeps below, so
                 ' no end-of-track case gets in the way.
                 Dim First As String = Wav("a.wav", 60)
                 Fill(First, Wav("b.wav", 60))
                 ' No track is current yet, so Play opens the first entry.
                 Mouse(Bar.BtnPlay, "MouseUp")
                 Assert.Equal(First, Bar.AxMediaPlayer1.FileName)
                 Assert.Equal(1, CInt(Bar.BtnPlay.Tag))

                 Mouse(Bar.BtnPlay, "MouseUp")
                 Assert.Equal(2, CInt(Bar.BtnPlay.Tag))
                 Assert.False(Bar.SndTimer.Enabled)
                 ' When paused, the player's clock is reset and the position is the stored start
                 ' alone. The same value must therefore come back after 50 ms.
                 Dim Paused As Double = Bar.AxMediaPlayer1.CurrentPosition
                 Threading.Thread.Sleep(50)
                 Assert.Equal(Paused, Bar.AxMediaPlayer1.CurrentPosition)

                 ' Play restarts the clock from the paused position, so 50 ms later the position
                 ' must be larger.
                 Mouse(Bar.BtnPlay, "MouseUp")
                 Assert.Equal(1, CInt(Bar.BtnPlay.Tag))
                 Assert.True(Bar.SndTimer.Enabled)
                 Threading.Thread.Sleep(50)
                 Assert.True(Bar.AxMediaPlayer1.CurrentPosition > Paused)
             End Sub)
    End Sub

    <Fact>
    Public Sub StopGoesBackToTheStart()
        OnUi(Sub()
                 Start(Wav("a.wav", 60))
                 ' Setting the position while playing restarts the player's clock from 30 seconds.
                 Bar.AxMediaPlayer1.CurrentPosition = 30
                 Mouse(Bar.BtnStop, "MouseUp")
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))
                 Assert.False(Bar.SndTimer.Enabled)
                 ' Stop must return both the player and the progress bar to 0. The bar counts
                 ' whole seconds, as TimerShowsTheProgressAndGoesOnAtTheEndOfATrack shows with 65
                 ' for 65 s.
                 Assert.Equal(0, Bar.AxMediaPlayer1.CurrentPosition)
                 Assert.Equal(0, Bar.ProgressBar1.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub NextFollowsTheLoopMode()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 60), Second As String = Wav("b.wav", 60)
                 Fill(First, Second)
                 Mouse(Bar.BtnPlay, "MouseUp")
                 ' From the first of two entries, Next opens the second.
                 Mouse(Bar.BtnNext, "MouseUp")
                 Assert.Equal(Second, Bar.AxMediaPlayer1.FileName)
                 Mouse(Bar.BtnNext, "MouseUp") 'mode 0: stops at the end of the list
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))

                 Raise(Bar.BtnLoop, "OnClick", EventArgs.Empty) 'mode 1: wraps around
                 Mouse(Bar.BtnNext, "MouseUp")
                 Assert.Equal(First, Bar.AxMediaPlayer1.FileName)
                 ' The wrap must also reset the current index, not only the file.
                 Assert.Equal(0, CurrentPlayIndex)

                 Raise(Bar.BtnLoop, "OnClick", EventArgs.Empty) 'mode 2: repeats the track
                 ' The position goes to the very end of the 60-second track, and in mode 2 Next
                 ' must bring the same file back to its start. The check allows under one second
                 ' because the player's clock keeps running after the restart.
                 Bar.AxMediaPlayer1.CurrentPosition = 60
                 Mouse(Bar.BtnNext, "MouseUp")
                 Assert.Equal(First, Bar.AxMediaPlayer1.FileName)
                 Assert.True(Bar.AxMediaPlayer1.CurrentPosition < 1)
             End Sub)
    End Sub

    <Fact>
    Public Sub PreviousFollowsTheLoopMode()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 60), Second As String = Wav("b.wav", 60)
                 Fill(First, Second)
                 ' Double-clicking the selected second entry makes it current, so Previous has an
                 ' entry to go back to.
                 List.PlayListBox.SelectedIndex = 1
                 Mouse(List.PlayListBox, "MouseDoubleClick")
                 Mouse(Bar.BtnPrev, "MouseUp")
                 Assert.Equal(First, Bar.AxMediaPlayer1.FileName)
                 Mouse(Bar.BtnPrev, "MouseUp") 'mode 0: stops at the start of the list
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))

                 Raise(Bar.BtnLoop, "OnClick", EventArgs.Empty) 'mode 1: wraps around to the last
                 ' In mode 1, Previous from the first entry wraps to the last one, which is index
                 ' 1 of two entries.
                 Mouse(Bar.BtnPrev, "MouseUp")
                 Assert.Equal(Second, Bar.AxMediaPlayer1.FileName)
                 Assert.Equal(1, CurrentPlayIndex)
             End Sub)
    End Sub

    <Fact>
    Public Sub TimerShowsTheProgressAndGoesOnAtTheEndOfATrack()
        OnUi(Sub()
                 Start()
                 ' 70-second tracks allow a time past one minute, so the minutes part of the label
                 ' is checked: 65 s shows as 01:05.
                 Dim Second As String = Wav("b.wav", 70)
                 Fill(Wav("a.wav", 70), Second)
                 Mouse(Bar.BtnPlay, "MouseUp")
                 Bar.AxMediaPlayer1.CurrentPosition = 65
                 Tick(Bar.SndTimer)
                 Assert.Equal("01:05", Bar.LblTime.Text)
                 Assert.Equal(65, Bar.ProgressBar1.Value)

                 ' The player clamps its position to Duration, so 70 of 70 seconds is the track's
                 ' end. The tick must then open the next entry.
                 Bar.AxMediaPlayer1.CurrentPosition = 70
                 Tick(Bar.SndTimer)
                 Assert.Equal(Second, Bar.AxMediaPlayer1.FileName)

                 Bar.AxMediaPlayer1.CurrentPosition = 70 'the last track ends in mode 0
                 Tick(Bar.SndTimer)
                 Assert.Equal(0, CInt(Bar.BtnPlay.Tag))
                 Assert.False(Bar.SndTimer.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClickingOrDraggingTheProgressBarSeeks()
        OnUi(Sub()
                 Start(Wav("a.wav", 60))
                 Dim Width As Integer = Bar.ProgressBar1.Width
                 ' A press at x seeks to Duration / Width × x. If the bar were 200 px wide, x =
                 ' 100 would give 60 / 200 × 100 = 30 s. The third argument of Assert.Equal
                 ' compares to one decimal place.
                 Mouse(Bar.ProgressBar1, "MouseDown", Width \ 2)
                 Assert.Equal(60 / Width * (Width \ 2), Bar.AxMediaPlayer1.CurrentPosition, 1)
                 ' Moving while pressed keeps seeking, so a quarter of the width gives about 15 s.
                 Mouse(Bar.ProgressBar1, "MouseMove", Width \ 4)
                 Assert.Equal(60 / Width * (Width \ 4), Bar.AxMediaPlayer1.CurrentPosition, 1)
                 ' The progress bar must show the new position as a whole number, the result of
                 ' CInt.
                 Assert.Equal(CInt(Bar.AxMediaPlayer1.CurrentPosition), Bar.ProgressBar1.Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub VolumeFollowsTheBarAndTheWheelWithinRangeAndIsSaved()
        OnUi(Sub()
                 Start()
                 ' A press at the right end of the volume bar sets the loudest volume, 0.
                 Mouse(Bar.ProgressBar2, "MouseDown", Bar.ProgressBar2.Width)
                 Assert.Equal(0, Bar.AxMediaPlayer1.Volume)
                 ' The volume is saved when the button is released.
                 Mouse(Bar.ProgressBar2, "MouseUp")
                 Assert.Equal("0", Setting("Volume"))

                 ' A wheel step up (delta 120) at 0 must not raise the volume above 0.
                 Raise(Bar, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
                 Assert.Equal(0, Bar.AxMediaPlayer1.Volume)
                 ' A wheel step down (delta -120) lowers the volume by 200 and saves it. The
                 ' volume bar then reads 5800, which is 6000 above the volume.
                 Raise(Bar, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                 Assert.Equal(-200, Bar.AxMediaPlayer1.Volume)
                 Assert.Equal(5800, Bar.ProgressBar2.Value)
                 Assert.Equal("-200", Setting("Volume"))

                 ' A press at x = 0 sets the lowest volume, and a further step down must keep it
                 ' at -6000.
                 Mouse(Bar.ProgressBar2, "MouseDown", 0)
                 Raise(Bar, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                 Assert.Equal(-6000, Bar.AxMediaPlayer1.Volume)
             End Sub)
    End Sub

    <Fact>
    Public Sub TitleShowsTheNameAndScrollsALongOneBackAndForth()
        OnUi(Sub()
                 Start(Wav("a.wav", 5))
                 ' A short name fits, so after one tick the label shows the whole entry text.
                 Tick(Bar.Timer_Titel)
                 Assert.Equal(Path.Combine(Folder, "a") & " [00:05]", Bar.LblFilename.Text)

                 ' Starting again with a long file name replaces the track with one whose title is
                 ' too wide for the label.
                 Start(Wav("a title much too long for the label.wav", 5))
                 Dim Title As String = DisplayPlayName
                 ' The title passes through i_TTT_Phase 1, 2 and 3 and back to 0. Each inner loop
                 ' ticks Timer_Titel until the next phase is reached, so a phase that never comes
                 ' makes the test hang.
                 For Each Phase As Integer In {1, 2, 3, 0}
                     Do
                         Tick(Bar.Timer_Titel)
                     Loop Until i_TTT_Phase = Phase
                     ' In phase 2 the label shows only part of the title.
                     If Phase = 2 Then Assert.True(Bar.LblFilename.Text.Length < Title.Length)
                 Next
                 ' Back in phase 0, the full title is shown again.
                 Assert.Equal(Title, Bar.LblFilename.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub DroppingAFileOnTheTitleReplacesThePlaylist()
        OnUi(Sub()
                 Start()
                 Fill(Wav("a.wav", 5), Wav("b.wav", 5))
                 File.WriteAllText("notes.txt", "")
                 ' Dropping a file that is not accepted onto the title label leaves both entries
                 ' in place.
                 Drop(Bar.LblFilename, Path.Combine(Folder, "notes.txt"))
                 Assert.Equal(2, List.PlayListBox.Items.Count)

                 Dim Song As String = Wav("c.wav", 5)
                 ' A dropped track replaces the list with itself and plays.
                 Drop(Bar.LblFilename, Song)
                 Assert.Equal(1, List.PlayListBox.Items.Count)
                 Assert.Equal(Song, Bar.AxMediaPlayer1.FileName)

                 File.WriteAllLines("list.m3u", {Song}) 'the last accepted extension: its tracks are added
                 Drop(Bar.LblFilename, Path.Combine(Folder, "list.m3u"))
                 ' The playlist's one track is added after the existing entry, which gives 2
                 ' entries.
                 Assert.Equal(2, List.PlayListBox.Items.Count)
             End Sub)
    End Sub
End Class
