''' <summary>
''' A playlist window that docks under Form1 and shares playback and playlist state with it. Files
''' arrive by drag-and-drop or through Form1's open dialog; each goes through OpenProcedure, and
''' only on success does FillPlaylist add a row. After any change to the list, ShuffleCalc runs with
''' Form1's shuffle tag and then SavePlaylist persists the list. Each button swaps to its pressed
''' image on MouseDown and acts on MouseUp. Dragging Label1 moves the window with edge snapping, and
''' three grips resize it from the start size recorded on MouseDown.
''' </summary>
Public Class Form2
    Public Sub New()
        InitializeComponent()
        ' The grips' MouseDown handlers have no Handles clause, so these lines are their only
        ' wiring; without them the resize start point would never be recorded.
        AddHandler PictureBox4.MouseDown, AddressOf PictureBox4_MouseDown
        AddHandler PictureBox5.MouseDown, AddressOf PictureBox5_MouseDown
        AddHandler PictureBox8.MouseDown, AddressOf PictureBox8_MouseDown
    End Sub

    Private Sub Form2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Docks the window under Form1 each time it is activated, so it reattaches after Form1 has
        ' moved; for example, Form1 at Top 100 with Height 120 puts this window at Top 220.
        Me.Top = Form1.Top + Form1.Height
        Me.Left = Form1.Left
    End Sub

    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = Form1.Top + Form1.Height
        Me.Left = Form1.Left
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        ' The grab offset inside the window, which Label1_MouseMove subtracts from the cursor.
        MousePosC = New Point(MousePosition.X - Me.Left, MousePosition.Y - Me.Top)
    End Sub

    ' Fenster Bewegen
    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        ' Only a left-button drag moves the window.
        If e.Button = MouseButtons.Left Then
            Dim ScreenSize As Point = New Point(My.Computer.Screen.Bounds.Width, My.Computer.Screen.Bounds.Height)
            Dim locCurPos As Point = MousePosition()
            Dim DesktopPos As Point
            ' Subtracting the grab offset keeps the grabbed point under the cursor. With offset
            ' (40,10) and cursor (45,13) the position is (5,3); both values are within 5 px of the
            ' top-left, so it snaps to (0,0).
            DesktopPos.Y = locCurPos.Y - MousePosC.Y
            DesktopPos.X = locCurPos.X - MousePosC.X
            If (DesktopPos.Y <= 5 And DesktopPos.Y >= -5) Then DesktopPos.Y = 0 ' oben
            ' On a 1080-high screen with a 300-high window, the bottom target is 780, so any Y
            ' from 775 to 785 snaps to 780. The right edge below works the same way with widths.
            If (DesktopPos.Y <= ScreenSize.Y - Me.Height + 5 And DesktopPos.Y >= ScreenSize.Y - Me.Height - 5) Then DesktopPos.Y = ScreenSize.Y - Me.Height ' unten
            If (DesktopPos.X <= 5 And DesktopPos.X >= -5) Then DesktopPos.X = 0 ' links
            If (DesktopPos.X <= ScreenSize.X - Me.Width + 5 And DesktopPos.X >= ScreenSize.X - Me.Width - 5) Then DesktopPos.X = ScreenSize.X - Me.Width ' rechts
            Me.Top = DesktopPos.Y
            Me.Left = DesktopPos.X
        End If
    End Sub
    Private Sub PlayListBox_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlayListBox.DragDrop
        Try
            e.Effect = DragDropEffects.Copy
            If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
                Dim FileList As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
                For Each element As String In FileList
                    ' The row shows whatever OpenProcedure left in LonlyFileAttribs(3). Update
                    ' repaints after each file so rows appear one by one during a large drop.
                    If OpenProcedure(element) = True Then FillPlaylist()
                    PlayListBox.Update()
                Next
                ' Shuffle is recalculated once, after the loop, so its order covers every newly
                ' added file before the list is saved.
                Call ShuffleCalc(Form1.BtnShuffle.Tag)
                Call SavePlaylist()
            End If
        Catch ex As Exception
            ' An exception anywhere in the drop only beeps. Rows added before it stay, but shuffle
            ' and save are skipped for that drop.
            Beep()
        End Try
    End Sub
    Private Sub PlayListBox_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles PlayListBox.DragEnter
        ' Only file drops get the Copy effect; for anything else the effect stays None and
        ' DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub FillPlaylist()
        ' Must run right after a successful OpenProcedure, since it reads the attributes that call
        ' produced.
        PlayListBox.Items.Add(LonlyFileAttribs(3))
        Call DimPlaylist() ' eine Zeile hinzufügen
    End Sub

    Private Sub PlayListBox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PlayListBox.MouseDoubleClick
        ' SelectedIndex is -1 when nothing is selected. The row index is used directly in
        ' Playlist_File and Playlist_Display, which depends on rows and array entries staying in
        ' the same order.
        If PlayListBox.SelectedIndex >= 0 Then
            CurrentPlayFile = Playlist_File(PlayListBox.SelectedIndex)
            CurrentPlayIndex = PlayListBox.SelectedIndex
            DisplayPlayName = Playlist_Display(PlayListBox.SelectedIndex)
            PlayingProd(CurrentPlayFile)
        End If
    End Sub

    Private Sub BtnRemove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRemove.MouseDown
        BtnRemove.BackgroundImage = My.Resources.o_del
        BtnRemove.Tag = 1
    End Sub

    Private Sub BtnRemove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRemove.MouseUp
        If PlayListBox.SelectedIndex >= 0 Then
            ' The array entry is deleted first, then the row, so both keep matching indexes.
            ' Playing index 5 with row 2 removed becomes 4; removing the playing row itself leaves
            ' the index unchanged.
            Call DelArrayEntry(PlayListBox.SelectedIndex)
            If (CurrentPlayIndex > PlayListBox.SelectedIndex) Then CurrentPlayIndex = CurrentPlayIndex - 1
            PlayListBox.Items.RemoveAt(PlayListBox.SelectedIndex)
            Call ShuffleCalc(Form1.BtnShuffle.Tag)
            Call SavePlaylist()
        End If
        BtnRemove.BackgroundImage = My.Resources.b_del
        BtnRemove.Tag = 0
    End Sub

    Private Sub BtnAdd_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnAdd.MouseDown
        BtnAdd.BackgroundImage = My.Resources.o_add
        BtnAdd.Tag = 1
    End Sub

    Private Sub BtnAdd_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnAdd.MouseUp
        ' The dialog's result is not checked; OpenProcedure alone decides whether FileName gives a
        ' new row.
        Form1.OpenFileDialog1.ShowDialog()
        If OpenProcedure(Form1.OpenFileDialog1.FileName) = True Then
            FillPlaylist()
            PlayListBox.Update()
            Call ShuffleCalc(Form1.BtnShuffle.Tag)
            Call SavePlaylist()
        End If

        BtnAdd.BackgroundImage = My.Resources.b_add
        BtnAdd.Tag = 0
    End Sub

    Private Sub BtnPLClose_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPLClose.MouseDown
        BtnPLClose.BackgroundImage = My.Resources.o_close
        BtnPLClose.Tag = 1
    End Sub

    Private Sub BtnPLClose_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnPLClose.MouseUp
        Form1.BtnPlaylist.BackColor = Color.DodgerBlue
        Form1.BtnPlaylist.Tag = 0
        Me.Hide()
        BtnPLClose.BackgroundImage = My.Resources.b_close
        BtnPLClose.Tag = 0
        ' Tag is reset before this line, so "0" is stored under "Playlist" with MyKey.
        SaveValue(MyKey, "Playlist", CStr(BtnPLClose.Tag))
    End Sub

    Private Sub BtnRecycle_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRecycle.MouseDown
        BtnRecycle.BackgroundImage = My.Resources.o_Recycle
        BtnRecycle.Tag = 1
    End Sub

    Private Sub BtnRecycle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtnRecycle.MouseUp
        ' Clears the rows and restarts at index 0 before recalculating shuffle and saving.
        CurrentPlayIndex = 0
        PlayListBox.Items.Clear()
        Call ShuffleCalc(Form1.BtnShuffle.Tag)
        Call SavePlaylist()
        BtnRecycle.BackgroundImage = My.Resources.b_Recycle
        BtnRecycle.Tag = 0
    End Sub

    Private Sub PictureBox4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The cursor's screen position and the window's size when a grip is pressed.
        MousePointPL = MousePosition()
        ' All three grips share this start state, which their MouseMove handlers measure against.
        MyPLPosition.Width = Me.Width
        MyPLPosition.Height = Me.Height
    End Sub

    Private Sub PictureBox5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PictureBox4_MouseDown(sender, e)
    End Sub

    Private Sub PictureBox8_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        PictureBox4_MouseDown(sender, e)
    End Sub

    Private Sub PictureBox4_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox4.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim locCurPos As Point = MousePosition()
            ' The corner grip resizes both axes by the cursor's travel; a 400-wide window dragged
            ' 30 px right becomes 430 wide.
            Me.Width = MyPLPosition.Width + (locCurPos.X - MousePointPL.X)
            Me.Height = MyPLPosition.Height + (locCurPos.Y - MousePointPL.Y)
            Me.Update()
        End If
    End Sub

    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox5.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim locCurPos As Point = MousePosition()
            ' The bottom grip changes only the height.
            Me.Height = MyPLPosition.Height + (locCurPos.Y - MousePointPL.Y)
            Me.Update()
        End If
    End Sub

    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox8.MouseMove
        If e.Button = MouseButtons.Left Then
            Dim locCurPos As Point = MousePosition()
            ' The side grip changes only the width.
            Me.Width = MyPLPosition.Width + (locCurPos.X - MousePointPL.X)
            Me.Update()
        End If
    End Sub
End Class
