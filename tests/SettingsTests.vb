Imports System.IO
Imports JetKTVConfig

''' <summary>
''' Each test makes its own Workspace, so config.ini starts absent in a fresh current directory; the
''' assembly's disabled parallelization keeps tests from racing on that directory and on shared
''' fields.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub EverySettingIsSavedAndShownAfterARestart()
        Dim work As New Workspace()
        Dim form = Workspace.ShowConfig()
        ' The saved play screen 1 is not on this one-screen display, so none is shown and 更新 keeps it.
        form.chkTopMost.Checked = True
        form.btnUpdate.PerformClick()
        ' Saving a change elsewhere still writes the unlisted screen index back as 1.
        Assert.Contains("PlayScreen=1", work.Ini())
        form.cmbMainScreen.SelectedIndex = 0
        form.cmbPlayScreen.SelectedIndex = 0
        form.chkMixMode.Checked = True
        form.chkFixSinger.Checked = True
        form.cmbMixRatio.Text = "0.5"
        form.cmbZoomMode.SelectedIndex = 0
        form.chkRecordRestart.Checked = False
        form.cmbRecordType.Text = "wav"
        form.cmbLoadingLimit.Text = "25"
        form.txtZoomRatio.Text = "0.5"
        form.txtZoomAdjValue.Text = "-0.01"
        form.cmbSoundVolume.Text = "0.4"
        ' Index 2 of the render list reads back as "opengl" after a restart.
        form.cmbVideoRender.SelectedIndex = 2
        form.cmbDriveList.SelectedIndex = 1
        ' The drive list depends on the machine, so the chosen entry's text is captured for the
        ' later comparison.
        Dim drive As String = form.cmbDriveList.Text
        form.cmbLogo.SelectedIndex = 1
        form.chkDeInterlace.Checked = True
        form.chkRemoter.Checked = True
        ' Update becomes enabled once a value has changed since loading; after a fresh load it is
        ' disabled again.
        Assert.True(form.btnUpdate.Enabled)
        form.btnUpdate.PerformClick()
        Assert.Equal("設定已儲存。", form.labStatus.Text)
        form.Close()

        ' A new settings window reads config.ini back, so every value checked here has made the
        ' round trip through the file.
        form = Workspace.ShowConfig()
        Try
            Assert.Equal(0, form.cmbPlayScreen.SelectedIndex)
            Assert.True(form.chkTopMost.Checked)
            Assert.True(form.chkMixMode.Checked)
            Assert.True(form.chkFixSinger.Checked)
            Assert.Equal("0.5", form.cmbMixRatio.Text)
            Assert.Equal(0, form.cmbZoomMode.SelectedIndex)
            Assert.False(form.chkRecordRestart.Checked)
            Assert.Equal("wav", form.cmbRecordType.Text)
            Assert.Equal("25", form.cmbLoadingLimit.Text)
            Assert.Equal("0.5", form.txtZoomRatio.Text)
            Assert.Equal("-0.01", form.txtZoomAdjValue.Text)
            Assert.Equal("0.4", form.cmbSoundVolume.Text)
            Assert.Equal("opengl", form.cmbVideoRender.Text)
            Assert.Equal(drive, form.cmbDriveList.Text)
            Assert.Equal(1, form.cmbLogo.SelectedIndex)
            Assert.True(form.chkDeInterlace.Checked)
            Assert.True(form.chkRemoter.Checked)
            Assert.False(form.btnUpdate.Enabled)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ChosenSongDatabaseFolderIsOpenedListedAndSaved()
        Dim work As New Workspace()
        Dim other As String = Path.Combine(work.Folder, "other")
        Directory.CreateDirectory(other)
        ' The extra rows give the other database exactly one song, ID 7, whose singer exists.
        Workspace.MakeDatabase(Path.Combine(other, "song.mdb"), "song.sql",
            "INSERT INTO Tbl_Singer (Singer_Name, Singer_Sex) VALUES ('Other Singer', 1)",
            "INSERT INTO Tbl_Song (Song_ID, Song_Title, Song_Singer, Song_SingerList, Song_Word, Song_Type, Song_Channel) VALUES (7, 'Other Song', 1, 'Other Singer', 2, 5, 1)")
        Dim form = Workspace.ShowConfig()
        Try
            form.cmbPlayScreen.SelectedIndex = 0
            form.folder.SelectedPath = Path.Combine(work.Folder, "missing")
            ' The answer is queued before the click because the click blocks inside the modal
            ' folder dialog until the timer accepts it.
            Workspace.AnswerNextDialog(DialogResult.OK)
            form.btnSongDBFolder.PerformClick()
            ' A folder with no song.mdb is marked red; one that has it is marked green and enables
            ' Update.
            Assert.Equal(Color.Red, form.labCheckSongDB.ForeColor)

            form.folder.SelectedPath = other
            Workspace.AnswerNextDialog(DialogResult.OK)
            form.btnSongDBFolder.PerformClick()
            Assert.Equal(Color.Green, form.labCheckSongDB.ForeColor)
            Assert.True(form.btnUpdate.Enabled)
            form.btnUpdate.PerformClick()
            ' The saved folder gets one trailing backslash appended.
            Assert.Contains("songDB=" & other & "\", work.Ini())

            form.TabControl1.SelectedTab = form.tabSongEdit
            form.btnNewSong.PerformClick()
            ' Listing new songs reads from the newly chosen database, so there is a single row
            ' whose sixth column is that song's title.
            Assert.Equal("Other Song", Assert.Single(form.dbView.Items.Cast(Of ListViewItem)).SubItems(5).Text)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecordFolderIsSavedWithOneBackslashAndShownWithout()
        Dim work As New Workspace()
        Dim form = Workspace.ShowConfig()
        form.cmbPlayScreen.SelectedIndex = 0
        form.folder.SelectedPath = work.Folder
        Workspace.AnswerNextDialog(DialogResult.OK)
        form.btnRecordFolder.PerformClick()
        Assert.Equal(work.Folder, form.txtRecordPath.Text)
        ' VB has no string escapes, so this appends two backslash characters.
        form.txtRecordPath.Text &= "\\"
        form.btnUpdate.PerformClick()
        ' The trailing vbLf requires the saved value to end in exactly one backslash directly
        ' before a line feed, while the text box shows the path with none.
        Assert.Contains("recordPath=" & work.Folder & "\" & vbLf, work.Ini())
        Assert.Equal(work.Folder, form.txtRecordPath.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub FieldOrderAndDefaultChannelAreKeptAfterARestart()
        Dim work As New Workspace()
        Dim form = Workspace.ShowConfig()
        form.FieldComboOne.Text = "歌手"
        form.FieldComboTwo.Text = "曲名"
        form.FieldComboThree.Text = "語系"
        form.FieldComboFour.Text = "(忽略)"
        form.cmbDefaultChannel.Text = "立體聲"
        ' Closing the window without pressing Update still saves the field order and the default
        ' channel.
        form.Close()
        Assert.Contains("field_01=歌手", work.Ini())

        form = Workspace.ShowConfig()
        Assert.Equal("歌手", form.FieldComboOne.Text)
        Assert.Equal("曲名", form.FieldComboTwo.Text)
        Assert.Equal("語系", form.FieldComboThree.Text)
        Assert.Equal("(忽略)", form.FieldComboFour.Text)
        Assert.Equal("立體聲", form.cmbDefaultChannel.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub Utf8IniKeysAndSectionsAreMatchedAndKept()
        Dim work As New Workspace()
        Dim file As String = Path.Combine(work.Folder, "t.ini")
        ' A missing file yields the given default.
        Assert.Equal("none", Main.ReadUtf8Ini(file, "A", "k", "none"))
        Main.WriteUtf8Ini(file, "A", "k", "一")
        Main.WriteUtf8Ini(file, "B", "k", "二")
        ' Section and key names match regardless of case, so this overwrites A/k, and the value
        ' may itself contain "=".
        Main.WriteUtf8Ini(file, "a", "K", "三=3")
        Main.WriteUtf8Ini(file, "A", "new", "四")
        Assert.Equal("三=3", Main.ReadUtf8Ini(file, "A", "k"))
        Assert.Equal("四", Main.ReadUtf8Ini(file, "a", "NEW"))
        Assert.Equal("二", Main.ReadUtf8Ini(file, "B", "k"))
        ' A key that is absent from an existing section reads as an empty string.
        Assert.Equal("", Main.ReadUtf8Ini(file, "B", "new"))
    End Sub

    <Fact>
    Public Sub ProfileValuesGetTheirDefaultsWrittenBack()
        Dim work As New Workspace()
        ' The file is written to the current directory, with spaces around "=" and section and key
        ' names in another case than the lookups use.
        File.WriteAllText("config.ini", "[Settings]" & vbCrLf & "MixRatio = 0.5" & vbCrLf & "RecordType=FLAC" & vbCrLf & "[Other]" & vbCrLf & "x=1" & vbCrLf)
        Assert.Equal(0.5D, Main.readIniValue("settings", "mixratio", 0.3D))
        ' Missing keys return the given default and have it written back as key=value lines.
        Assert.Equal(7D, Main.readIniValue("Settings", "missing", 7D))
        Assert.Equal("fallback", Main.readIniString("Settings", "text", "fallback"))
        Main.StartAPP()
        ' After StartAPP, the FLAC entry leaves recordType as "mp3".
        Assert.Equal("mp3", Main.recordType)
        Dim lines As String() = File.ReadAllLines("config.ini")
        Assert.Contains("missing=7", lines)
        Assert.Contains("text=fallback", lines)
        ' The unrelated [Other] section survives the write-backs.
        Assert.Contains("x=1", lines)
    End Sub
End Class
