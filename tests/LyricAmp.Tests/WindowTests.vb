Imports System.IO

''' <summary>The toggles on the bar, moving and resizing the windows, and the playlist window.</summary>
Public Class WindowTests
    Inherits PlayerTest

    ''' <summary>
    ''' Covers the bar's toggle buttons, moving and resizing both windows, and the playlist window's
    ''' buttons and drop target. Each toggle is checked through its Tag number and the matching
    ''' value under MyKey. For drags, Cursor.Position is set before each raised event. The raised
    ''' MouseMove carries no coordinates, so the expected moves follow the cursor's offset from
    ''' where the press began. After each edit of the list, the tests also read default.m3u to see
    ''' the saved entries.
    ''' </summary>
    <Fact>
    Public Sub LoopButtonGoesThroughTheThreeModesAndSavesThem()
        OnUi(Sub()
                 Start()
                 ' Each click moves the mode on from 0 to 1, then 2, then back to 0, and saves it
                 ' as Loop.
                 For Each Mode As Integer In {1, 2, 0}
                     Raise(Bar.BtnLoop, "OnClick", EventArgs.Empty)
                     Assert.Equal(Mode, CInt(Bar.BtnLoop.Tag))
                     Assert.Equal(CStr(Mode), Setting("Loop"))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ShuffleButtonTogglesSavesAndRebuildsThePlayOrder()
        OnUi(Sub()
                 Start()
                 Fill(Wav("a.wav", 5), Wav("b.wav", 5), Wav("c.wav", 5))
                 ' Shuffle is cleared first, so the asserts see an order built by the click and
                 ' not one left over from Fill.
                 Shuffle = Nothing
                 Raise(Bar.BtnShuffle, "OnClick", EventArgs.Empty)
                 Assert.Equal("1", Setting("Shuffle"))
                 ' On: slots 1 to 3 hold a permutation of 1, 2 and 3.
                 Assert.Equal({1, 2, 3}, Shuffle.Skip(1).OrderBy(Function(Number) Number))
                 Raise(Bar.BtnShuffle, "OnClick", EventArgs.Empty)
                 Assert.Equal("0", Setting("Shuffle"))
                 ' Off: the straight order, one value for each slot.
                 Assert.Equal({0, 1, 2, 3}, Shuffle)
             End Sub)
    End Sub

    <Fact>
    Public Sub TopMostButtonPutsBothWindowsOnTopAndSavesIt()
        OnUi(Sub()
                 Start()
                 ' This button acts on MouseClick, and both windows must change together.
                 Mouse(Bar.BtnTopmost, "MouseClick")
                 Assert.True(Bar.TopMost And List.TopMost)
                 Assert.Equal("1", Setting("MostTop"))
                 Mouse(Bar.BtnTopmost, "MouseClick")
                 Assert.False(Bar.TopMost Or List.TopMost)
                 Assert.Equal("0", Setting("MostTop"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PlaylistButtonShowsTheWindowUnderTheBarOrHidesItAndSavesIt()
        OnUi(Sub()
                 Start()
                 Mouse(Bar.BtnPlaylist, "MouseClick")
                 Assert.True(List.Visible)
                 ' The window opens docked, with its top-left corner at the bar's bottom-left.
                 Assert.Equal(New Point(Bar.Left, Bar.Bottom), List.Location)
                 Assert.Equal("1", Setting("Playlist"))
                 Mouse(Bar.BtnPlaylist, "MouseClick")
                 Assert.False(List.Visible)
                 Assert.Equal("0", Setting("Playlist"))
             End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheBarMovesItSnapsToTheEdgeAndSavesThePosition()
        OnUi(Sub()
                 Start()
                 ' The press is 20, 10 inside the bar.
                 Cursor.Position = New Point(Bar.Left + 20, Bar.Top + 10)
                 Mouse(Bar, "MouseDown", 20, 10)
                 Cursor.Position = New Point(320, 210)
                 Mouse(Bar, "MouseMove")
                 ' Moving the cursor to 320, 210 keeps that offset, so the bar's corner lands at
                 ' 300, 200 and the docked playlist follows beneath it.
                 Assert.Equal(New Point(300, 200), Bar.Location)
                 Assert.Equal(New Point(300, Bar.Bottom), List.Location)
                 Cursor.Position = New Point(23, 213) 'within 5 px of the left edge
                 Mouse(Bar, "MouseMove")
                 ' X = 23 − 20 = 3 is within the snap distance and becomes 0, while Y keeps its
                 ' offset: 213 − 10 = 203.
                 Assert.Equal(New Point(0, 203), Bar.Location)
                 Mouse(Bar, "MouseUp")
                 ' The position is saved only when the button is released.
                 Assert.Equal("0", Setting("MyPosX"))
                 Assert.Equal("203", Setting("MyPosY"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheGripsResizeTheBarAndSaveTheWidth()
        OnUi(Sub()
                 Start()
                 Bar.Left = 300
                 Dim Width As Integer = Bar.Width
                 Cursor.Position = New Point(302, Bar.Top + 5)
                 Mouse(Bar.PictureBox1, "MouseDown")
                 Cursor.Position = New Point(252, Bar.Top + 5)
                 ' The left grip is dragged 50 px left, from 302 to 252. The bar grows by 50 and
                 ' its left edge moves from 300 to 250, so the right edge stays where it was.
                 Mouse(Bar.PictureBox1, "MouseMove")
                 Assert.Equal(Width + 50, Bar.Width)
                 Assert.Equal(250, Bar.Left)
                 Mouse(Bar.PictureBox1, "MouseUp")
                 Assert.Equal(CStr(Width + 50), Setting("MyWidth"))

                 Cursor.Position = New Point(Bar.Right - 2, Bar.Top + 5)
                 Mouse(Bar.PictureBox2, "MouseDown")
                 Cursor.Position = New Point(Bar.Right + 28, Bar.Top + 5)
                 ' The right grip is dragged 30 px right, so the width grows by 30 more to Width +
                 ' 80 and Left stays at 250.
                 Mouse(Bar.PictureBox2, "MouseMove")
                 Assert.Equal(Width + 80, Bar.Width)
                 Assert.Equal(250, Bar.Left)
                 Mouse(Bar.PictureBox2, "MouseUp")
                 Assert.Equal(CStr(Width + 80), Setting("MyWidth"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddAppendsTheChosenFileAndSavesThePlaylist()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 5), Second As String = Wav("b.wav", 5)
                 Fill(First)
                 Bar.OpenFileDialog1.FileName = Second
                 AnswerDialog()
                 ' Add uses the bar's OpenFileDialog1 and appends the chosen track. Shuffle grows
                 ' to upper bound 2 for two entries, and default.m3u now ends with the new path.
                 Mouse(List.BtnAdd, "MouseUp")
                 Assert.Equal(2, List.PlayListBox.Items.Count)
                 Assert.Equal(2, UBound(Shuffle))
                 Assert.Equal(Second, File.ReadAllLines("default.m3u").Last())

                 ' A playlist that another program reads, sharing it for reading only as File.OpenRead does.
                 File.WriteAllLines("list.m3u", {First})
                 Using Reader As FileStream = File.OpenRead("list.m3u")
                     Bar.OpenFileDialog1.FileName = Path.Combine(Folder, "list.m3u")
                     AnswerDialog()
                     ' Add must still load the playlist while this stream holds it open, and its
                     ' one track brings the list to three entries.
                     Mouse(List.BtnAdd, "MouseUp")
                 End Using
                 Assert.Equal(3, List.PlayListBox.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub DroppingFilesOnTheListAppendsTheAcceptedOnesAndSavesThem()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 5), Second As String = Wav("b.wav", 5)
                 File.WriteAllText("notes.txt", "")
                 Drop(List.PlayListBox, First, Path.Combine(Folder, "notes.txt"), Second)
                 ' Of the three dropped files the text file is skipped, and the two tracks are
                 ' added and saved in the order they were dropped.
                 Assert.Equal(2, List.PlayListBox.Items.Count)
                 Assert.Equal(2, UBound(Shuffle))
                 Assert.Equal({First, Second}, File.ReadAllLines("default.m3u").Where(Function(Line) Not Line.StartsWith("#")))

                 Drop(List.PlayListBox, Enumerable.Repeat(First, 512).ToArray()) 'the 513th and 514th entries
                 ' Two entries plus 512 more give 514. That is past the 513 slots (0 to 512) each
                 ' array starts with, so the arrays must grow, and index 513 holds the last entry.
                 Assert.Equal(514, List.PlayListBox.Items.Count)
                 Assert.Equal(First, Playlist_File(513))
                 Assert.Equal(514, File.ReadAllLines("default.m3u").Count(Function(Line) Not Line.StartsWith("#")))
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickingAnEntryPlaysIt()
        OnUi(Sub()
                 Start()
                 Dim Second As String = Wav("b.wav", 5)
                 Fill(Wav("a.wav", 5), Second)
                 List.PlayListBox.SelectedIndex = 1
                 Mouse(List.PlayListBox, "MouseDoubleClick")
                 Assert.Equal(Second, Bar.AxMediaPlayer1.FileName)
                 ' Double-clicking plays the selected entry and makes its index the current one.
                 Assert.Equal(1, CurrentPlayIndex)
                 Assert.Equal(1, CInt(Bar.BtnPlay.Tag))
             End Sub)
    End Sub

    <Fact>
    Public Sub RemoveDropsTheSelectedEntryAndTheCurrentIndexStaysOnItsTrack()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 5), Third As String = Wav("c.wav", 5)
                 Fill(First, Wav("b.wav", 5), Third)
                 List.PlayListBox.SelectedIndex = 2
                 ' The third track plays at index 2.
                 Mouse(List.PlayListBox, "MouseDoubleClick")
                 List.PlayListBox.SelectedIndex = 0
                 Mouse(List.BtnRemove, "MouseUp")
                 Assert.Equal(2, List.PlayListBox.Items.Count)
                 ' Removing the first entry shifts the third one to index 1. The current index
                 ' must follow it, and the removed path must be gone from default.m3u.
                 Assert.Equal(Third, Playlist_File(CurrentPlayIndex))
                 Assert.DoesNotContain(First, File.ReadAllLines("default.m3u"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheListAndSavesIt()
        OnUi(Sub()
                 Start()
                 Fill(Wav("a.wav", 5), Wav("b.wav", 5))
                 Mouse(List.BtnRecycle, "MouseUp")
                 Assert.Equal(0, List.PlayListBox.Items.Count)
                 ' Clearing leaves only the #EXTM3U header in default.m3u.
                 Assert.Equal({"#EXTM3U"}, File.ReadAllLines("default.m3u"))
             End Sub)
    End Sub

    <Fact>
    Public Sub CloseHidesThePlaylistAndSavesItHidden()
        OnUi(Sub()
                 Start()
                 Mouse(Bar.BtnPlaylist, "MouseClick")
                 Mouse(List.BtnPLClose, "MouseUp")
                 Assert.False(List.Visible)
                 ' Closing the window also sets the bar's Playlist button back to 0, so the button
                 ' and the window stay in step.
                 Assert.Equal(0, CInt(Bar.BtnPlaylist.Tag))
                 Assert.Equal("0", Setting("Playlist"))
             End Sub)
    End Sub

    <Fact>
    Public Sub TheCornerBottomAndRightGripsResizeThePlaylist()
        OnUi(Sub()
                 Start()
                 Mouse(Bar.BtnPlaylist, "MouseClick")
                 Dim Size As Size = List.Size
                 For Each Grip As PictureBox In {List.PictureBox4, List.PictureBox5, List.PictureBox8}
                     ' Each grip is pressed at 500, 500 and dragged to 510, 520, a move of 10
                     ' right and 20 down.
                     Cursor.Position = New Point(500, 500)
                     Mouse(Grip, "MouseDown")
                     Cursor.Position = New Point(510, 520)
                     Mouse(Grip, "MouseMove")
                 Next
                 ' The corner adds 10 and 20, the bottom 20 more in height, the right 10 more in width.
                 Assert.Equal(New Size(Size.Width + 20, Size.Height + 40), List.Size)
             End Sub)
    End Sub

    <Fact>
    Public Sub DraggingTheBottomBarMovesThePlaylistUntilItDocksAgain()
        OnUi(Sub()
                 Start()
                 Mouse(Bar.BtnPlaylist, "MouseClick")
                 Cursor.Position = New Point(List.Left + 15, List.Top + 330)
                 ' Label1 is pressed 15, 330 from the window's corner.
                 Mouse(List.Label1, "MouseDown")
                 Cursor.Position = New Point(515, 530)
                 Mouse(List.Label1, "MouseMove")
                 ' The cursor at 515, 530 puts the corner at 500, 200, which takes the window away
                 ' from the bar.
                 Assert.Equal(New Point(500, 200), List.Location)
                 Cursor.Position = New Point(17, 532) 'within 5 px of the left edge
                 Mouse(List.Label1, "MouseMove")
                 ' X = 17 − 15 = 2 snaps to 0, and Y is 532 − 330 = 202.
                 Assert.Equal(New Point(0, 202), List.Location)
                 Raise(List, "OnActivated", EventArgs.Empty)
                 ' When the window is activated, it must dock under the bar again.
                 Assert.Equal(New Point(Bar.Left, Bar.Bottom), List.Location)
             End Sub)
    End Sub
End Class
