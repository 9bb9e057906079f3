Imports System.IO
Imports JetKTVConfig

''' <summary>
''' The song-library tab on a database with four songs by three singers, and juyin and stroke rows
''' for the characters 晴 and 天.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    Private ReadOnly work As New Workspace()
    Private ReadOnly form As Form1

    Public Sub New()
        Workspace.MakeDatabase(Path.Combine(work.Folder, "song.mdb"), "song.sql",
            "INSERT INTO Tbl_Singer (Singer_Name, Singer_Sex) VALUES ('Jay', 1), ('Faye', 0), ('Band', 2)",
            "INSERT INTO Tbl_Song (Song_ID, Song_Title, Song_Singer, Song_SingerList, Song_Word, Song_Type, Song_Channel, Song_Path, Song_FileName, Song_CreateDate) VALUES " &
            "(1, '晴天', 1, 'Jay', 2, 1, 1, '" & work.Folder & "', 'song.mdb', '2024-01-01'), " &
            "(2, '紅豆', 2, 'Faye', 2, 3, 2, '" & work.Folder & "', 'missing.mp4', '2024-02-01'), " &
            "(3, 'Let It Go', 3, 'Band', 3, 5, 3, 'Youtube', 'abcdefghijk', '2024-03-01'), " &
            "(4, '一二三四五', 1, 'Jay', 5, 1, 1, '', '', '2024-04-01')")
        Workspace.MakeDatabase(Path.Combine(work.Folder, "juyin.mdb"), "juyin.sql",
            "INSERT INTO Tbl_Spell VALUES ('晴', 'ㄑㄧㄥˊ'), ('天', 'ㄊㄧㄢ')",
            "INSERT INTO Tbl_Stroke VALUES ('晴', 12), ('天', 4)")
        form = Workspace.ShowConfig()
        form.TabControl1.SelectedTab = form.tabSongEdit
    End Sub

    ''' <summary>
    ''' Closing the form also closes both database connections, as CloseClosesBothDatabases checks.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Close()
    End Sub

    ''' <summary>
    ''' The first column is Song_ID for library rows and "待編" for staged rows.
    ''' </summary>
    Private Function Listed() As String
        Return String.Join(",", form.dbView.Items.Cast(Of ListViewItem).Select(Function(row) row.Text))
    End Function

    ''' <summary>
    ''' Every filter not passed is reset to its default, so a filter from one call never carries
    ''' into the next. "全部" and a limit of 300 list everything.
    ''' </summary>
    Private Sub List(Optional type As String = "全部", Optional sex As String = "全部", Optional words As String = "全部", Optional search As String = "", Optional top As String = "300")
        form.cmbTypeSQL.Text = type
        form.cmbSexSQL.Text = sex
        form.cmbWordSQL.Text = words
        form.txtSearch.Text = search
        form.cmbTop.Text = top
        form.btnNewSong.PerformClick()
    End Sub

    ''' <summary>
    ''' DoEvents lets pending messages run, so the selection handler has filled the edit controls
    ''' before the asserts read them.
    ''' </summary>
    Private Sub Open(id As String)
        form.dbView.Items.Cast(Of ListViewItem).First(Function(row) row.Text = id).Selected = True
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Column 5 is the title. Staged("") finds the dropped file whose name had no title part.
    ''' </summary>
    Private Function Staged(title As String) As ListViewItem
        Return form.dbView.Items.Cast(Of ListViewItem).First(Function(row) row.SubItems(5).Text = title)
    End Function

    ''' <summary>
    ''' Raising OnDragDrop directly runs the drop handler without a real drag. The paths may mix
    ''' folders and single files.
    ''' </summary>
    Private Sub Drop(ParamArray paths() As String)
        Dim data As New DataObject(DataFormats.FileDrop, paths)
        Workspace.Raise(form.dragArea, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    <Fact>
    Public Sub BrowseFiltersNewestFirst()
        ' Newest first means descending Song_CreateDate, so the order is 4,3,2,1. The cells of a
        ' row are ID, type, word count, sex, singer and title.
        List()
        Assert.Equal("4,3,2,1", Listed())
        Assert.Equal("共顯示 4 首歌曲", form.labShow.Text)
        Assert.Equal({"4", "國語", "5", "男", "Jay", "一二三四五"}, form.dbView.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))
        ' Only song 2 has Song_Type 3, so 粵語 shows that type. 國語 is type 1, as songs 1 and 4 show.
        List(type:="粵語")
        Assert.Equal("2", Listed())
        List(sex:="團體")
        Assert.Equal("3", Listed())
        List(sex:="男", type:="國語", words:="5字部")
        Assert.Equal("4", Listed())
        ' Songs 1 and 2 have Song_Word 2, song 3 has 3 and song 4 has 5, so "1-2字部" keeps 2 and 1.
        List(words:="1-2字部")
        Assert.Equal("2,1", Listed())
        ' The lower-case "jay" still finds Jay's songs 4 and 1, so the search ignores case. "go"
        ' matches only the title "Let It Go".
        List(search:="jay")
        Assert.Equal("4,1", Listed())
        List(search:="go")
        Assert.Equal("3", Listed())
        List(top:="2")
        Assert.Equal("4,3", Listed())
    End Sub

    <Fact>
    Public Sub OpenSongShowsWhetherItsFileIsThere()
        List()
        ' Song 1's file is song.mdb in the workspace folder, so the check is green. Song 2's
        ' missing.mp4 turns it red. Song 3's path, Youtube, gives the cloud-song text instead.
        ' Channel 1 shows as 左伴右唱 and channel 3 as 立體聲.
        Open("1")
        Assert.Equal("晴天", form.txtTitle.Text)
        Assert.Equal("國語", form.cmbType.Text)
        Assert.Equal("男性", form.cmbSex.Text)
        Assert.Equal("左伴右唱", form.cmbChannel.Text)
        Assert.Equal(Color.Green, form.labCheckFile.ForeColor)
        Assert.False(form.btnSave.Enabled)
        Open("2")
        Assert.Equal("粵語", form.cmbType.Text)
        Assert.Equal(Color.Red, form.labCheckFile.ForeColor)
        Open("3")
        Assert.Equal("立體聲", form.cmbChannel.Text)
        Assert.Equal("雲端歌曲(URL)。", form.labCheckFile.Text)
    End Sub

    <Fact>
    Public Sub SaveEditAddsOrFindsTheSinger()
        List()
        Open("2")
        ' Changing fields enables btnSave, which was disabled right after opening. After the save,
        ' the "&" in the singer list is stored as "、". The first name, New, is a new singer, so it
        ' becomes singer 4. Channel index 2 is stored as 3. Song_Juyin takes the first juyin
        ' letter of each title character (ㄑ, ㄊ). Song_Stroke is 12, the stroke count of the first
        ' character. The Latin name New has no spell rows, so its juyin is empty and its stroke is
        ' 0.
        form.txtTitle.Text = "晴天"
        form.txtSingerList.Text = "New&Faye"
        form.cmbChannel.SelectedIndex = 2
        Assert.True(form.btnSave.Enabled)
        form.btnSave.PerformClick()
        Assert.Equal("更新成功", form.labStatus.Text)
        Assert.Equal({"晴天|4|New、Faye|3|ㄑㄊ|12"}, work.Query("SELECT Song_Title || '|' || Song_Singer || '|' || Song_SingerList || '|' || Song_Channel || '|' || Song_Juyin || '|' || Song_Stroke FROM Tbl_Song WHERE Song_ID = 2"))
        Assert.Equal({"New|0||0"}, work.Query("SELECT Singer_Name || '|' || Singer_Sex || '|' || Singer_Juyin || '|' || Singer_Stroke FROM Tbl_Singer WHERE Singer_ID = 4"))

        ' An existing singer is reused, so no fifth row appears. The save still writes the form's
        ' sex, 女 or 0, onto Jay's row, which had been 1.
        form.txtSingerList.Text = "Jay"
        form.btnSave.PerformClick()
        Assert.Equal({"1"}, work.Query("SELECT Song_Singer FROM Tbl_Song WHERE Song_ID = 2"))
        Assert.Equal({"0"}, work.Query("SELECT Singer_Sex FROM Tbl_Singer WHERE Singer_ID = 1"))
        Assert.Equal({"4"}, work.Query("SELECT COUNT(*) FROM Tbl_Singer"))
    End Sub

    <Fact>
    Public Sub DeleteSongAfterYes()
        List()
        Open("4")
        ' The confirmation answered No leaves all four songs. Only Yes deletes the song and
        ' relists without it.
        Workspace.AnswerNextDialog(DialogResult.No)
        form.btnDelete.PerformClick()
        Assert.Equal({"4"}, work.Query("SELECT COUNT(*) FROM Tbl_Song"))
        Workspace.AnswerNextDialog(DialogResult.Yes)
        form.btnDelete.PerformClick()
        Assert.Equal("已成功刪除歌曲。", form.labStatus.Text)
        Assert.Equal("3,2,1", Listed())
        Assert.Empty(work.Query("SELECT Song_ID FROM Tbl_Song WHERE Song_ID = 4"))
    End Sub

    <Fact>
    Public Sub WordCountOfTheTitle()
        ' The words are Let, It, Go, 你 and 好. The bracketed "(MV)" is not counted.
        form.txtTitle.Text = "Let It Go 你好 (MV)"
        form.btnWordCalc.PerformClick()
        Assert.Equal("5", form.txtWord.Text)
    End Sub

    <Fact>
    Public Sub PickSongFile()
        Dim file As String = Path.Combine(work.Folder, "a.mp4")
        IO.File.WriteAllText(file, "")
        ' The preloaded answer stands in for the open-file dialog. The chosen path is split into
        ' folder and file name. The empty file exists, so the check turns green.
        Workspace.AnswerNextDialog(DialogResult.OK, file)
        form.btnBrowse.PerformClick()
        Assert.Equal(work.Folder, form.txtPath.Text)
        Assert.Equal("a.mp4", form.txtFilename.Text)
        Assert.Equal(Color.Green, form.labCheckFile.ForeColor)
    End Sub

    <Fact>
    Public Sub PasteVideoLink()
        ' The trailing "&t=1" is dropped, leaving the 11-character video id.
        Clipboard.SetText("https://www.youtube.com/watch?v=abcdefghijk&t=1")
        form.btnURL.PerformClick()
        Assert.Equal("Youtube", form.txtPath.Text)
        Assert.Equal("abcdefghijk", form.txtFilename.Text)
        Clipboard.SetText("https://www.bilibili.com/video/BV1xx411c7mD/")
        form.btnURL.PerformClick()
        Assert.Equal("Bilibili", form.txtPath.Text)
        Assert.Equal("BV1xx411c7mD", form.txtFilename.Text)
        ' An unknown site or plain text brings up a message, answered OK, and leaves the previous
        ' Bilibili values unchanged.
        For Each bad As String In {"https://example.com/watch?v=1", "no link here"}
            Clipboard.SetText(bad)
            Workspace.AnswerNextDialog(DialogResult.OK)
            form.btnURL.PerformClick()
            Assert.Equal("Bilibili", form.txtPath.Text)
        Next
    End Sub

    ''' <summary>
    ''' Drops a folder holding two complete names, a name without a title, a text file and a name
    ''' with no extension, a file whose name has one part and one ending in ".mp".
    ''' </summary>
    Private Sub DropNewSongs()
        Dim folder As String = Path.Combine(work.Folder, "new")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        ' The names resolve as follows. 晴天 splits on "_", and 天(MV) splits on "-" with an
        ' upper-case extension. The file in sub has only three parts. notes.txt, the name with no
        ' extension, single.mp4 and the ".mp" file all fail. That makes 3 staged and 4 failed. The
        ' ".." entries land in the workspace folder and are dropped one by one.
        For Each name As String In {"國語_男_Jay_晴天.mp4", "台語-女-Newcomer-天(MV).MKV", "notes.txt", "國語_女_Faye_紅豆", Path.Combine("sub", "英語_團_Band.avi"), Path.Combine("..", "single.mp4"), Path.Combine("..", "國語_女_Faye_紅豆.mp")}
            File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Drop(folder, Path.Combine(work.Folder, "single.mp4"), Path.Combine(work.Folder, "國語_女_Faye_紅豆.mp"))
    End Sub

    <Fact>
    Public Sub DropStagesSongsSplitByTheFieldOrder()
        DropNewSongs()
        Assert.Equal("辨識結果：成功 3 首歌曲，失敗 4 首歌曲。", form.labStatus.Text)
        Assert.Equal("加歌區：3 首歌曲", form.labShow.Text)
        ' A staged row shows 待編 in place of an ID. Its word count, 2, comes from the title 晴天.
        Assert.Equal({"待編", "國語", "2", "男", "Jay", "晴天"}, Staged("晴天").SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text))
        Assert.Equal("Newcomer", Staged("天(MV)").SubItems(4).Text)
        ' Only the row with no title is shown in red.
        Assert.Equal(Color.Red, Staged("").ForeColor)
        Assert.NotEqual(Color.Red, Staged("晴天").ForeColor)
        Assert.True(form.btnAddtoDB.Enabled)

        Dim many As String = Path.Combine(work.Folder, "many")
        Directory.CreateDirectory(many)
        ' With 2001 files in one folder, every one is staged, and none is dropped past 2000.
        For i As Integer = 1 To 2001
            File.WriteAllText(Path.Combine(many, "國語_男_Jay_" & i & ".mp4"), "")
        Next
        Drop(many)
        Assert.Equal("加歌區：2001 首歌曲", form.labShow.Text)
    End Sub

    <Fact>
    Public Sub EditStagedSongAndStoreItBack()
        DropNewSongs()
        Staged("").Selected = True
        Application.DoEvents()
        ' Selecting a staged row fills the form from the parts of its file name. btnSave then
        ' writes back to the staging list instead of the database.
        Assert.Equal("英語", form.cmbType.Text)
        Assert.Equal("團體", form.cmbSex.Text)
        Assert.Equal("更新回加歌區", form.btnSave.Text)
        form.txtTitle.Text = "Let It Go"
        form.btnWordCalc.PerformClick()
        form.btnSave.PerformClick()
        Dim row = Staged("Let It Go")
        ' With a title and a word count of 3, the row is no longer red.
        Assert.Equal("3", row.SubItems(2).Text)
        Assert.NotEqual(Color.Red, row.ForeColor)
    End Sub

    <Fact>
    Public Sub RemoveStagedSong()
        DropNewSongs()
        Staged("晴天").Selected = True
        Application.DoEvents()
        Workspace.AnswerNextDialog(DialogResult.Yes)
        form.btnDelete.PerformClick()
        Assert.Equal("已成功移除歌曲。", form.labStatus.Text)
        Assert.Equal("加歌區：2 首歌曲", form.labShow.Text)
        ' After the first row is removed, each later row must still open its own data, not that of
        ' the row that used to follow it.
        Assert.Equal(2, form.dbView.Items.Count)
        ' The rows after it still open their own staged song.
        Staged("天(MV)").Selected = True
        Application.DoEvents()
        Assert.Equal("天(MV)", form.txtTitle.Text)
    End Sub

    <Fact>
    Public Sub AddStagedSongsToTheLibrary()
        DropNewSongs()
        Workspace.AnswerNextDialog(DialogResult.OK)
        ' While the titleless song is staged, the add writes nothing, and the count stays at 4.
        form.btnAddtoDB.PerformClick()
        Assert.Equal({"4"}, work.Query("SELECT COUNT(*) FROM Tbl_Song"))

        Staged("").Selected = True
        Application.DoEvents()
        form.txtTitle.Text = "Let It Go"
        form.btnWordCalc.PerformClick()
        form.cmbChannel.SelectedIndex = 1
        form.btnSave.PerformClick()
        Workspace.AnswerNextDialog(DialogResult.OK)
        form.btnAddtoDB.PerformClick()
        ' Once the title is fixed, all 3 songs go in and the staging list empties. Newcomer
        ' becomes singer 4 with sex 0, taken from 女 in the file name. "Let It Go" has no spell
        ' rows, so its juyin is empty and its stroke is 0. "天(MV)" counts as one word.
        Assert.Equal("加入 3 首歌成功", form.labStatus.Text)
        Assert.Empty(form.dbView.Items)
        Dim added = work.Query("SELECT Song_Title || '|' || Song_Singer || '|' || Song_SingerList || '|' || Song_Type || '|' || Song_Channel || '|' || Song_Word || '|' || Song_Juyin || '|' || Song_Stroke FROM Tbl_Song WHERE Song_ID > 4 ORDER BY Song_Title")
        Assert.Equal({"Let It Go|3|Band|5|2|3||0", "天(MV)|4|Newcomer|2|3|1|ㄊ|4", "晴天|1|Jay|1|1|2|ㄑㄊ|12"}, added)
        Assert.Equal({"Newcomer|0"}, work.Query("SELECT Singer_Name || '|' || Singer_Sex FROM Tbl_Singer WHERE Singer_ID = 4"))
    End Sub

    <Fact>
    Public Sub WordsAreLetterRunsAndIdeographs()
        ' Digits are not words, and an accented letter stays in its run. "Rock(MV)Roll" counts as
        ' 1, because dropping the bracket joins Rock and Roll into one run.
        Assert.Equal(0, Main.CountTextWords(""))
        Assert.Equal(2, Main.CountTextWords("晴天 2002"))
        Assert.Equal(1, Main.CountTextWords("Café"))
        Assert.Equal(1, Main.CountTextWords("Rock(MV)Roll"))
        Assert.Equal(3, Main.CountTextWords("  We are 你 "))
    End Sub

    <Fact>
    Public Sub VideoLinksGiveTheirSourceAndId()
        Dim source As String = "", id As String = ""
        ' youtu.be, shorts, bilibili av ids and both Facebook forms are all recognised. Spaces
        ' around a link are trimmed.
        For Each link In {({"https://youtu.be/abcdefghijk", "Youtube", "abcdefghijk"}),
                          ({"https://youtube.com/shorts/abcdefghij_", "Youtube", "abcdefghij_"}),
                          ({"https://www.bilibili.com/video/av170001", "Bilibili", "av170001"}),
                          ({" https://www.facebook.com/watch/?v=123456 ", "Facebook", "123456"}),
                          ({"https://www.facebook.com/page/videos/98765/", "Facebook", "98765"})}
            Assert.True(Main.ParseVideoUrl(link(0), source, id))
            Assert.Equal(link(1), source)
            Assert.Equal(link(2), id)
        Next
        ' A five-character id fails, and both outputs are cleared to "".
        Assert.False(Main.ParseVideoUrl("https://youtube.com/watch?v=short", source, id))
        Assert.Equal("", source & id)
    End Sub

    <Fact>
    Public Sub JuyinStrokeAndSingerLookups()
        ' X has no spell row and is skipped. getStroke gives 12, the first character's count, not
        ' the sum of 16. getSingerID ignores case, so "faye" is 2. For an existing singer it
        ' rewrites the sex, so Band goes from 2 to 1. A new name gets the next ID, the juyin of
        ' each character and the stroke count of its first character, 天 = 4.
        Assert.Equal("ㄑㄊ", form.getJuyin("晴X天"))
        Assert.Equal(12, form.getStroke("晴天"))
        Assert.Equal(0, form.getStroke("X"))
        Assert.Equal(2L, form.getSingerID("faye", 0))
        Assert.Equal(3L, form.getSingerID("Band", 1))
        Assert.Equal({"1"}, work.Query("SELECT Singer_Sex FROM Tbl_Singer WHERE Singer_ID = 3"))
        Assert.Equal(4L, form.getSingerID("天晴", 2))
        Assert.Equal({"天晴|2|ㄊㄑ|4"}, work.Query("SELECT Singer_Name || '|' || Singer_Sex || '|' || Singer_Juyin || '|' || Singer_Stroke FROM Tbl_Singer WHERE Singer_ID = 4"))
    End Sub
End Class
