''' <summary>
''' Background music: the index window plays the songs folder through MusicPlayer (on the jintpm.dll
''' stand-in), Timer1 moves on when a song ends, the menu pauses it and the training screen sets
''' the volume.
''' </summary>
Public Class MusicTests
    Implements IDisposable
    ''' <summary>
    ''' Two songs with different extensions sit under StartupPath\songs; Dispose deletes them after
    ''' each test, so every test writes its own copies first.
    ''' </summary>
    Private ReadOnly m_Songs() As String = {Path.Combine(Application.StartupPath, "songs", "一.mp3"), Path.Combine(Application.StartupPath, "songs", "二.wma")}

    ''' <summary>Two songs of half a second each (8,000 bytes at 16,000 a second) in songs\, then a new index window.</summary>
    Private Function ShowIndexWithSongs() As IndexForm
        Directory.CreateDirectory(Path.GetDirectoryName(m_Songs(0)))
        For Each s In m_Songs
            ' The files hold only zero bytes; the test relies on their length, not their content.
            File.WriteAllBytes(s, New Byte(7999) {})
        Next
        ' The folder must be filled before the window is made, because the window looks up its
        ' songs when it is created or shown.
        Dim frm As New IndexForm
        frm.Show()
        Return frm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each s In m_Songs
            File.Delete(s)
        Next
    End Sub

    <Fact>
    Public Sub TimerMovesToSecondSongWhenFirstHasPlayedOut()
        TestEnv.Ui(Sub()
                       Dim frm = ShowIndexWithSongs()
                       Assert.Equal(2, frm.songs.Length)
                       Assert.Equal(0, frm.songindex)
                       Assert.False(g_MusicPlayer.IsFinished)
                       ' WaitFor pumps messages so Timer1 can tick; five seconds leaves ample room
                       ' for a song of half a second to end.
                       Assert.True(TestEnv.WaitFor(Function() frm.songindex = 1, 5))
                       ' After the switch, the second song has started, so the player must no
                       ' longer report finished.
                       Assert.False(g_MusicPlayer.IsFinished)
                       frm.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub MenuPausesAndResumesMusic()
        TestEnv.Ui(Sub()
                       Dim frm = ShowIndexWithSongs()
                       ' The same menu item toggles, so a second click must undo the first.
                       frm.MenuItem2.PerformClick()
                       Assert.True(g_MusicPlayer.IsPaused)
                       frm.MenuItem2.PerformClick()
                       Assert.False(g_MusicPlayer.IsPaused)
                       frm.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub MenuPausesMusicEvenWithoutASongsFolder()
        TestEnv.Ui(Sub()
                       Dim folder As String = Path.GetDirectoryName(m_Songs(0))
                       If Directory.Exists(folder) Then Directory.Delete(folder, True)
                       ' Clearing the global player keeps a player left by an earlier test from
                       ' passing the pause check for this window.
                       g_MusicPlayer = Nothing
                       Dim frm As New IndexForm
                       frm.Show()
                       ' The folder comes back only after the window has looked for it, so songs
                       ' stays Nothing while later tests find the folder again.
                       Directory.CreateDirectory(folder)
                       Assert.Null(frm.songs)
                       frm.MenuItem2.PerformClick()
                       Assert.True(g_MusicPlayer.IsPaused)
                       frm.Dispose()
                   End Sub)
    End Sub

    <Fact>
    Public Sub VolumeButtonsTurnOffAtHundredAndThousand()
        TestEnv.Ui(Sub()
                       Dim frmIndex = ShowIndexWithSongs()
                       Dim frm As New BaseTrainFormClass
                       ' Two steps down from the starting volume should reach the lower end of
                       ' 100, which disables the decrease button.
                       TestEnv.Click(frm.btnDecreaseVolume)
                       TestEnv.Click(frm.btnDecreaseVolume)
                       Assert.Equal(100, g_MusicPlayer.GetVolume)
                       Assert.False(frm.btnDecreaseVolume.Enabled)
                       Assert.True(frm.btnIncreaseVolume.Enabled)
                       ' Nine clicks take the volume from 100 to the 1000 limit, after which only
                       ' the decrease button stays enabled.
                       For i = 1 To 9
                           TestEnv.Click(frm.btnIncreaseVolume)
                       Next
                       Assert.Equal(1000, g_MusicPlayer.GetVolume)
                       Assert.True(frm.btnDecreaseVolume.Enabled)
                       Assert.False(frm.btnIncreaseVolume.Enabled)
                       frm.Dispose()
                       ' The training form is disposed before the index window, so the music
                       ' player that the index window set up outlives the training form.
                       frmIndex.Dispose()
                   End Sub)
    End Sub
End Class
