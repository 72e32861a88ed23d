''' <summary>
''' A small audio player window that drives AxMediaPlayer1 from custom-drawn buttons and keeps its
''' playback modes in the Tag values of BtnPlay, BtnLoop, BtnShuffle, BtnPlaylist and BtnTopmost.
''' Track changes share CurrentPlayIndex, Shuffle, Playlist_File and Playlist_Display, and each one
''' ends in PlayingProd; SndTimer polls the position to refresh the time label and progress bar and
''' to move on when a track ends. Dragging the window snaps it to screen edges, and two picture-box
''' grips resize it; both keep Form2 aligned under it. Volume, loop, shuffle, window and playlist
''' settings go through MyRegistry under MyKey. Form1_Load restores them and then opens a
''' command-line file or default.m3u.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        ' These three handlers have no Handles clause, so these lines are their only wiring;
        ' without them the drag and grip resize would start from stale MousePosC, MyCurrentSizeX
        ' and MyCurrentPosX values.
        AddHandler Me.MouseDown, AddressOf Form1_MouseDown
        AddHandler PictureBox1.MouseDown, AddressOf PictureBox1_MouseDown
        AddHandler PictureBox2.MouseDown, AddressOf PictureBox2_MouseDown
    End Sub

    ''' <summary>
    ''' Converts the player position to mm:ss, moves the seek bar, and acts when the position equals
    ''' the duration. The action depends on BtnLoop.Tag: 0 advances and stops after the last entry,
    ''' 1 advances and wraps to the start, 2 replays the current track. A failure in the conversion
    ''' shows 00:00. A failure in the second block only beeps, and the debug label below is still
    ''' written.
    ''' </summary>
    Private Sub SndTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles SndTimer.Tick
        Dim FG_s_Sekunden As Integer
        Dim f_minutes, f_seconds As Integer
        Try
            ' CInt rounds to the nearest whole second rather than truncating, so 150.4 s becomes
            ' 150.
            FG_s_Sekunden = CInt(AxMediaPlayer1.CurrentPosition)
            ' Whole seconds are divided by 60, and the part after the decimal separator becomes
            ' seconds: 150 s gives "2,5", so 2 minutes and 0.5 × 60 = 30 seconds, shown as "02:30".
            Dim words As String() = Split(CStr(FG_s_Sekunden / 60), DecimalSep)
            If InStr(CStr(FG_s_Sekunden / 60), DecimalSep) = 0 Then
                ' Reached when the division leaves no fraction, for example 120 s gives "2", so
                ' the result is 2 minutes and 0 seconds.
                f_minutes = CInt(FG_s_Sekunden / 60)
                f_seconds = 0
            Else
                f_minutes = CInt(words(0))
                ' The division by 100 and the multiplication by 100 cancel, leaving fraction × 60.
                ' For example, 125 s gives 2.0833…, and 0.0833… × 60 = 4.99…, which CInt rounds to
                ' 5.
                f_seconds = CInt((CDbl("0" & DecimalSep & words(1)) / 100) * 60 * 100)
            End If
        Catch ex As Exception
            f_minutes = 0
            f_seconds = 0
        End Try

        Try
            LblTime.Text = Format(f_minutes, "00") & ":" & Mid(Format(f_seconds, "00"), 1, 2)
            ' The bar value is in whole seconds, the same unit as CurrentPosition; a negative
            ' position leaves the bar where it was.
            If AxMediaPlayer1.CurrentPosition >= 0 Then ProgressBar1.Value = CInt(AxMediaPlayer1.CurrentPosition)
            ' End of track is detected only when the polled position exactly equals Duration.
            If AxMediaPlayer1.CurrentPosition = AxMediaPlayer1.Duration Then
                If BtnLoop.Tag = 0 Or BtnLoop.Tag = 1 Then

                    ' A later entry exists while Count exceeds index + 1: with 3 entries, index 1
                    ' advances to 2, and index 2 goes to the end-of-list branch.
                    If Form2.PlayListBox.Items.Count > CurrentPlayIndex + 1 Then
                        CurrentPlayIndex += 1
                        ' Shuffle is read from element 1 upward and holds 1-based entry numbers,
                        ' so the order position is shifted by +1 and the value by −1. For example,
                        ' index 0 reads Shuffle(1), and if that holds 3, Playlist_File(2) plays.
                        CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                        DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                        PlayingProd(CurrentPlayFile)
                    Else
                        ' Resets the display and sets BtnPlay.Tag to 0, so the next Play press
                        ' goes through PlayingProd again instead of resuming.
                        If BtnLoop.Tag = 0 Then
                            BtnPlay.BackgroundImage = My.Resources.b_Forward
                            ProgressBar1.Value = 0
                            LblTime.Text = ""
                            SndTimer.Enabled = False
                            LblTime.Visible = False
                            BtnPlay.Tag = 0
                        ElseIf BtnLoop.Tag = 1 Then
                            ' The order is recalculated with the current shuffle flag before
                            ' wrapping, so index 0 then reads the first element of that order.
                            ShuffleCalc(CByte(BtnShuffle.Tag))
                            CurrentPlayIndex = 0
                            CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                            DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                            PlayingProd(CurrentPlayFile)
                        End If
                    End If
                ElseIf BtnLoop.Tag = 2 Then
                    ' Repeat mode keeps CurrentPlayIndex and CurrentPlayFile unchanged and only
                    ' calls Play again.
                    AxMediaPlayer1.Play()
                End If
            End If
        Catch ex As Exception
            Beep()
        End Try

        ' Shows CurrentPlayLength and the raw whole seconds. Update forces a repaint within the
        ' tick.
        Label1.Text = CStr(CurrentPlayLength) & ":" & CStr(FG_s_Sekunden)
        Me.Update()
    End Sub

    ''' <summary>
    ''' MouseDown only swaps in the pressed ("o_") image matching the current state; the action
    ''' happens on MouseUp.
    ''' </summary>
    Private Sub BtnPlay_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPlay.MouseDown
        If BtnPlay.Tag = 0 Then
            BtnPlay.BackgroundImage = My.Resources.o_Forward
        ElseIf BtnPlay.Tag <> 0 Then
            BtnPlay.BackgroundImage = My.Resources.o_pause
        End If
    End Sub

    ''' <summary>
    ''' BtnPlay.Tag acts as a three-state switch. At 0, playback starts through PlayingProd. At 1,
    ''' playback pauses and the Tag becomes 2. At 2, playback resumes and the Tag becomes 1.
    ''' </summary>
    Private Sub BtnPlay_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPlay.MouseUp
        If BtnPlay.Tag = 0 Then
            If Not CurrentPlayFile = "" Then
                ' After Stop, CurrentPlayFile is kept, so Play restarts that same file.
                PlayingProd(CurrentPlayFile)
            Else
                If CurrentPlayFile = "" Then
                    ' Shuffle is read from element 1, so an upper bound above 0 means at least one
                    ' entry exists. The first entry is taken directly from Playlist_File(0), not
                    ' through the shuffle order.
                    If UBound(Shuffle) > 0 Then
                        CurrentPlayFile = Playlist_File(0)
                        CurrentPlayIndex = 0
                        DisplayPlayName = Playlist_Display(0)
                        PlayingProd(CurrentPlayFile)
                    Else
                        ' Puts back the normal image that MouseDown replaced, since nothing can be
                        ' played.
                        BtnPlay.BackgroundImage = My.Resources.b_Forward
                    End If
                End If
            End If
        ElseIf BtnPlay.Tag = 1 Then
            AxMediaPlayer1.Pause()
            BtnPlay.BackgroundImage = My.Resources.b_Forward
            ' Stopping the timer freezes the time display and the end-of-track check while paused.
            SndTimer.Enabled = False
            BtnPlay.Tag = 2
        ElseIf BtnPlay.Tag = 2 Then
            AxMediaPlayer1.Play()
            BtnPlay.BackgroundImage = My.Resources.b_pause
            SndTimer.Enabled = True
            BtnPlay.Tag = 1
        End If
    End Sub

    Private Sub BtnStop_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnStop.MouseDown
        BtnStop.BackgroundImage = My.Resources.o_stop
    End Sub

    ''' <summary>
    ''' Stops playback and returns BtnPlay.Tag to 0 but keeps CurrentPlayFile. LblTime is hidden
    ''' rather than cleared.
    ''' </summary>
    Private Sub BtnStop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnStop.MouseUp
        AxMediaPlayer1.Stop()
        ProgressBar1.Value = 0
        BtnStop.BackgroundImage = My.Resources.b_stop
        LblTime.Visible = False
        BtnPlay.BackgroundImage = My.Resources.b_Forward
        SndTimer.Enabled = False
        BtnPlay.Tag = 0
    End Sub

    Private Sub BtnNext_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnNext.MouseDown
        BtnNext.BackgroundImage = My.Resources.o_Forward_01
    End Sub

    ''' <summary>
    ''' Uses the same step-forward and end-of-list rules as SndTimer_Tick. It does nothing until a
    ''' file has been set, apart from restoring the button image.
    ''' </summary>
    Private Sub BtnNext_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnNext.MouseUp
        If Not CurrentPlayFile = "" Then
            If BtnLoop.Tag = 0 Or BtnLoop.Tag = 1 Then
                If Form2.PlayListBox.Items.Count > CurrentPlayIndex + 1 Then
                    CurrentPlayIndex += 1
                    CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                    DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                    PlayingProd(CurrentPlayFile)
                Else
                    If BtnLoop.Tag = 0 Then
                        BtnPlay.BackgroundImage = My.Resources.b_Forward
                        ProgressBar1.Value = 0
                        LblTime.Text = ""
                        SndTimer.Enabled = False
                        LblTime.Visible = False
                        BtnPlay.Tag = 0
                    ElseIf BtnLoop.Tag = 1 Then
                        ShuffleCalc(CByte(BtnShuffle.Tag))
                        CurrentPlayIndex = 0
                        CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                        DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                        PlayingProd(CurrentPlayFile)
                    End If
                End If
            ElseIf BtnLoop.Tag = 2 Then
                AxMediaPlayer1.Play()
            End If
        End If
        BtnNext.BackgroundImage = My.Resources.b_Forward_01
    End Sub

    Private Sub BtnPrev_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPrev.MouseDown
        BtnPrev.BackgroundImage = My.Resources.o_Backward_01
    End Sub

    ''' <summary>
    ''' Mirrors BtnNext: it steps back while the index is at least 1. At index 0, loop Tag 0 stops
    ''' and loop Tag 1 wraps to the last position.
    ''' </summary>
    Private Sub BtnPrev_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPrev.MouseUp
        If Not CurrentPlayFile = "" Then
            If BtnLoop.Tag = 0 Or BtnLoop.Tag = 1 Then
                If 0 <= CurrentPlayIndex - 1 Then
                    CurrentPlayIndex -= 1
                    CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                    DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                    PlayingProd(CurrentPlayFile)
                Else
                    If BtnLoop.Tag = 0 Then
                        BtnPlay.BackgroundImage = My.Resources.b_Forward
                        ProgressBar1.Value = 0
                        LblTime.Text = ""
                        SndTimer.Enabled = False
                        LblTime.Visible = False
                        BtnPlay.Tag = 0
                    ElseIf BtnLoop.Tag = 1 Then
                        ShuffleCalc(CByte(BtnShuffle.Tag))
                        ' The last order position is UBound − 1 because Shuffle is read from
                        ' element 1. For example, an upper bound of 5 gives index 4, which reads
                        ' Shuffle(5).
                        CurrentPlayIndex = UBound(Shuffle) - 1
                        CurrentPlayFile = Playlist_File(Shuffle(CurrentPlayIndex + 1) - 1)
                        DisplayPlayName = Playlist_Display(Shuffle(CurrentPlayIndex + 1) - 1)
                        PlayingProd(CurrentPlayFile)
                    End If
                End If
            ElseIf BtnLoop.Tag = 2 Then
                AxMediaPlayer1.Play()
            End If
        End If
        BtnPrev.BackgroundImage = My.Resources.b_Backward_01
    End Sub

    Private Sub BtnOpen_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnOpen.MouseDown
        BtnOpen.BackgroundImage = My.Resources.o_open
    End Sub

    ''' <summary>
    ''' Whether the chosen file is used depends only on what OpenProcedure returns. On success the
    ''' playlist is replaced by a single entry: element 3 of LonlyFileAttribs is shown and element 0
    ''' is played. DimPlaylist runs after that entry is in the list.
    ''' </summary>
    Private Sub BtnOpen_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnOpen.MouseUp
        OpenFileDialog1.ShowDialog()
        If OpenProcedure(OpenFileDialog1.FileName) Then
            Form2.PlayListBox.Items.Clear()
            Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
            DimPlaylist()
            CurrentPlayFile = LonlyFileAttribs(0)
            CurrentPlayIndex = 0
            DisplayPlayName = LonlyFileAttribs(3)
            PlayingProd(CurrentPlayFile)
        Else
            BtnOpen.BackgroundImage = My.Resources.b_open
        End If
        ' Restores the normal image on both outcomes; the Else branch does the same.
        BtnOpen.BackgroundImage = My.Resources.b_open
    End Sub

    Private Sub BtnClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnClose.MouseDown
        BtnClose.BackgroundImage = My.Resources.o_close
    End Sub

    ''' <summary>
    ''' End stops the whole program at once, so no closing events run and nothing else is saved
    ''' here.
    ''' </summary>
    Private Sub BtnClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnClose.MouseUp
        End
    End Sub

    ''' <summary>
    ''' Keeps the volume bar in step with the player and scrolls long titles through four phases.
    ''' Phase 0 waits 20 ticks. Phase 1 drops one leading character per tick until the rest fits.
    ''' Phase 2 waits 20 ticks. Phase 3 adds characters back until the full title shows. The phase
    ''' and both counters persist between ticks.
    ''' </summary>
    Private Sub Timer_Titel_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer_Titel.Tick
        ' Player volume runs from −6000 to 0, so adding 6000 maps it onto a 0–6000 bar value.
        ProgressBar2.Value = AxMediaPlayer1.Volume + 6000
        ' Width / 8 estimates how many characters fit. At a width of 200 the limit is 26, so a
        ' 25-character title is shown whole and scrolling is skipped.
        If Len(DisplayPlayName) < Math.Round(ProgressBar1.Width / 8) + 1 Then
            LblFilename.Text = DisplayPlayName
            Exit Sub
        End If
        If i_TTT_Phase = 0 Then
            i_TTT_Zaehler1 += 1
            If i_TTT_Zaehler1 >= 20 Then
                i_TTT_Zaehler1 = 0
                i_TTT_Phase = 1
            Else
                Exit Sub
            End If
        ElseIf i_TTT_Phase = 1 Then
            i_TTT_Zaehler2 += 1
            LblFilename.Text = Mid(DisplayPlayName, i_TTT_Zaehler2)
            ' With a width of 200 (25 characters) and a 30-character title, scrolling stops once
            ' Mid starts at position 7, which leaves 24 characters.
            If Len(LblFilename.Text) < Math.Round(ProgressBar1.Width / 8) Then i_TTT_Phase = 2
        ElseIf i_TTT_Phase = 2 Then
            i_TTT_Zaehler1 += 1
            If i_TTT_Zaehler1 >= 20 Then
                i_TTT_Zaehler1 = 0
                i_TTT_Phase = 3
            Else
                Exit Sub
            End If
        ElseIf i_TTT_Phase = 3 Then
            i_TTT_Zaehler2 -= 1
            LblFilename.Text = Mid(DisplayPlayName, i_TTT_Zaehler2)
            ' Counting back to 1 shows the full name again. The counter is reset to 0 so the next
            ' phase-1 step starts from position 1.
            If i_TTT_Zaehler2 = 1 Then
                i_TTT_Zaehler2 = 0
                i_TTT_Phase = 0
            End If
        End If
    End Sub

    Private Sub ProgressBar1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseDown
        ' Passing the press on to MouseMove makes a single click seek, not only a drag.
        ProgressBar1_MouseMove(sender, e)
    End Sub

    Private Sub ProgressBar1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseUp
        ' The bar turns orange while dragging and goes back to its normal colour on release.
        ProgressBar1.ForeColor = Color.DeepSkyBlue
    End Sub

    Private Sub ProgressBar1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar1.MouseMove
        ' Seeking is ignored while BtnPlay.Tag is 0.
        If BtnPlay.Tag = 0 Then Exit Sub
        Dim f_minutes, FG_s_sekunden As Integer
        If e.Button = MouseButtons.Left Then
            ' An X outside 0 to Width leaves the value at 0, so dragging past either edge seeks to
            ' the start.
            If (e.X >= 0 And e.X <= ProgressBar1.Width) Then FG_s_sekunden = e.X
            ' The position is scaled linearly from the click: duration 240 s, width 300 and X 150
            ' give 120 s.
            AxMediaPlayer1.CurrentPosition = (AxMediaPlayer1.Duration / ProgressBar1.Width) * FG_s_sekunden
            Try
                Dim words As String() = Split(CStr(AxMediaPlayer1.CurrentPosition / 60), DecimalSep)
                f_minutes = CInt(words(0))
                ' The first two digits after the separator are the seconds; "0,3" is padded to 30.
                FG_s_sekunden = CInt(Mid(CStr(CDbl("0" & DecimalSep & words(1)) / 100 * 60) & "0", 3, 2))
            Catch ex As Exception
                f_minutes = 0
                FG_s_sekunden = 0
            End Try
            LblTime.Text = Format(f_minutes, "00") & ":" & Mid(Format(FG_s_sekunden, "00"), 1, 2)
            ' The bar is set here so it follows the drag before SndTimer's next tick.
            ProgressBar1.Value = CInt(AxMediaPlayer1.CurrentPosition)
            ProgressBar1.ForeColor = Color.Orange
        End If
    End Sub

    Private Sub ProgressBar2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar2.MouseDown
        ProgressBar2_MouseMove(sender, e)
    End Sub

    Private Sub ProgressBar2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar2.MouseUp
        ProgressBar2.ForeColor = Color.DeepSkyBlue
        ' Volume is saved only on release, not on every move.
        MyRegistry.SaveValue(MyKey, "Volume", CStr(AxMediaPlayer1.Volume))
    End Sub

    Private Sub ProgressBar2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ProgressBar2.MouseMove
        Dim FG_Vol_s_sekunden As Integer
        If e.Button = MouseButtons.Left Then
            If (e.X >= 0 And e.X <= ProgressBar2.Width) Then FG_Vol_s_sekunden = e.X
            ' X is mapped linearly onto −6000 to 0: width 300 and X 150 give −3000. An X outside
            ' the bar gives −6000.
            AxMediaPlayer1.Volume = CInt((6000 / Me.ProgressBar2.Width) * FG_Vol_s_sekunden - 6000)
            ProgressBar2.Value = AxMediaPlayer1.Volume + 6000
            ProgressBar2.ForeColor = Color.Orange
        End If
    End Sub

    ''' <summary>
    ''' Saves position and width after a drag of the form itself.
    ''' </summary>
    Private Sub Form1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        MyRegistry.SaveValue(MyKey, "MyPosX", CStr(Me.Left))
        MyRegistry.SaveValue(MyKey, "MyPosY", CStr(Me.Top))
        MyRegistry.SaveValue(MyKey, "MyWidth", CStr(Me.Width))
    End Sub

    Private Sub Form1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The grab offset inside the form, which Form1_MouseMove subtracts from the cursor.
        MousePosC = New Point(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' The new top-left is the cursor's screen position minus the grab offset. Each edge snaps when
    ''' it comes within 5 px of the screen edge: with a screen height of 1080 and a form height of
    ''' 100, any Y from 975 to 985 becomes 980.
    ''' </summary>
    Private Sub Form1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim ScreenBounds As Point
        Dim MyMousePos As Point
        Dim NewPosition As Point
        If e.Button = MouseButtons.Left Then
            ' My.Computer.Screen is the primary screen, and Bounds is its full area, so snapping
            ' only applies against that screen's edges.
            ScreenBounds = New Point(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
            MyMousePos = New Point(Control.MousePosition.X, Control.MousePosition.Y)
            NewPosition.Y = MyMousePos.Y - MousePosC.Y
            NewPosition.X = MyMousePos.X - MousePosC.X
            If NewPosition.Y <= 5 And NewPosition.Y >= -5 Then NewPosition.Y = 0
            If NewPosition.Y <= ScreenBounds.Y - Me.Height + 5 And NewPosition.Y >= ScreenBounds.Y - Me.Height - 5 Then NewPosition.Y = ScreenBounds.Y - Me.Height
            If NewPosition.X <= 5 And NewPosition.X >= -5 Then NewPosition.X = 0
            If NewPosition.X <= ScreenBounds.X - Me.Width + 5 And NewPosition.X >= ScreenBounds.X - Me.Width - 5 Then NewPosition.X = ScreenBounds.X - Me.Width
            Me.Top = NewPosition.Y
            Me.Left = NewPosition.X
            ' The playlist window is kept directly below this form.
            Form2.Left = Me.Left
            Form2.Top = Me.Top + Me.Height
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The cursor's screen position, the width and the left edge when a grip is pressed.
        MousePosC = New Point(Control.MousePosition.X, Control.MousePosition.Y)
        ' MousePosC is shared with Form1_MouseDown but holds screen coordinates here. Each drag
        ' handler relies on its own MouseDown having set it.
        MyCurrentSizeX = Me.Width
        MyCurrentPosX = Me.Left
    End Sub

    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Both grips share one starting snapshot, so the right grip needs the same fields as the
        ' left.
        PictureBox1_MouseDown(sender, e)
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        MyRegistry.SaveValue(MyKey, "MyPosX", CStr(Me.Left))
        MyRegistry.SaveValue(MyKey, "MyPosY", CStr(Me.Top))
        MyRegistry.SaveValue(MyKey, "MyWidth", CStr(Me.Width))
    End Sub

    ''' <summary>
    ''' The left grip changes the width by the opposite of the cursor's horizontal offset. The left
    ''' edge follows the cursor only when it moves left of the start. Example: start width 400 and
    ''' Left 100; an offset of −50 gives width 450 and Left 50; an offset of +30 gives width 370 and
    ''' Left 100.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim MyMousePos As Point
        Dim DragOffset As Point
        If e.Button = MouseButtons.Left Then
            MyMousePos = New Point(Control.MousePosition.X, Control.MousePosition.Y)
            DragOffset.X = MyMousePos.X - MousePosC.X
            Me.Width = MyCurrentSizeX - (DragOffset.X)
            If (MyCurrentPosX + DragOffset.X <= MyCurrentPosX) Then
                Me.Left = MyCurrentPosX + DragOffset.X
            Else
                Me.Left = MyCurrentPosX
            End If
            ' The title label and seek bar are re-fitted to end 8 px before LblTime and
            ' ProgressBar2 after each width change.
            LblFilename.Width = LblTime.Left - LblFilename.Left() - 8
            ProgressBar1.Width = ProgressBar2.Left - ProgressBar1.Left() - 8
            Form2.Left = Me.Left
            Me.Update()
        End If
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        MyRegistry.SaveValue(MyKey, "MyPosX", CStr(Me.Left))
        MyRegistry.SaveValue(MyKey, "MyPosY", CStr(Me.Top))
        MyRegistry.SaveValue(MyKey, "MyWidth", CStr(Me.Width))
    End Sub

    ''' <summary>
    ''' The right grip only changes the width by the offset; the left edge stays where it is.
    ''' </summary>
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseMove
        Dim MyMousePos As Point
        Dim DragOffset As Point
        If e.Button = MouseButtons.Left Then
            MyMousePos = New Point(Control.MousePosition.X, Control.MousePosition.Y)
            DragOffset.X = MyMousePos.X - MousePosC.X
            Me.Width = MyCurrentSizeX + DragOffset.X
            LblFilename.Width = LblTime.Left - LblFilename.Left() - 8
            ProgressBar1.Width = ProgressBar2.Left - ProgressBar1.Left() - 8
            Form2.Left = Me.Left
            Me.Update()
        End If
    End Sub

    ''' <summary>
    ''' Only the first dropped item is used. Its path must contain one of the FileType extensions
    ''' and exist before it replaces the playlist with a single entry, as BtnOpen does. Any
    ''' exception only beeps.
    ''' </summary>
    Private Sub LblFilename_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LblFilename.DragDrop
        Dim FG_Daten As String
        Dim n_for As Integer
        Try
            ' Erster Datei als String Speichern
            FG_Daten = CType(e.Data.GetData(DataFormats.FileDrop), Array).GetValue(0).ToString
            For n_for = 0 To UBound(FileType)
                ' InStr returns a non-zero position when the text is found, and that counts as
                ' True; it matches anywhere in the path, not only at the end.
                If InStr(FG_Daten, FileType(n_for)) Then Exit For
            Next
            ' After a For loop finishes without Exit For, the counter is one past UBound, which
            ' means no extension matched.
            If n_for > UBound(FileType) Then Exit Sub
            ' Existiert die Flie auch wirklich?
            If System.IO.File.Exists(FG_Daten) Then
                If Not OpenProcedure(FG_Daten) Then Exit Sub
                LblFilename.Text = LonlyFileAttribs(3)
                Form2.PlayListBox.Items.Clear()
                Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                DimPlaylist()
                CurrentPlayFile = LonlyFileAttribs(0)
                CurrentPlayIndex = 0
                DisplayPlayName = LonlyFileAttribs(3)
                PlayingProd(CurrentPlayFile)
            End If
        Catch ex As Exception
            Beep()
        End Try
    End Sub

    Private Sub LblFilename_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LblFilename.DragEnter
        ' Zulässige Formate anzeigen
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The Copy effect is set only when file-drop data is present.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub BtnTopmost_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnTopmost.MouseClick
        ' Toggles topmost state on both windows and saves it. Exit Sub is needed because the
        ' second If would otherwise see the new Tag of 1 and switch it straight back.
        If BtnTopmost.Tag = 0 Then
            Me.TopMost = True
            Form2.TopMost = True
            BtnTopmost.BackColor = Color.DarkOrange
            BtnTopmost.Tag = 1
            MyRegistry.SaveValue(MyKey, "MostTop", CStr(BtnTopmost.Tag))
            Exit Sub
        End If
        If BtnTopmost.Tag = 1 Then
            Me.TopMost = False
            Form2.TopMost = False
            BtnTopmost.BackColor = Color.DodgerBlue
            BtnTopmost.Tag = 0
            MyRegistry.SaveValue(MyKey, "MostTop", CStr(BtnTopmost.Tag))
            Exit Sub
        End If
    End Sub

    Private Sub BtnPlaylist_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPlaylist.MouseClick
        ' Form2 is positioned under this form before it is shown. The shown or hidden state is
        ' saved for Form1_Load.
        If BtnPlaylist.Tag = 0 Then
            Form2.Top = Me.Top + Me.Height
            Form2.Left = Me.Left
            Form2.Show()
            BtnPlaylist.BackColor = Color.DarkOrange
            BtnPlaylist.Tag = 1
            MyRegistry.SaveValue(MyKey, "Playlist", CStr(BtnPlaylist.Tag))
            Exit Sub
        ElseIf BtnPlaylist.Tag = 1 Then
            Form2.Hide()
            BtnPlaylist.BackColor = Color.DodgerBlue
            BtnPlaylist.Tag = 0
            MyRegistry.SaveValue(MyKey, "Playlist", CStr(BtnPlaylist.Tag))
            Exit Sub
        End If
    End Sub

    Private Sub BtnShuffle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnShuffle.Click
        ' The new flag is passed to ShuffleCalc at once, so the play order changes when the button
        ' is clicked.
        If BtnShuffle.Tag = 0 Then
            BtnShuffle.BackColor = Color.DarkOrange
            BtnShuffle.Tag = 1
            ShuffleCalc(1)
            MyRegistry.SaveValue(MyKey, "Shuffle", CStr(BtnShuffle.Tag))
            Exit Sub
        ElseIf BtnShuffle.Tag = 1 Then
            BtnShuffle.BackColor = Color.DodgerBlue
            BtnShuffle.Tag = 0
            ShuffleCalc(0)
            MyRegistry.SaveValue(MyKey, "Shuffle", CStr(BtnShuffle.Tag))
            Exit Sub
        End If
    End Sub

    Private Sub BtnLoop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnLoop.Click
        ' Cycles the loop mode 0 → 1 → 2 → 0. Modes 1 and 2 are orange, and only mode 2 uses the
        ' loop1 image.
        If BtnLoop.Tag = 0 Then
            BtnLoop.BackColor = Color.DarkOrange
            BtnLoop.BackgroundImage = My.Resources._loop
            BtnLoop.Tag = 1
            MyRegistry.SaveValue(MyKey, "Loop", CStr(BtnLoop.Tag))
            Exit Sub
        ElseIf BtnLoop.Tag = 1 Then
            BtnLoop.BackColor = Color.DarkOrange
            BtnLoop.BackgroundImage = My.Resources.loop1
            BtnLoop.Tag = 2
            MyRegistry.SaveValue(MyKey, "Loop", CStr(BtnLoop.Tag))
            Exit Sub
        ElseIf BtnLoop.Tag = 2 Then
            BtnLoop.BackColor = Color.DodgerBlue
            BtnLoop.BackgroundImage = My.Resources._loop
            BtnLoop.Tag = 0
            MyRegistry.SaveValue(MyKey, "Loop", CStr(BtnLoop.Tag))
            Exit Sub
        End If
    End Sub

    Private Sub Form1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Each wheel notch changes the volume by 200 within −6000 to 0. For example, −100 plus 200
        ' would be 100, so it is clamped to 0.
        If e.Delta > 0 Then
            If (AxMediaPlayer1.Volume + 200) > 0 Then
                AxMediaPlayer1.Volume = 0
            Else
                AxMediaPlayer1.Volume = AxMediaPlayer1.Volume + 200
            End If
        ElseIf e.Delta < 0 Then
            If (AxMediaPlayer1.Volume - 200) < -6000 Then
                AxMediaPlayer1.Volume = -6000
            Else
                AxMediaPlayer1.Volume = AxMediaPlayer1.Volume - 200
            End If
        End If
        ProgressBar2.Value = AxMediaPlayer1.Volume + 6000
        MyRegistry.SaveValue(MyKey, "Volume", CStr(AxMediaPlayer1.Volume))
    End Sub

    ''' <summary>
    ''' Resets every button Tag to 0 and fills the five FileType entries that LblFilename_DragDrop
    ''' checks. It then either writes default settings or restores saved ones. Finally it opens the
    ''' command-line file, or else selects the first entry of default.m3u without starting playback.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblFilename.Text = ""
        LblTime.Text = ""
        BtnPlay.Tag = 0
        BtnTopmost.Tag = 0
        BtnLoop.Tag = 0
        BtnPlaylist.Tag = 0
        BtnShuffle.Tag = 0
        Form2.BtnAdd.Tag = 0
        Form2.BtnPLClose.Tag = 0
        Form2.BtnRemove.Tag = 0
        FileType(0) = ".mp3"
        FileType(1) = ".wav"
        FileType(2) = ".wma"
        FileType(3) = ".pls"
        FileType(4) = ".m3u"

        Form2.Top = Me.Top + Me.Height
        Form2.Left = Me.Left

        If Not MyRegistry.IsKey(MyKey) Then
            MyRegistry.CreateKey(MyKey)
            ' In this first-run branch the −1500 volume is only stored; the player's volume is not
            ' set from it here.
            MyRegistry.SaveValue(MyKey, "Volume", "-1500")
            MyRegistry.SaveValue(MyKey, "Loop", "0")
            MyRegistry.SaveValue(MyKey, "Shuffle", "0")
            ShuffleCalc(0)
            MyRegistry.SaveValue(MyKey, "Playlist", "0")
            MyRegistry.SaveValue(MyKey, "MostTop", "0")
            MyRegistry.SaveValue(MyKey, "MyPosX", CStr(Me.Left))
            MyRegistry.SaveValue(MyKey, "MyPosY", CStr(Me.Top))
            MyRegistry.SaveValue(MyKey, "MyWidth", CStr(Me.Width))
            MyRegistry.SaveValue(MyKey, "PL-Entry", "")
        ElseIf MyRegistry.IsKey(MyKey) Then
            ' Each setting is applied only if its value exists. The stored strings are converted
            ' with CInt or CDbl.
            If MyRegistry.IsValue(MyKey, "Volume") Then AxMediaPlayer1.Volume = CInt(MyRegistry.ReadValue(MyKey, "Volume"))
            If MyRegistry.IsValue(MyKey, "MyPosX") Then Me.Left = CInt(MyRegistry.ReadValue(MyKey, "MyPosX"))
            If MyRegistry.IsValue(MyKey, "MyPosY") Then Me.Top = CInt(MyRegistry.ReadValue(MyKey, "MyPosY"))
            ' Mono centres a CenterScreen form after Load, which would undo the restored position.
            Me.StartPosition = FormStartPosition.Manual
            If MyRegistry.IsValue(MyKey, "MyWidth") Then Me.Width = CInt(MyRegistry.ReadValue(MyKey, "MyWidth"))
            ' Same 8 px re-fit as the resize grips, so the title label and seek bar match the
            ' restored width.
            LblFilename.Width = LblTime.Left - LblFilename.Left() - 8
            ProgressBar1.Width = ProgressBar2.Left - ProgressBar1.Left() - 8
            Me.Update()
            If MyRegistry.IsValue(MyKey, "Loop") Then
                ' A stored value other than 0, 1 or 2 leaves the Tag at the 0 set above and the
                ' button's look unchanged.
                If CDbl(MyRegistry.ReadValue(MyKey, "Loop")) = 0 Then
                    BtnLoop.BackColor = Color.DodgerBlue
                    BtnLoop.BackgroundImage = My.Resources._loop
                    BtnLoop.Tag = 0
                ElseIf CDbl(MyRegistry.ReadValue(MyKey, "Loop")) = 1 Then
                    BtnLoop.BackColor = Color.DarkOrange
                    BtnLoop.BackgroundImage = My.Resources._loop
                    BtnLoop.Tag = 1
                ElseIf CDbl(MyRegistry.ReadValue(MyKey, "Loop")) = 2 Then
                    BtnLoop.BackColor = Color.DarkOrange
                    BtnLoop.BackgroundImage = My.Resources.loop1
                    BtnLoop.Tag = 2
                End If
            End If
            If MyRegistry.IsValue(MyKey, "Shuffle") Then
                If CDbl(MyRegistry.ReadValue(MyKey, "Shuffle")) = 0 Then
                    BtnShuffle.BackColor = Color.DodgerBlue
                    BtnShuffle.Tag = 0
                    ShuffleCalc(0)
                ElseIf CDbl(MyRegistry.ReadValue(MyKey, "Shuffle")) = 1 Then
                    BtnShuffle.BackColor = Color.DarkOrange
                    BtnShuffle.Tag = 1
                    ShuffleCalc(1)
                End If
            End If
            If MyRegistry.IsValue(MyKey, "Playlist") Then
                If CDbl(MyRegistry.ReadValue(MyKey, "Playlist")) = 0 Then
                    Form2.Hide()
                    BtnPlaylist.BackColor = Color.DodgerBlue
                    BtnPlaylist.Tag = 0
                ElseIf CDbl(MyRegistry.ReadValue(MyKey, "Playlist")) = 1 Then
                    Form2.Top = Me.Top + Me.Height
                    Form2.Left = Me.Left
                    Form2.Show()
                    BtnPlaylist.BackColor = Color.DarkOrange
                    BtnPlaylist.Tag = 1
                End If
            End If
            If MyRegistry.IsValue(MyKey, "MostTop") Then
                If CDbl(MyRegistry.ReadValue(MyKey, "MostTop")) = 0 Then
                    Me.TopMost = False
                    Form2.TopMost = False
                    BtnTopmost.BackColor = Color.DodgerBlue
                    BtnTopmost.Tag = 0
                ElseIf CDbl(MyRegistry.ReadValue(MyKey, "MostTop")) = 1 Then
                    Me.TopMost = True
                    Form2.TopMost = True
                    BtnTopmost.BackColor = Color.DarkOrange
                    BtnTopmost.Tag = 1
                End If
            End If
        End If

        ' Any quotation marks are removed from CommandLine before opening. The entry is added
        ' without clearing the list.
        If OpenProcedure(Replace(CommandLine, Chr(34), "")) Then
            Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
            DimPlaylist()
            CurrentPlayFile = LonlyFileAttribs(0)
            CurrentPlayIndex = 0
            DisplayPlayName = LonlyFileAttribs(3)
            PlayingProd(CurrentPlayFile)
        ElseIf System.IO.File.Exists("default.m3u") Then
            OpenProcedure("default.m3u")
            If Form2.PlayListBox.Items.Count > 0 Then
                ShuffleCalc(CByte(BtnShuffle.Tag))
                CurrentPlayFile = Playlist_File(Shuffle(1) - 1)
                ' If Shuffle(1) is 4, Playlist_File(3) becomes the current file and row 3 is
                ' selected; PlayingProd is not called here.
                CurrentPlayIndex = Shuffle(1) - 1
                Form2.PlayListBox.SelectedIndex = Shuffle(1) - 1
                DisplayPlayName = Playlist_Display(Shuffle(1) - 1)
            End If
        End If
    End Sub

End Class
