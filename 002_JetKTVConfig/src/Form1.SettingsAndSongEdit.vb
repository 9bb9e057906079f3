' Backs the settings page and the song editor of this form. getIniData copies the loaded setting
' fields into the controls while isINIFilling keeps INIEdit from enabling btnUpdate.
' btnUpdate_Click writes the controls back with writeIni, then runs StartAPP and getIniData again.
' btnNewSong_Click fills dbView from a filtered query on qty_SongNew. Selecting a row loads it
' into the editor through getData, or through getNewData for staged addSong entries when
' nowInAddMode is set, and btnSave_Click sends the edit to saveData (a Tbl_Song UPDATE) or
' storeBack (back to addSong and the list). The isFilling/isEdit flags gate the Save button, and
' every query shares conn.
Imports System.Data.OleDb
Imports System.Runtime
Imports System.ComponentModel
Imports System.Web

Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Copies the setting fields into the controls. isINIFilling stays True throughout so the
    ''' change events wired to INIEdit do not enable btnUpdate, and both flags are cleared at the
    ''' end so later user edits count.
    ''' </summary>
    Sub getIniData()
        isINIFilling = True
        ' The stored value is a string, and only the exact text "True" checks the box;
        ' btnUpdate_Click writes Me.TopMost.ToString, which produces that text.
        chkTopMost.Checked = topmostSetting = "True"
        chkMixMode.Checked = mixMode
        chkFixSinger.Checked = fixSingerMode
        cmbMixRatio.Text = mixRatio.ToString("0.0")
        ' zoomModeStd is 1-based and the combo index 0-based, so zoomModeStd 2 selects the second
        ' item. btnUpdate_Click reads it back from the first character of the item text.
        cmbZoomMode.SelectedIndex = zoomModeStd - 1

        ' Stored paths end with a backslash (btnUpdate_Click appends one), and it is trimmed here
        ' only for display.
        txtRecordPath.Text = recordPath.TrimEnd("\")
        cmbRecordType.Text = recordType
        chkRecordRestart.Checked = recordRestart


        cmbLoadingLimit.Text = loadingLimit.ToString("0")

        txtZoomRatio.Text = zoomRatio
        txtZoomAdjValue.Text = zoomAdjValue
        cmbSoundVolume.Text = soundVolume.ToString("0.0")
        cmbVideoRender.Text = videoRender

        ' The list is rebuilt on every call so repeated reloads do not duplicate entries.
        cmbDriveList.Items.Clear()
        cmbDriveList.Items.Add("{appDrive}")
        Dim drives() As IO.DriveInfo = IO.DriveInfo.GetDrives()
        For Each drv As IO.DriveInfo In drives
            If drv.IsReady Then
                ' Each ready drive is added by letter only, e.g. "D:\" becomes "D"; drives that
                ' are not ready, such as an empty optical drive, are skipped.
                cmbDriveList.Items.Add(drv.Name.Replace(":\", ""))
            End If
        Next

        cmbDriveList.Text = songFixPath
        txtSongDB.Text = songDBPath

        ' btnUpdate_Click sets logoAtRight by comparing the combo text with "右上方", so the item
        ' order here must put that text at index 0.
        If logoAtRight = True Then
            cmbLogo.SelectedIndex = 0
        Else
            cmbLogo.SelectedIndex = 1
        End If
        chkDeInterlace.Checked = deInterlace
        chkRemoter.Checked = remoter

        FieldComboOne.Text = LanguageColumn
        FieldComboTwo.Text = GenderColumn
        FieldComboThree.Text = SingerColumn
        FieldComboFour.Text = SongNameColumn
        cmbDefaultChannel.Text = defaultChannel



        ' Cleared last, after all control assignments have fired their change events.
        isINIFilling = False
        isINIEdit = False
    End Sub

    ''' <summary>
    ''' EDIT edits a library song and NEWSONG edits a staged song; the colours tell the two apart.
    ''' Any other value leaves the editor unchanged.
    ''' </summary>
    Sub setEditMode(Mode As Integer)
        If Mode = EDIT Then
            grpEditor.Text = "歌曲資訊編輯"
            grpEditor.BackColor = Color.FromArgb(255, 234, 212)
            dbView.BackColor = Color.FromArgb(255, 234, 212)
            btnSave.Text = "更新歌庫資訊"
            btnDelete.Text = "刪除歌曲"
        ElseIf Mode = NEWSONG Then
            grpEditor.Text = "新增歌曲編輯"
            grpEditor.BackColor = Color.FromArgb(222, 255, 222)
            dbView.BackColor = Color.FromArgb(222, 255, 222)
            btnSave.Text = "更新回加歌區"
            btnDelete.Text = "從加歌區刪除"
        End If
    End Sub

    ''' <summary>
    ''' Greys out the add, save and delete buttons, applies the mode colours and rebuilds dbView.
    ''' Clear removes columns as well as items, so the six columns are re-added each time, in the
    ''' order that btnNewSong_Click and storeBack fill the sub-items.
    ''' </summary>
    Sub initInterface(Optional Mode As Integer = EDIT)
        setBtnAddtoDB(False)

        setBtnSave(False)
        setBtnDelete(False)


        setEditMode(Mode)

        With dbView
            .Clear()
            .View = View.Details
            .Columns.Add("曲號", 62, HorizontalAlignment.Center)
            .Columns.Add("語系", 50, HorizontalAlignment.Center)
            .Columns.Add("字部", 47, HorizontalAlignment.Center)
            .Columns.Add("性別", 47, HorizontalAlignment.Center)
            .Columns.Add("歌手", 120, HorizontalAlignment.Left)
            .Columns.Add("曲名", 198, HorizontalAlignment.Left)
            .FullRowSelect = True
            .GridLines = True
        End With
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tabSound.Enabled = False

        ' Raised before StartAPP and the screen combo fill, so their change events do not enable
        ' btnUpdate; getIniData clears it at the end of this method.
        isINIFilling = True
        StartAPP()
        Dim screens As Screen() = Screen.AllScreens

        For i As Integer = 0 To screens.Length - 1
            Dim screen As Screen = screens(i)
            Dim strPrimary As String = ""
            If screen.Primary Then
                strPrimary = " (主螢幕)"
            End If

            ' Each item starts with the 0-based screen index, e.g. "1. 螢幕#2: 1920x1080", and
            ' btnUpdate_Click parses that first character back into mainScreen and playScreen.
            Dim strScreenInfo As String = String.Format("{0}. 螢幕#{1}: {2}x{3}", i, i + 1, screen.Bounds.Width, screen.Bounds.Height)
            If strPrimary <> "" Then
                strScreenInfo &= strPrimary
            End If
            cmbMainScreen.Items.Add(strScreenInfo)
            cmbPlayScreen.Items.Add(strScreenInfo)
            ' If the saved index is beyond the connected screens, nothing is selected, and
            ' btnUpdate_Click then keeps the saved value.
            If i = mainScreen Then
                cmbMainScreen.SelectedIndex = i
            End If
            If i = playScreen Then
                cmbPlayScreen.SelectedIndex = i
            End If
        Next

        Me.Text = "JetKTV 2025 設定 ver." & My.Application.Info.Version.ToString

        ' The three filters start at their first item, which has no matching Case in
        ' btnNewSong_Click and so adds no condition.
        cmbSexSQL.SelectedIndex = 0
        cmbWordSQL.SelectedIndex = 0
        cmbTypeSQL.SelectedIndex = 0

        ' Runs after the screen combos are filled because it ends the isINIFilling period.
        getIniData()
        initInterface()

    End Sub

    Private Sub btnSongDBFolder_Click(sender As Object, e As EventArgs) Handles btnSongDBFolder.Click
        If folder.ShowDialog() = DialogResult.OK Then
            ' Setting the text raises txtSongDB_TextChanged, which checks for the database file
            ' and reopens the connection.
            txtSongDB.Text = folder.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Lists library songs from qty_SongNew, newest CreateDate first, filtered by the sex,
    ''' word-count and language combos and the search box. A combo text with no matching Case adds
    ''' no condition.
    ''' </summary>
    Private Sub btnNewSong_Click(sender As Object, e As EventArgs) Handles btnNewSong.Click
        Dim sexSQL As String = ""
        Dim langSQL As String = ""
        Dim wordSQL As String = ""
        Dim strAdd As String


        clearEditArea()
        initInterface()

        Select Case cmbSexSQL.Text
            Case "女"
                sexSQL = " sex = 0 "
            Case "男"
                sexSQL = " sex = 1"
            Case "團體"
                sexSQL = " sex = 2"
        End Select
        Select Case cmbTypeSQL.Text
            Case "國語"
                langSQL = " TypeID = 1 "
            Case "台語"
                langSQL = " TypeID = 2 "
            Case "粵語"
                langSQL = " TypeID = 3 "
            Case "客語"
                langSQL = " TypeID = 4 "
            Case "英語"
                langSQL = " TypeID = 5 "
            Case "日語"
                langSQL = " TypeID = 6 "
        End Select


        Select Case cmbWordSQL.Text
            Case "1-2字部"
                wordSQL = " Word <= 2 "
            Case "3字部"
                wordSQL = " Word = 3 "
            Case "4字部"
                wordSQL = " Word = 4 "
            Case "5字部"
                wordSQL = " Word = 5 "
            Case "6字部"
                wordSQL = " Word = 6 "
            Case "7字部"
                wordSQL = " Word = 7 "
            Case "8字部"
                wordSQL = " Word = 8 "
            Case "9字部以上"
                wordSQL = " Word >= 9 "
        End Select

        ' Conditions are joined with AND, e.g. 男 + 3字部 + a search gives " WHERE  sex = 1 AND  Word
        ' = 3  AND  (INSTR(Title,?)>0 OR INSTR(SingerList,?)>0) ".
        strAdd = ""
        If sexSQL <> "" Then
            strAdd = sexSQL
        End If
        If wordSQL <> "" Then
            If strAdd <> "" Then strAdd &= " AND "
            strAdd &= wordSQL
        End If

        If langSQL <> "" Then
            If strAdd <> "" Then strAdd &= " AND "
            strAdd &= langSQL
        End If

        If txtSearch.Text.Trim <> "" Then
            If strAdd <> "" Then strAdd &= " AND "
            strAdd &= " (INSTR(Title,?)>0 OR INSTR(SingerList,?)>0) "

        End If

        If strAdd <> "" Then strAdd = " WHERE " & strAdd

        Dim sql As String = String.Format("SELECT * FROM qty_SongNew {0} order by CreateDate Desc", strAdd)
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        ' OleDb parameters are positional, so the search text is bound twice, once for each ? in
        ' the order Title then SingerList.
        If txtSearch.Text.Trim <> "" Then
            cmd.Parameters.AddWithValue("?", txtSearch.Text)
            cmd.Parameters.AddWithValue("?", txtSearch.Text)
        End If

        Dim data As OleDbDataReader = cmd.ExecuteReader

        Dim i As Integer = 0
        ' A value of -1 means no limit; otherwise at most iTop rows are added.
        Dim iTop As Integer = CInt(cmbTop.Text)

        While data.Read And (iTop = -1 Or i < iTop)

            i += 1
            Dim item As New ListViewItem(data.Item("ID").ToString)
            ' The language title is read per row from tbl_type by TypeID, and full-width spaces
            ' are removed from it for the list.
            Dim cmd_type As OleDbCommand = New OleDbCommand(String.Format("Select * from tbl_type where type_id ={0}", data.Item("TypeID")), conn)
            Dim data_type As OleDbDataReader = cmd_type.ExecuteReader
            data_type.Read()
            item.SubItems.Add(data_type("Type_Title").ToString.Replace("　", ""))
            data_type.Close()
            item.SubItems.Add(data.Item("Word").ToString)
            ' The sex code maps 1 to 男 and 2 to 團, and every other value falls back to 女.
            Dim sex As String = "女"
            If data.Item("sex").ToString = "1" Then
                sex = "男"
            ElseIf data.Item("sex").ToString = "2" Then
                sex = "團"
            End If
            item.SubItems.Add(sex)
            item.SubItems.Add(data.Item("SingerList").ToString)
            item.SubItems.Add(data.Item("Title").ToString)
            dbView.Items.Add(item)
        End While
        data.Close()
        labShow.Text = String.Format("共顯示 {0} 首歌曲", dbView.Items.Count)
        ' Cleared so that selecting a row loads a library song through getData, not a staged
        ' entry.
        nowInAddMode = False

    End Sub

    Private Sub txtSongDB_TextChanged(sender As Object, e As EventArgs) Handles txtSongDB.TextChanged
        ' The file name song.mdb is appended after trimming trailing backslashes, so ".\" becomes
        ' ".\song.mdb" and "D:\db\" becomes "D:\db\song.mdb".
        songDB = txtSongDB.Text.TrimEnd("\") & "\song.mdb"
        If Not System.IO.File.Exists(songDB) Then
            labCheckSongDB.ForeColor = Color.Red
            labCheckSongDB.Text = "歌曲資料庫檔案不存在，請確認路徑是否正確。"
            ' When the file is missing, the current connection is left open and untouched.
            Exit Sub
        Else
            labCheckSongDB.ForeColor = Color.Green
            labCheckSongDB.Text = "已確認歌曲資料庫檔案存在。"
        End If

        ' Both open connections are closed before dbOpen opens them again.
        If isDBOpen Then
            conn.Close()
            juyinConn.Close()
            isDBOpen = False
            conn.Dispose()
        End If
        dbOpen()


    End Sub

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Closes the database when the form closes.
        dbClose()
    End Sub

    ''' <summary>
    ''' Loads staged entry addSong(id) into the editor in NEWSONG mode. id is 1-based and matches
    ''' list row id - 1. The ID box shows a placeholder because staged songs have no library number
    ''' yet.
    ''' </summary>
    Sub getNewData(id As Integer)
        Dim row As SongData = addSong(id)
        Dim arrSex As String() = {"女性", "男性", "團體"}

        setEditMode(NEWSONG)
        labNewID.Text = id.ToString
        txtID.Text = "待編"
        txtTitle.Text = row.Title
        ' The library separates singers with "、" and the editor shows "&"; btnAddtoDB converts the
        ' text back before writing.
        txtSingerList.Text = row.SingerList.Replace("、", "&")
        txtWord.Text = row.Word.ToString
        cmbType.Text = row.Lang
        txtFilename.Text = row.filename
        txtPath.Text = row.dir
        ' row.Sex indexes 0 to 2 into arrSex, and Channel is 1-based, so channel 2 selects combo
        ' index 1.
        cmbSex.Text = arrSex(row.Sex)
        cmbChannel.SelectedIndex = row.Channel - 1
        cmbChannel.Text = cmbChannel.Items(cmbChannel.SelectedIndex)
        ' InStr searches for the lowercased path inside the literal, so the song counts as a URL
        ' when the whole path is part of it (e.g. "youtube" or "url"). An empty path also returns
        ' a nonzero position, which gives the URL message.
        If InStr("youtube|bilibili|facebook|url", txtPath.Text.ToLower) = 0 Then
            If Not System.IO.File.Exists(txtPath.Text.TrimEnd("\") & "\" & txtFilename.Text) Then
                labCheckFile.ForeColor = Color.Red
                labCheckFile.Text = "歌曲檔案不存在，請確認是否正確。"
            Else
                labCheckFile.ForeColor = Color.Green
                labCheckFile.Text = "已確認歌曲檔案存在。"

            End If
        Else
            labCheckFile.ForeColor = Color.Blue
            labCheckFile.Text = "雲端歌曲(URL)。"
        End If

        ' Filling the controls above can raise DataChange and enable Save, so Save is reset
        ' afterwards and stays off until the user changes a field.
        setBtnSave(False)
        setBtnDelete(True)

        isEdit = False
        isFilling = False

    End Sub

    Private Sub dbView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles dbView.SelectedIndexChanged
        ' SelectedIndexChanged also fires when a selection is cleared; the count check ignores
        ' that case.
        If dbView.SelectedItems.Count > 0 Then
            If nowInAddMode Then
                ' In add mode the list position plus one is the addSong index, e.g. the first row
                ' loads addSong(1).
                getNewData(dbView.SelectedIndices(0) + 1)
                Exit Sub
            End If
            Dim lvi As ListViewItem = dbView.SelectedItems(0)

            ' The first column holds the library ID that getData looks up.
            txtID.Text = lvi.Text
            getData(txtID.Text)

        End If

    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' The dialog opens in the folder currently shown for the song.
        fileDialog.InitialDirectory = txtPath.Text.TrimEnd("\")
        fileDialog.Filter = "歌曲檔|*.mpg;*.mpeg;*.mp4;*.mkv;*.avi;*.mov"
        If fileDialog.ShowDialog() = DialogResult.OK Then
            txtPath.Text = System.IO.Path.GetDirectoryName(fileDialog.FileName)
            txtFilename.Text = System.IO.Path.GetFileName(fileDialog.FileName)
            If Not System.IO.File.Exists(txtPath.Text.TrimEnd("\") & "\" & txtFilename.Text) Then
                labCheckFile.ForeColor = Color.Red
                labCheckFile.Text = "歌曲檔案不存在，請確認是否正確。"
                Exit Sub
            End If

            labCheckFile.ForeColor = Color.Green
            labCheckFile.Text = "已確認歌曲檔案存在。"
        End If

    End Sub

    Private Sub DataChange(sender As Object, e As EventArgs) Handles cmbType.SelectedIndexChanged, txtWord.TextChanged, txtTitle.TextChanged, txtSingerList.TextChanged, cmbSex.SelectedIndexChanged, txtFilename.TextChanged, txtPath.TextChanged, cmbChannel.SelectedIndexChanged
        ' Programmatic fills in getData set isFilling so they do not count as user edits.
        If isFilling Then Exit Sub
        isEdit = True

        If Not isEdit Then Exit Sub
        ' Any user change to an editor field enables Save.
        setBtnSave(True)

    End Sub

    Private Sub btnWordCalc_Click(sender As Object, e As EventArgs) Handles btnWordCalc.Click
        ' The word count is computed from the trimmed title by CountTextWords.
        txtWord.Text = CountTextWords(txtTitle.Text.Trim).ToString
    End Sub

    Private Sub btnSameFolder_Click(sender As Object, e As EventArgs) Handles btnSameFolder.Click
        ' The relative path makes txtSongDB_TextChanged look for song.mdb as ".\song.mdb".
        txtSongDB.Text = ".\"
    End Sub


    ''' <summary>
    ''' One handler for every settings control: outside the getIniData fill, any change enables
    ''' btnUpdate.
    ''' </summary>
    Private Sub INIEdit(sender As Object, e As EventArgs) Handles cmbRecordType.TextChanged, txtRecordPath.TextChanged, chkRecordRestart.CheckedChanged, cmbMainScreen.SelectedIndexChanged, cmbPlayScreen.SelectedIndexChanged, chkTopMost.CheckedChanged, cmbDriveList.SelectedIndexChanged, txtZoomRatio.TextChanged, txtZoomAdjValue.TextChanged, cmbSoundVolume.TextChanged, cmbVideoRender.SelectedIndexChanged, cmbMixRatio.TextChanged, cmbZoomMode.SelectedIndexChanged, chkMixMode.CheckedChanged, chkFixSinger.CheckedChanged, cmbLogo.SelectedIndexChanged, chkDeInterlace.CheckedChanged, chkRemoter.CheckedChanged, cmbLoadingLimit.TextChanged, txtSongDB.TextChanged

        If isINIFilling Then Exit Sub
        isINIEdit = True

        If Not isINIEdit Then Exit Sub
        btnUpdate.Enabled = True


    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        ' Only the first character is read, which is the 0-based screen index written at the start
        ' of each item in Form1_Load. This works for up to ten screens. With no screen shown (the
        ' saved one is not connected now), the saved index is kept.
        If cmbMainScreen.Text <> "" Then mainScreen = CInt(Mid(cmbMainScreen.Text, 1, 1))
        writeIni("Settings", "MainScreen", mainScreen.ToString)
        If cmbPlayScreen.Text <> "" Then playScreen = CInt(Mid(cmbPlayScreen.Text, 1, 1))
        writeIni("Settings", "PlayScreen", playScreen.ToString)
        ' The zoom mode item text must start with its 1-based digit, e.g. an item beginning "2"
        ' stores 2; CInt throws if the first character is not a digit.
        zoomModeStd = CInt(Mid(cmbZoomMode.Text, 1, 1))
        writeIni("Settings", "ZoomMode", zoomModeStd.ToString)


        ' TopMost is applied to this form immediately, as well as saved.
        Me.TopMost = chkTopMost.Checked
        writeIni("Settings", "topmost", Me.TopMost.ToString)

        ' Boolean settings are written as "Yes"/"No", some under Settings and some under
        ' Adjustment.
        fixSingerMode = chkFixSinger.Checked
        If fixSingerMode Then
            writeIni("Settings", "FixSingerMode", "Yes")
        Else
            writeIni("Settings", "FixSingerMode", "No")
        End If

        deInterlace = chkDeInterlace.Checked
        If deInterlace Then
            writeIni("Settings", "deInterlace", "Yes")
        Else
            writeIni("Settings", "deInterlace", "No")
        End If

        remoter = chkRemoter.Checked
        If remoter Then
            writeIni("Adjustment", "remoter", "Yes")
        Else
            writeIni("Adjustment", "remoter", "No")
        End If

        mixMode = chkMixMode.Checked
        If mixMode Then
            writeIni("Settings", "mixMode", "Yes")
        Else
            writeIni("Settings", "mixMode", "No")
        End If

        ' CDec throws on text that is not numeric. The value is written with one decimal, e.g. 1
        ' becomes "1.0".
        mixRatio = CDec(cmbMixRatio.Text)
        writeIni("Settings", "mixRatio", mixRatio.ToString("0.0"))

        songFixPath = cmbDriveList.Text
        writeIni("Settings", "songPath", songFixPath)

        ' TrimEnd then append leaves exactly one trailing backslash, e.g. "D:\db\\" becomes
        ' "D:\db\".
        songDBPath = txtSongDB.Text.TrimEnd("\") & "\"
        writeIni("Settings", "songDB", songDBPath)
        ' Only the exact text "右上方" sets logoAtRight; any other selection writes "No".
        logoAtRight = cmbLogo.Text = "右上方"

        If logoAtRight = True Then
            writeIni("Settings", "logoAtRight", "Yes")
        Else
            writeIni("Settings", "logoAtRight", "No")
        End If
        recordPath = txtRecordPath.Text.TrimEnd("\") & "\"
        writeIni("Settings", "recordPath", recordPath)

        recordRestart = chkRecordRestart.Checked
        If recordRestart Then
            writeIni("Settings", "recordRestart", "Yes")
        Else
            writeIni("Settings", "recordRestart", "No")
        End If

        recordType = cmbRecordType.Text
        writeIni("Settings", "recordType", recordType)

        ' CInt throws if the text is not numeric.
        loadingLimit = CInt(cmbLoadingLimit.Text)
        writeIni("Settings", "loadingLimit", loadingLimit.ToString)

        zoomAdjValue = txtZoomAdjValue.Text
        writeIni("Adjustment", "zoomAdjValue", zoomAdjValue)

        zoomRatio = txtZoomRatio.Text
        writeIni("Adjustment", "zoomRatio", zoomRatio)

        soundVolume = CDec(cmbSoundVolume.Text)
        writeIni("Adjustment", "soundVolume", soundVolume.ToString("0.0"))

        videoRender = cmbVideoRender.Text
        writeIni("Adjustment", "videoRender", videoRender)

        labStatus.Text = "設定已儲存。"
        btnUpdate.Enabled = False

        '設定需要重新載入
        StartAPP()
        ' Reloads the saved settings through StartAPP, then copies the fields back into the
        ' controls, which also clears isINIEdit.
        getIniData()

    End Sub

    Private Sub btnRecordFolder_Click(sender As Object, e As EventArgs) Handles btnRecordFolder.Click
        If folder.ShowDialog() = DialogResult.OK Then
            txtRecordPath.Text = folder.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Looks up one library song by ID with a positional parameter and fills the editor in EDIT
    ''' mode. The editor switches to EDIT colours even when no row matches, and the fields then keep
    ''' their previous values.
    ''' </summary>
    Sub getData(id As String)
        Dim sql As String = "Select * FROM qty_SongNew WHERE ID = ?"
        Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
        cmd.Parameters.AddWithValue("?", id)
        Dim data As OleDbDataReader = cmd.ExecuteReader

        setEditMode(EDIT)

        If data.Read Then
            ' Set during the fill so DataChange does not treat these assignments as user edits.
            isFilling = True
            txtID.Text = data.Item("ID").ToString
            txtTitle.Text = data.Item("Title").ToString
            txtSingerList.Text = data.Item("SingerList").ToString.Replace("、", "&")
            txtWord.Text = data.Item("Word").ToString
            ' Sex is stored 0-based, while TypeID and Channel are 1-based, so TypeID 3 selects
            ' cmbType index 2.
            cmbSex.SelectedIndex = CInt(data.Item("Sex").ToString())
            cmbSex.Text = cmbSex.Items(cmbSex.SelectedIndex)
            cmbType.SelectedIndex = CInt(data.Item("TypeID").ToString) - 1
            cmbType.Text = cmbType.Items(cmbType.SelectedIndex)
            cmbChannel.SelectedIndex = CInt(data.Item("Channel").ToString) - 1
            cmbChannel.Text = cmbChannel.Items(cmbChannel.SelectedIndex)
            txtFilename.Text = data.Item("Filename").ToString
            txtPath.Text = data.Item("Path").ToString
            If InStr("youtube|bilibili|facebook|url", txtPath.Text.ToLower) = 0 Then
                If Not System.IO.File.Exists(txtPath.Text.TrimEnd("\") & "\" & txtFilename.Text) Then
                    labCheckFile.ForeColor = Color.Red
                    labCheckFile.Text = "歌曲檔案不存在，請確認是否正確。"
                Else
                    labCheckFile.ForeColor = Color.Green
                    labCheckFile.Text = "已確認歌曲檔案存在。"
                End If
            Else
                labCheckFile.ForeColor = Color.Blue
                labCheckFile.Text = "雲端歌曲(URL)。"
            End If

            setBtnSave(False)
            setBtnDelete(True)

            isEdit = False
            isFilling = False
        End If
        ' The reader is closed whether or not a row was found, because it shares conn with later
        ' queries.
        data.Close()

    End Sub

    ''' <summary>
    ''' Gray marks the disabled state on each of these three buttons.
    ''' </summary>
    Sub setBtnSave(enabled As Boolean)
        btnSave.Enabled = enabled
        If enabled Then
            btnSave.BackColor = Color.RoyalBlue
        Else
            btnSave.BackColor = Color.Gray
        End If

    End Sub

    Sub setBtnDelete(enabled As Boolean)
        btnDelete.Enabled = enabled
        If enabled Then
            btnDelete.BackColor = Color.Maroon
        Else
            btnDelete.BackColor = Color.Gray
        End If

    End Sub

    Sub setBtnAddtoDB(enabled As Boolean)
        btnAddtoDB.Enabled = enabled
        If enabled Then
            btnAddtoDB.BackColor = Color.Green
        Else
            btnAddtoDB.BackColor = Color.Gray
        End If

    End Sub


    ''' <summary>
    ''' Writes the editor back to Tbl_Song for the library song in txtID. The first singer before
    ''' "&amp;" is resolved to a singer ID with the selected sex, e.g. "A&amp;B" looks up "A" and
    ''' stores the list as "A、B".
    ''' </summary>
    Sub saveData()
        Dim id As String = txtID.Text
        Dim singer As String = txtSingerList.Text
        Dim newSingerID As Integer
        Dim juyin As String
        Dim strokes As Integer

        If InStr(singer, "&") > 0 Then singer = Mid(singer, 1, InStr(singer, "&") - 1)
        Dim newSingerList As String = txtSingerList.Text.Replace("&", "、")


        newSingerID = getSingerID(singer, cmbSex.SelectedIndex)

        ' The phonetic key and stroke count are recomputed from the title on every save, so they
        ' follow title changes.
        juyin = getJuyin(txtTitle.Text)
        strokes = getStroke(txtTitle.Text)
        Dim strSQL As String = "UPDATE Tbl_Song SET Song_Title=?, Song_Singer=?, Song_SingerList=?, Song_Word=?, Song_Type=?, Song_Channel=?, Song_Filename=?, Song_Path=?, Song_Juyin=?, Song_Stroke=? WHERE Song_ID=?"

        Dim cmd As OleDbCommand = New OleDbCommand(strSQL, conn)
        ' Values are added in the same order as the ? marks in strSQL, ten SET values and then the
        ' ID, because OleDb matches parameters by position.
        cmd.Parameters.AddWithValue("?", txtTitle.Text)
        cmd.Parameters.AddWithValue("?", newSingerID)
        cmd.Parameters.AddWithValue("?", newSingerList)
        cmd.Parameters.AddWithValue("?", txtWord.Text)
        ' Language and channel are stored 1-based, as index + 1.
        cmd.Parameters.AddWithValue("?", cmbType.SelectedIndex + 1)
        cmd.Parameters.AddWithValue("?", cmbChannel.SelectedIndex + 1)
        cmd.Parameters.AddWithValue("?", txtFilename.Text)
        cmd.Parameters.AddWithValue("?", txtPath.Text)
        cmd.Parameters.AddWithValue("?", juyin)
        cmd.Parameters.AddWithValue("?", strokes)
        cmd.Parameters.AddWithValue("?", id)

        ' The status text changes only when a row was updated. Save is disabled afterwards either
        ' way.
        If cmd.ExecuteNonQuery > 0 Then
            labStatus.Text = "更新成功"
        End If


        setBtnSave(False)
        isEdit = False

    End Sub

    ''' <summary>
    ''' Copies the editor into a SongData and puts it back into addSong(id) and list row id - 1, so
    ''' edits to a staged song stay in memory rather than in the database.
    ''' </summary>
    Sub storeBack()
        '當前要加入的資料
        Dim songRow As SongData
        Dim id As Integer = CInt(labNewID.Text)
        Dim arrSex As String() = {"女", "男", "團"}

        songRow.ID = txtID.Text
        songRow.Lang = cmbType.Text
        songRow.Title = txtTitle.Text
        ' Staged entries keep "&" between singers. Singer is the part before the first "&", or the
        ' whole list when there is only one singer.
        songRow.SingerList = txtSingerList.Text.Replace("、", "&")
        songRow.Singer = songRow.SingerList
        If InStr(songRow.Singer, "&") > 0 Then
            songRow.Singer = Mid(songRow.Singer, 1, InStr(songRow.Singer, "&") - 1)
        End If

        ' A word count that is not numeric becomes 0, which marks the entry red below.
        If IsNumeric(txtWord.Text) Then
            songRow.Word = CInt(txtWord.Text)
        Else
            songRow.Word = 0
        End If

        songRow.filename = txtFilename.Text
        songRow.dir = txtPath.Text.TrimEnd("\")
        songRow.Sex = cmbSex.SelectedIndex
        songRow.Channel = cmbChannel.SelectedIndex + 1

        Dim newItem As New ListViewItem(songRow.ID)

        newItem.SubItems.Add(songRow.Lang)
        newItem.SubItems.Add(songRow.Word.ToString)
        newItem.SubItems.Add(arrSex(songRow.Sex))
        newItem.SubItems.Add(songRow.SingerList)
        newItem.SubItems.Add(songRow.Title)

        ' The list row is replaced with a new item in the same column order that initInterface
        ' sets up.
        dbView.Items(id - 1) = newItem

        ' An entry with an empty title, an empty singer list or a zero word count is shown in red
        ' and flagged not ready.
        If songRow.Title = "" Or songRow.SingerList = "" Or songRow.Word = 0 Then
            dbView.Items(id - 1).ForeColor = Color.Red
            songRow.isOK = False
        Else
            songRow.isOK = True
        End If
        ' The list shows the editor's ID text, but the stored entry keeps the ID already held in
        ' addSong(id).
        songRow.ID = addSong(id).ID
        addSong(id) = songRow

        ' The edited row is reselected and scrolled into view.
        dbView.Items(id - 1).Selected = True
        dbView.EnsureVisible(id - 1)

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' nowInAddMode decides whether the editor holds a staged entry or a library song.
        If nowInAddMode Then
            storeBack()
        Else
            saveData()
        End If
    End Sub

    ''' <summary>
    ''' Both the list and the drop area show the Move cursor only when file names are being dragged;
    ''' any other data is refused.
    ''' </summary>
    Private Sub dragArea_DragEnter(sender As Object, e As DragEventArgs) Handles dbView.DragEnter, dragArea.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


End Class
