Imports System.IO

''' <summary>The shared logic: playlists, entries, play order and settings.</summary>
Public Class GroundModulTests
    Inherits PlayerTest

    ''' <summary>
    ''' Calls the shared playlist and settings routines directly on the forms' thread, after Start
    ''' has loaded the bar. Each test then checks the shared arrays Playlist_File, Playlist_Name and
    ''' Shuffle, the list window's items, the saved default.m3u, or values under MyKey.
    ''' OpenProcedure is expected to return True for an accepted track and False otherwise,
    ''' including for a playlist file whose entries it still loads.
    ''' </summary>
    <Fact>
    Public Sub OpenProcedureRejectsMissingAndUnsupportedFiles()
        OnUi(Sub()
                 Start()
                 File.WriteAllText("notes.txt", "")
                 ' A wrong extension, a missing file and an empty path must each give False.
                 Assert.False(OpenProcedure(Path.Combine(Folder, "notes.txt")))
                 Assert.False(OpenProcedure(Path.Combine(Folder, "missing.wav")))
                 Assert.False(OpenProcedure(""))
             End Sub)
    End Sub

    <Fact>
    Public Sub M3UPathsAreReadRelativeToThePlaylistAndRootedOnesOnDriveC()
        OnUi(Sub()
                 Start()
                 Directory.CreateDirectory("music")
                 Dim Near As String = Wav("music/a.wav", 5)
                 ' Rooted is b.wav's absolute path written with backslashes.
                 Dim Rooted As String = Wav("music/b.wav", 5).Replace("/", "\")
                 Dim PlaylistFile As String = Path.Combine(Folder, "music", "list.m3u")
                 File.WriteAllLines(PlaylistFile, {"#EXTM3U", "#EXTINF:-1,a", "a.wav", Rooted, "D:\music\c.wav"})
                 ' Played from its own folder's name written with "\", as on Windows.
                 Assert.False(OpenProcedure(PlaylistFile.Replace("/", "\")))
                 ' Only the relative a.wav may give an entry. Neither the rooted b.wav line nor
                 ' the D: line may add one.
                 Assert.Equal({"a [00:05]"}, List.PlayListBox.Items.Cast(Of String)())
                 ' The stored path is the playlist's folder, in the backslash form it was opened
                 ' with, joined with a.wav.
                 Assert.Equal(Near.Replace("/", "\"), Playlist_File(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub AnEntryShowsTheNameAndTheLengthAsMinutesAndSeconds()
        OnUi(Sub()
                 Start()
                 Assert.True(OpenProcedure(Wav("song.wav", 200)))
                 ' 200 seconds shows as [03:20], because 200 \ 60 = 3 minutes and 200 Mod 60 = 20
                 ' seconds. LonlyFileAttribs(3) holds the whole entry text.
                 Assert.Equal(Path.Combine(Folder, "song") & " [03:20]", LonlyFileAttribs(3))
                 Assert.True(OpenProcedure(Wav("whole.wav", 120)))
                 ' 120 seconds gives [02:00], with seconds padded to two digits.
                 ' LonlyFileAttribs(2) holds only the length.
                 Assert.Equal("[02:00]", LonlyFileAttribs(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub SavePlaylistWritesEveryEntryAsExtM3U()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 5), Second As String = Wav("b.wav", 5)
                 Fill(First, Second)
                 SavePlaylist()
                 ' One #EXTM3U header comes first. Each entry then gets an EXTINF line with length
                 ' -1 and its name, followed by its path.
                 Assert.Equal({"#EXTM3U", "#EXTINF:-1," & Path.Combine(Folder, "a"), First, "#EXTINF:-1," & Path.Combine(Folder, "b"), Second},
                              File.ReadAllLines("default.m3u"))
             End Sub)
    End Sub

    <Fact>
    Public Sub PlayOrderIsStraightOrAPermutationAndRemovingShiftsTheEntries()
        OnUi(Sub()
                 Start()
                 Dim First As String = Wav("a.wav", 5), Second As String = Wav("b.wav", 5), Third As String = Wav("c.wav", 5)
                 Fill(First, Second, Third)
                 ShuffleCalc(0)
                 ' With shuffle off, the order is straight, and Shuffle holds four values, 0 to 3,
                 ' for three entries.
                 Assert.Equal({0, 1, 2, 3}, Shuffle)
                 ShuffleCalc(1)
                 ' With shuffle on, slot 0 stays 0 and slots 1 to 3 hold 1, 2 and 3 in any order,
                 ' so only the sorted tail is compared.
                 Assert.Equal(0, Shuffle(0))
                 Assert.Equal({1, 2, 3}, Shuffle.Skip(1).OrderBy(Function(Number) Number))

                 ' Removing index 0 moves each later entry down one slot in Playlist_File and
                 ' Playlist_Name, and the freed slot becomes Nothing.
                 DelArrayEntry(0)
                 Assert.Equal({Second, Third, Nothing}, Playlist_File.Take(3))
                 Assert.Equal(Path.Combine(Folder, "b"), Playlist_Name(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptInTheRegistryKey()
        OnUi(Sub()
                 MyRegistry.SaveValue(MyKey, "Volume", "-100") 'no key yet: nothing is saved
                 Assert.False(MyRegistry.IsValue(MyKey, "Volume"))
                 MyRegistry.CreateKey(MyKey)
                 Assert.True(MyRegistry.IsKey(MyKey))
                 MyRegistry.SaveValue(MyKey, "Volume", "-100")
                 ' Once the key exists, a value can be saved, read back and deleted. Reading a
                 ' deleted value gives "" rather than throwing.
                 Assert.True(MyRegistry.IsValue(MyKey, "Volume"))
                 Assert.Equal("-100", MyRegistry.ReadValue(MyKey, "Volume"))
                 MyRegistry.DeleteValue(MyKey, "Volume")
                 Assert.False(MyRegistry.IsValue(MyKey, "Volume"))
                 Assert.Equal("", MyRegistry.ReadValue(MyKey, "Volume"))
                 ' PlayerTest relies on DeleteKey to begin and end every test without settings.
                 MyRegistry.DeleteKey(MyKey)
                 Assert.False(MyRegistry.IsKey(MyKey))
             End Sub)
    End Sub
End Class
