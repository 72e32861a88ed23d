Imports Microsoft.Win32 'Gives access to common registry handling classes.
Imports System.Math
Imports System.Drawing
Module GroundModul

    ''' <summary>
    ''' Used with MyRegistry, whose routines all open keys under HKEY_CURRENT_USER.
    ''' </summary>
    Public Const MyKey As String = "Software\Zallaro productions\pelvavio-LyricAmp" 'registry string

    Public sso As Object
    Public sea As EventArgs
    Public SndStatus As Byte 'playing status 0=no, 1=yes
    Public CurrentPlayFile As String 'storing the current playing file
    Public CurrentPlayIndex As Integer
    Public DisplayPlayName As String
    Public Structure Position
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer
    End Structure

    Public i_TTT_Zaehler1 As Integer 'My vars
    Public i_TTT_Phase As Integer
    Public i_TTT_Zaehler2 As Integer
    ''' <summary>
    ''' Parallel arrays: one index is one track and matches its PlayListBox index.
    ''' </summary>
    Public Playlist_File(512) As String 'Global Playlist arrays
    Public Playlist_Name(512) As String
    Public Playlist_Display(512) As String
    Public FileType(4) As String 'support supported files there only
    Public LonlyFileAttribs(5) As String 'Drops short informations
    Public MousePosC As Point 'holds all informations when the mouse was pulled down
    Public MyCurrentSizeX As Integer 'to change it
    Public MyCurrentPosX As Integer
    Public Shuffle() As Integer 'used for random play
    Public MyPLPosition As Position 'WindowPosition regarding playlist
    Public MousePointPL As Point
    Public CurrentPlayLength As Integer
    ''' <summary>
    ''' Command-line arguments, read once at module initialization.
    ''' </summary>
    Public CommandLine As String = Command()
    Public DecimalSep As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator 'as CStr writes it

    Public Function OpenProcedure(ByVal OpenFilename As String) As Boolean
        Dim a() As String 'array for file information
        Dim b As Integer 'temp file type
        Dim DLength As Integer 'length of the opened song
        Dim d As Double 'minutes in double
        Dim MinSpl() As String 'splitted  minutes
        Dim Minuten As Integer 'minutes in integer
        Dim Sekunden As Integer

        Form1.OpenFileDialog1.FileName = "" 'marking no file chosen


        Try
            'Sicherheitcheck ob Datei ein unterstützes Format hat
            If System.IO.File.Exists(OpenFilename) Then
                OpenProcedure = True
                For b = 0 To UBound(FileType)
                    If InStr(OpenFilename, FileType(b)) <> 0 Then Exit For
                Next
                ' Leaving the loop early keeps b at the matched FileType index, which the
                ' single-file branch reuses to strip the extension. A path containing no FileType
                ' text leaves b past UBound and is rejected.
                If b <= UBound(FileType) Then

                Else
                    OpenProcedure = False
                    Exit Function
                End If
            Else
                OpenProcedure = False
                Exit Function
            End If
        Catch
            OpenProcedure = False
            Exit Function
        End Try


        ' Playlist files add their tracks to PlayListBox through recursive calls and then return
        ' False, so callers never add the playlist file itself. Only a single audio file returns
        ' True, with its details left in LonlyFileAttribs.
        If InStr(OpenFilename, ".m3u") <> 0 Then
            ' Funktion to read from a M3U list
            Dim FS5 As New System.IO.FileStream(OpenFilename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim Reader As New System.IO.StreamReader(FS5)
            Dim readtext As String
            Dim StandartOpen As String
            Dim splittT() As String
            Dim runde As Integer

            Try
                While Reader.Peek <> -1
                    readtext = Reader.ReadLine


                    ' Lines starting with "#" are M3U comments or #EXTINF tags and are skipped.
                    If Mid(readtext, 1, 1) <> "#" Then
                        ' Paths starting at "\" are taken as rooted on drive C:.
                        If Mid(readtext, 1, 1) = "\" Then                       'If text stated at root of C:\
                            If OpenProcedure("C:" + readtext) Then
                                ' The item must be added before DimPlaylist, which writes to index
                                ' Items.Count - 1.
                                Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                                DimPlaylist()
                                Form2.PlayListBox.Update()
                            End If
                        Else
                            If Mid(readtext, 2, 1) = ":" Then 'If 2.Char = ":" than there is the D:\ included
                                If OpenProcedure(readtext) Then
                                    Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                                    DimPlaylist()
                                    Form2.PlayListBox.Update()
                                End If
                            Else

                                ' A path with no drive and no leading "\" is taken relative to the
                                ' playlist's folder, e.g. "D:\Music\list.m3u" with "a.wav" gives
                                ' "D:\Music\a.wav".
                                StandartOpen = ""
                                splittT = Split(OpenFilename, "\")
                                For runde = 0 To splittT.Length - 2
                                    StandartOpen = StandartOpen & splittT(runde) & "\"
                                Next


                                If OpenProcedure(StandartOpen & readtext) Then
                                    Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                                    DimPlaylist()
                                    Form2.PlayListBox.Update()
                                End If

                            End If
                        End If

                    End If
                End While
                Reader.Close()
                OpenProcedure = False
                Exit Function
            Catch
                Reader.Close()
                OpenProcedure = False
                Exit Function
            End Try
        ElseIf InStr(OpenFilename, ".pls") <> 0 Then
            'Funktion to read from a PLS playlist
            Dim FS2 As New System.IO.FileStream(OpenFilename, IO.FileMode.Open, IO.FileAccess.Read)
            Dim Reader As New System.IO.StreamReader(FS2)
            Dim readtext As String
            Dim splittH() As String

            Try
                While Reader.Peek <> -1
                    readtext = Reader.ReadLine


                    If Mid(readtext, 1, 4) = "File" Then
                        splittH = Split(readtext, "=")
                        ' Only lines starting with "File" are read. The path is the text after
                        ' "="; one starting at "\" is taken as rooted on C:, and one with no drive
                        ' as relative to the playlist's folder.
                        If Mid(splittH(1), 2, 1) <> ":" Then
                            If OpenProcedure(If(Mid(splittH(1), 1, 1) = "\", "C:", Left(OpenFilename, InStrRev(OpenFilename, "\"))) + splittH(1)) Then
                                Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                                DimPlaylist()
                                Form2.PlayListBox.Update()
                            End If
                        Else
                            If OpenProcedure(splittH(1)) Then
                                Form2.PlayListBox.Items.Add(LonlyFileAttribs(3))
                                DimPlaylist()
                                Form2.PlayListBox.Update()

                            End If
                        End If
                    End If
                End While
                Reader.Close()
                OpenProcedure = False
                Exit Function
            Catch
                Reader.Close()
                OpenProcedure = False
                Exit Function
            End Try


        Else


            a = Split(OpenFilename, "\")
            ' AxMediaPlayer2 only reads the length and is stopped at once; playback goes through
            ' AxMediaPlayer1 in PlayingProd.
            Form1.AxMediaPlayer2.FileName = OpenFilename 'open the file
            Form1.AxMediaPlayer2.Stop()

            Try
                ' Duration is in seconds; storing it in an Integer rounds it to whole seconds.
                DLength = Form1.AxMediaPlayer2.Duration
                d = DLength / 60


                ' The fraction is found by splitting the text of d at the culture's decimal
                ' separator. A whole number of minutes has none and gives 0 seconds.
                MinSpl = Split(d, DecimalSep)

                If InStr(d, DecimalSep) = 0 Then

                    Minuten = d
                    Sekunden = 0
                Else

                    Minuten = MinSpl(0)


                    ' The fraction is rebuilt as a number and turned into seconds; the /100 and
                    ' *100 cancel. Example: 200 s gives d = 3.333…, so 0.333… * 60 = 19.99…, which
                    ' rounds to 20 and shows [03:20].
                    Sekunden = (("0" & DecimalSep & MinSpl(1)) / 100 * 60) * 100
                End If



            Catch ex As Exception
                Minuten = 0
                Sekunden = 0
            End Try
            LonlyFileAttribs(0) = OpenFilename
            ' Replace removes every occurrence of the matched FileType text, not only the ending.
            LonlyFileAttribs(1) = Replace(a(UBound(a)), FileType(b), "")
            LonlyFileAttribs(2) = "[" + Format(Minuten, "00") + ":" + Mid(Format(Sekunden, "00"), 1, 2) + "]"

            ' PlayListBox shows this text, e.g. "song [03:20]".
            LonlyFileAttribs(3) = LonlyFileAttribs(1) & " " & LonlyFileAttribs(2)

        End If
    End Function

    Public Sub SavePlaylist()
        Dim I As Integer

        ' Relative to the current working directory; FileMode.Create overwrites an existing
        ' default.m3u.
        Dim FS As New System.IO.FileStream("default.m3u", IO.FileMode.Create)
        Dim Writer As New System.IO.StreamWriter(FS)
        ' Lines starting with "#" are skipped when OpenProcedure reads this file back.
        Writer.WriteLine("#EXTM3U")
        ' ShuffleCalc dimensions Shuffle to Count + 1 slots, so this writes every track only if
        ' ShuffleCalc ran after the last change to the list.
        For I = 0 To UBound(Shuffle) - 1
            Writer.WriteLine("#EXTINF:-1," & Playlist_Name(I))
            Writer.WriteLine(Playlist_File(I))
        Next
        Writer.Close()
    End Sub

    Public Sub PlayingProd(ByVal OpenFilename As String)
        Form1.BtnOpen.BackgroundImage = My.Resources.b_open
        ' Set DisplayPlayName first. The progress bar maximum and CurrentPlayLength both take the
        ' track length in seconds.
        Form1.AxMediaPlayer1.FileName = OpenFilename 'open the file
        Form1.ProgressBar1.Maximum = Form1.AxMediaPlayer1.Duration
        CurrentPlayLength = Form1.AxMediaPlayer1.Duration

        Form1.BtnPlay.BackgroundImage = My.Resources.b_pause
        Form1.LblFilename.Text = DisplayPlayName
        Form1.LblTime.Visible = True

        Form1.SndTimer.Enabled = True
        Form1.BtnPlay.Tag = 1
    End Sub

    Public Sub DimPlaylist()
        ' Call right after adding the item to PlayListBox. The arrays grow by one when the new row
        ' is past their end.
        If Form2.PlayListBox.Items.Count - 1 > UBound(Playlist_File) Then
            ReDim Preserve Playlist_File(Form2.PlayListBox.Items.Count - 1)
            ReDim Preserve Playlist_Name(Form2.PlayListBox.Items.Count - 1)
            ReDim Preserve Playlist_Display(Form2.PlayListBox.Items.Count - 1)
        End If
        Playlist_File(Form2.PlayListBox.Items.Count - 1) = LonlyFileAttribs(0)
        Playlist_Name(Form2.PlayListBox.Items.Count - 1) = LonlyFileAttribs(1)
        Playlist_Display(Form2.PlayListBox.Items.Count - 1) = LonlyFileAttribs(3)

    End Sub

    Public Sub DelArrayEntry(ByVal Entry As Integer)

        Dim T_Playlist_File(UBound(Playlist_File)) As String
        Dim T_Playlist_Name(UBound(Playlist_Name)) As String
        Dim T_Playlist_Display(UBound(Playlist_Display)) As String

        System.Array.Copy(Playlist_File, T_Playlist_File, Playlist_File.Length)
        System.Array.Copy(Playlist_Name, T_Playlist_Name, Playlist_Name.Length)
        System.Array.Copy(Playlist_Display, T_Playlist_Display, Playlist_Display.Length)

        Array.Clear(Playlist_File, 0, Playlist_File.Length)
        Array.Clear(Playlist_Name, 0, Playlist_Name.Length)
        Array.Clear(Playlist_Display, 0, Playlist_Display.Length)

        Dim I As Integer
        Dim Verz As Integer
        ' Entries after Entry move down one slot once Verz becomes 1. An Entry outside the arrays
        ' leaves the order unchanged.
        For I = 0 To UBound(Playlist_File)
            If I <> Entry Then
                Playlist_File(I - Verz) = T_Playlist_File(I)
                Playlist_Name(I - Verz) = T_Playlist_Name(I)
                Playlist_Display(I - Verz) = T_Playlist_Display(I)
            Else
                Verz = 1
            End If

        Next
    End Sub

    Public Sub ShuffleCalc(ByVal Type As Byte)
        ' 0 = Automat, 1 = Shuffle

        Dim A As Integer
        Dim B As Integer
        Dim Count As Integer = Form2.PlayListBox.Items.Count
        Dim Temp As Integer

        ' In both modes Shuffle(0) stays 0 and slots 1 to Count hold each of 1 to Count once. Any
        ' other Type leaves all slots 0.
        ReDim Shuffle(Count)

        If Type = 1 Then
            For A = 1 To Count
Neudim:
                ' Rnd returns at least 0 and less than 1, so Temp lies in 1 to Count.
                Temp = Int(Count * Rnd() + 1)
                For B = 1 To A
                    If Shuffle(B) = Temp Then Exit For
                Next
                ' Leaving the inner loop early means Temp is already used, so a new number is
                ' drawn until an unused one turns up. Slot A is still 0 here and never matches,
                ' since Temp is at least 1.
                If B <= A Then GoTo Neudim
                Shuffle(A) = Temp
            Next
        ElseIf Type = 0 Then
            For A = 0 To Count
                Shuffle(A) = A
            Next
        End If

    End Sub


End Module
