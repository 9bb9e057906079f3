' Turns dropped video files into a staged list of songs, lets the user remove staged songs or
' delete stored ones, and then writes the staged batch to the song database. The drop handler
' parses each file name into language, sex, singer and title by the order chosen in the four field
' combos. It fills the 1-based addSong array and dbView side by side, so list row n - 1 always
' pairs with addSong(n), and newCount tracks how many are staged. btnAddtoDB checks every staged
' song, then inserts each one, using getSingerID, getJuyin and getStroke for the lookup columns.
' selectChange saves the field order to the INI only after Form1_Shown sets formLoadOK.
Imports JetKTVConfig.Main

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects video files from the dropped paths, searching folders recursively. Each file name
    ''' is split into up to four fields by the FieldCombo order, and the rows go into dbView and
    ''' addSong from index 1. Wrong extensions and names with fewer than two parts count as
    ''' failures.
    ''' </summary>
    Private Sub dragArea_DragDrop(sender As Object, e As DragEventArgs) Handles dbView.DragDrop, dragArea.DragDrop
        ' FileDrop data can mix folders and single files, so each entry is tested below to see
        ' which it is.
        Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim fileCount As Integer = 0
        Dim failedCount As Integer = 0
        ' fileList is 1-based: fileCount is raised before storing, so slot 0 stays unused. It
        ' grows when a drop holds more files.
        Dim fileList(2000) As String
        ' Display labels for the sex codes 0, 1 and 2 that the 性別 parsing below assigns, indexed
        ' by that code when the list row is built.
        Dim SexA = {"女", "男", "團"}

        For Each path As String In files
            If System.IO.Directory.Exists(path) Then
                ' AllDirectories includes every subfolder, so non-video files there, such as
                ' images, each add one to failedCount.
                Dim allFiles() As String = System.IO.Directory.GetFiles(path, "*.*", System.IO.SearchOption.AllDirectories)
                For Each singlefile As String In allFiles
                    ' The extension is lowercased so ".MP4" matches the list. Only a whole entry
                    ' matches, so a name with no extension or with ".mp" is refused.
                    Dim ext As String = System.IO.Path.GetExtension(singlefile).ToLower()
                    If InStr("|.mp4|.mpg|.mpeg|.mkv|.avi|.mov|", "|" & ext & "|") > 0 Then
                        ' A listed file that no longer exists when checked counts as a failure
                        ' rather than being staged.
                        If System.IO.File.Exists(singlefile) Then
                            fileCount += 1
                            ' Growth example: fileList starts at UBound 2000, so the 2001st file
                            ' redims it to 4002 slots and keeps the earlier entries.
                            If fileCount > UBound(fileList) Then ReDim Preserve fileList(fileCount * 2)
                            fileList(fileCount) = singlefile
                        Else
                            failedCount += 1
                        End If
                    Else
                        failedCount += 1
                    End If
                Next
            Else
                ' Any path that is not a folder is treated as a file: the extension is checked
                ' first, then whether the file exists.
                Dim ext As String = System.IO.Path.GetExtension(path).ToLower()
                If InStr("|.mp4|.mpg|.mpeg|.mkv|.avi|.mov|", "|" & ext & "|") = 0 Then
                    failedCount += 1
                Else
                    If Not System.IO.File.Exists(path) Then
                        failedCount += 1
                    Else
                        fileCount += 1
                        If fileCount > UBound(fileList) Then ReDim Preserve fileList(fileCount * 2)
                        fileList(fileCount) = path
                    End If
                End If
            End If
        Next
        ' When no file qualifies, the method ends without touching the list, the staging state or
        ' the status label.
        If fileCount > 0 Then
            initInterface(NEWSONG)

            ' New songs are numbered from the highest ID in qty_SongNew; an empty table leaves
            ' lastID at 0.
            Dim strSQL As String = "SELECT TOP 1 ID FROM qty_SongNew ORDER BY ID DESC"
            Dim oleRead = New OleDb.OleDbCommand(strSQL, conn).ExecuteReader
            Dim lastID As Long = 0
            If oleRead.Read Then
                lastID = CInt(oleRead("ID").ToString())
            End If
            oleRead.Close()
            ' songError keeps the number of collected files as the loop bound, while fileCount is
            ' reset to count only the names that parse.
            Dim songError As Integer = fileCount
            ' Growing addSong to songError is enough, because the parsed count can never exceed
            ' the collected count.
            If songError > UBound(addSong) Then ReDim Preserve addSong(songError)
            fileCount = 0
            For p As Integer = 1 To songError
                Dim path As String = fileList(p)
                Dim fname As String = System.IO.Path.GetFileName(path)
                Dim dir As String = System.IO.Path.GetDirectoryName(path)
                Dim lang, singer As String
                Dim sex As Integer
                Dim title As String
                ' Any of _ - . separates fields and empty pieces are dropped, so
                ' "台語_女_Alice_Rain.mp4" gives four parts; a dot inside a title also splits it.
                Dim txtPart() As String = System.IO.Path.GetFileNameWithoutExtension(path).Split("_-.".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                If txtPart.Length < 2 Then
                    failedCount += 1
                Else
                    fileCount += 1
                    lang = ""
                    singer = ""
                    sex = 0
                    title = ""
                    Dim item As ListViewItem
                    ' Each combo decides which field its part fills; if two combos name the same
                    ' field, the later part overwrites the earlier one.
                    Select Case FieldComboOne.Text
                        Case "語系" : lang = txtPart(0).Trim
                        Case "歌手" : singer = txtPart(0).Trim
                        Case "性別"
                            ' 女 is tested before 男 and 團, and a part with none of them leaves sex
                            ' at 0.
                            If InStr(txtPart(0).Trim, "女") > 0 Then
                                sex = 0
                            ElseIf InStr(txtPart(0).Trim, "男") > 0 Then
                                sex = 1
                            ElseIf InStr(txtPart(0).Trim, "團") > 0 Then
                                sex = 2
                            End If
                        Case "曲名" : title = txtPart(0).Trim
                    End Select
                    Select Case FieldComboTwo.Text
                        Case "語系" : lang = txtPart(1).Trim
                        Case "歌手" : singer = txtPart(1).Trim
                        Case "性別"
                            If InStr(txtPart(1).Trim, "女") > 0 Then
                                sex = 0
                            ElseIf InStr(txtPart(1).Trim, "男") > 0 Then
                                sex = 1
                            ElseIf InStr(txtPart(1).Trim, "團") > 0 Then
                                sex = 2
                            End If
                        Case "曲名" : title = txtPart(1).Trim
                    End Select
                    ' Parts three and four are used only when present, and any parts past the
                    ' fourth are ignored.
                    If txtPart.Length > 2 Then
                        Select Case FieldComboThree.Text
                            Case "語系" : lang = txtPart(2).Trim
                            Case "歌手" : singer = txtPart(2).Trim
                            Case "性別"
                                If InStr(txtPart(2).Trim, "女") > 0 Then
                                    sex = 0
                                ElseIf InStr(txtPart(2).Trim, "男") > 0 Then
                                    sex = 1
                                ElseIf InStr(txtPart(2).Trim, "團") > 0 Then
                                    sex = 2
                                End If
                            Case "曲名" : title = txtPart(2).Trim
                        End Select
                    End If
                    If txtPart.Length > 3 Then
                        Select Case FieldComboFour.Text
                            Case "語系" : lang = txtPart(3).Trim
                            Case "歌手" : singer = txtPart(3).Trim
                            Case "性別"
                                If InStr(txtPart(3).Trim, "女") > 0 Then
                                    sex = 0
                                ElseIf InStr(txtPart(3).Trim, "男") > 0 Then
                                    sex = 1
                                ElseIf InStr(txtPart(3).Trim, "團") > 0 Then
                                    sex = 2
                                End If
                            Case "曲名" : title = txtPart(3).Trim
                        End Select
                    End If
                    ' The row starts with the 待編 status, followed by language, title word count,
                    ' sex label, singer with & shown as 、, and title.
                    item = New ListViewItem("待編")
                    item.SubItems.Add(lang)
                    item.SubItems.Add(CountTextWords(title).ToString)
                    item.SubItems.Add(SexA(sex))
                    item.SubItems.Add(singer.Replace("&", "、"))
                    item.SubItems.Add(title)
                    dbView.Items.Add(item)
                    ' IDs follow the position p among collected files, not the parsed count: with
                    ' lastID 100, if file 2 fails, file 3 still gets ID 103.
                    addSong(fileCount).ID = (lastID + p).ToString
                    addSong(fileCount).Lang = lang
                    ' SingerList keeps the full name string, while Singer below is cut before the
                    ' first &, so "A&B" stores "A&B" and "A".
                    addSong(fileCount).SingerList = singer
                    addSong(fileCount).Sex = sex
                    If InStr(singer, "&") > 0 Then singer = Mid(singer, 1, InStr(singer, "&") - 1)
                    addSong(fileCount).Singer = singer
                    addSong(fileCount).Word = CountTextWords(title)
                    ' The default channel is the combo's 1-based position, but a title containing
                    ' "(MV)" in any case forces channel 3.
                    addSong(fileCount).Channel = cmbDefaultChannel.SelectedIndex + 1
                    If InStr(title.ToUpper, "(MV)") > 0 Then addSong(fileCount).Channel = 3
                    addSong(fileCount).Title = title
                    addSong(fileCount).dir = dir
                    addSong(fileCount).filename = fname
                    ' A missing title, singer or language turns the row red and sets isOK False,
                    ' which later blocks btnAddtoDB; the sex value never causes this.
                    If title = "" Or singer = "" Or lang = "" Then
                        dbView.Items(fileCount - 1).ForeColor = Color.Red
                        addSong(fileCount).isOK = False
                    Else
                        addSong(fileCount).isOK = True
                    End If
                End If
            Next p
            ' newCount is the staged-song count that the delete and add-to-database handlers loop
            ' over.
            newCount = fileCount
            labStatus.Text = $"辨識結果：成功 {newCount} 首歌曲，失敗 {failedCount} 首歌曲。"
            labShow.Text = $"加歌區：{newCount} 首歌曲"
            nowInAddMode = True
            setBtnAddtoDB(True)
            clearEditArea()
            setEditMode(NEWSONG)

            Return
        End If
    End Sub
    ''' <summary>
    ''' Empties the song edit panel and disables the delete and save buttons; called after staging,
    ''' removing, deleting and committing songs.
    ''' </summary>
    Public Sub clearEditArea()
        txtID.Clear()
        txtTitle.Clear()
        txtSingerList.Clear()
        txtWord.Clear()
        cmbSex.Text = ""
        cmbType.Text = ""
        cmbChannel.Text = ""
        txtFilename.Clear()
        txtPath.Clear()
        labCheckFile.Text = ""
        setBtnDelete(False)
        setBtnSave(False)
    End Sub
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' 這裡要檢查是不是正在加新歌
        If nowInAddMode Then
            If MsgBox("是否要由新增歌曲中移除這首歌?", MsgBoxStyle.YesNo, "確認移除") = MsgBoxResult.Yes Then
                ' Converts the 0-based list row to the 1-based addSong index, and needs a selected
                ' row.
                Dim selIndex As Integer = dbView.SelectedIndices(0) + 1
                ' Closes the gap by shifting later songs down: with newCount 5 and row 2 removed,
                ' slots 3 to 5 move to 2 to 4, and slot 5 is then reset.
                For e1 As Integer = selIndex To newCount - 1
                    addSong(e1) = addSong(e1 + 1)
                Next e1
                addSong(newCount) = New SongData()
                newCount -= 1
                ' Removing the same row from dbView keeps list rows aligned with addSong indices.
                dbView.Items.Remove(dbView.SelectedItems(0))
                labShow.Text = $"加歌區：{newCount} 首歌曲"
                clearEditArea()
                labStatus.Text = "已成功移除歌曲。"
            Else
            End If
        Else
            If MsgBox("是否要刪除這首歌?", MsgBoxStyle.YesNo, "確認刪除") = MsgBoxResult.Yes Then
                ' Outside add mode the stored song whose ID is in txtID is deleted, and its list
                ' row goes only if a database row was deleted.
                Dim songID As String = txtID.Text
                Dim delSQL As String = "DELETE FROM Tbl_Song WHERE Song_ID = ?"
                Dim delCmd As New OleDb.OleDbCommand(delSQL, conn)
                delCmd.Parameters.AddWithValue("?", songID)
                If delCmd.ExecuteNonQuery > 0 Then
                    labStatus.Text = "已成功刪除歌曲。"
                    dbView.Items.Remove(dbView.SelectedItems(0))
                    clearEditArea()
                Else
                    labStatus.Text = "刪除歌曲失敗。"
                End If
            Else
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks up each title character in Tbl_Spell and appends the first character of its Spe_Juyin;
    ''' characters with no match add nothing, so a three-character title with one unknown character
    ''' gives two letters.
    ''' </summary>
    Public Function getJuyin(Title As String) As String
        Dim SQLstr As String = ""
        Dim juyin As String = ""
        For i As Integer = 0 To Title.Length - 1
            Dim sTitle As String = Title.Substring(i, 1)
            SQLstr = "SELECT * FROM Tbl_Spell WHERE Spe_CWord = ?"
            Dim singleRead = New OleDb.OleDbCommand(SQLstr, juyinConn)
            ' OleDb binds parameters by position, so the name @p1 does not have to match the ?
            ' placeholder.
            singleRead.Parameters.AddWithValue("@p1", sTitle)
            Dim jReader As OleDb.OleDbDataReader = singleRead.ExecuteReader
            If jReader.Read Then
                juyin &= jReader("Spe_Juyin").ToString.Substring(0, 1)
            End If
            jReader.Close()
        Next
        Return juyin
    End Function
    ''' <summary>
    ''' Returns the stroke count of only the first character of Title, or 0 when Tbl_Stroke has no
    ''' row for it; Title must not be empty.
    ''' </summary>
    Public Function getStroke(Title As String) As Integer
        Dim SQLstr As String = ""
        Dim stroke As Integer = 0
        Dim sTitle As String = Title.Substring(0, 1)
        SQLstr = "SELECT * FROM Tbl_Stroke WHERE Str_CWord = ?"
        Dim singleRead As New OleDb.OleDbCommand(SQLstr, juyinConn)
        singleRead.Parameters.AddWithValue("@p1", sTitle)
        Dim sReader As OleDb.OleDbDataReader = singleRead.ExecuteReader
        If sReader.Read Then
            stroke = CInt(sReader("Str_Stroke").ToString)
        End If
        sReader.Close()
        Return stroke
    End Function
    ''' <summary>
    ''' Returns the Singer_ID for Singer, creating the singer when the name is not found; an
    ''' existing singer whose stored sex differs is updated to Sex. It returns 0 only if the insert
    ''' fails.
    ''' </summary>
    Public Function getSingerID(Singer As String, Sex As Integer) As Long
        Dim SQLstr As String = ""
        Dim id As Long = 0
        ' 先找歌手資料檔是否有這個人，有的話取回ID，確定性別是否一樣。
        SQLstr = "SELECT * FROM Tbl_Singer WHERE Singer_Name = ?"
        Dim sReader As OleDb.OleDbDataReader = Nothing
        Dim singleRead As New OleDb.OleDbCommand(SQLstr, conn)
        singleRead.Parameters.AddWithValue("@p1", Singer)
        sReader = singleRead.ExecuteReader
        If sReader.Read Then
            id = CLng(sReader("Singer_ID").ToString)
            ' The stored value is compared as text, so a stored "1" with Sex 2 triggers the
            ' update.
            If sReader("Singer_Sex").ToString <> Sex.ToString Then
                Dim SQLstr2 As String = "update Tbl_Singer set Singer_Sex = ? where Singer_ID = ?"
                Dim singleUpdate = New OleDb.OleDbCommand(SQLstr2, conn)
                singleUpdate.Parameters.AddWithValue("?", Sex)
                singleUpdate.Parameters.AddWithValue("?", id)
                singleUpdate.ExecuteNonQuery()
            End If
        End If
        ' The lookup reader is closed before the insert path runs its own commands on conn.
        sReader.Close()
        If id = 0 Then 'new singer
            SQLstr = "INSERT INTO Tbl_Singer (Singer_Name, Singer_Sex, Singer_Juyin, Singer_Stroke) VALUES (?, ?, ?, ?)"
            Dim juyin As String = getJuyin(Singer)
            Dim stroke As Integer = getStroke(Singer)
            Dim singleInsert As New OleDb.OleDbCommand(SQLstr, conn)
            singleInsert.Parameters.AddWithValue("?", Singer)
            singleInsert.Parameters.AddWithValue("?", Sex)
            singleInsert.Parameters.AddWithValue("?", juyin)
            singleInsert.Parameters.AddWithValue("?", stroke)

            If singleInsert.ExecuteNonQuery > 0 Then
                ' After a successful insert, the largest Singer_ID is taken as the new singer's
                ' ID.
                SQLstr = "Select TOP 1 Singer_ID FROM Tbl_Singer ORDER BY Singer_ID DESC"
                sReader = New OleDb.OleDbCommand(SQLstr, conn).ExecuteReader
                If sReader.Read Then
                    id = CLng(sReader("Singer_ID").ToString)
                End If
                sReader.Close()
            End If
        End If
        Return id
    End Function
    ''' <summary>
    ''' Same query as the drop handler uses: the highest ID in qty_SongNew, or 0 when it is empty.
    ''' </summary>
    Public Function lastSongID() As Long
        Dim strSQL As String = "Select TOP 1 ID FROM qty_SongNew ORDER BY ID DESC"
        Dim oleRead = New OleDb.OleDbCommand(strSQL, conn).ExecuteReader
        Dim lastID As Long = 0
        If oleRead.Read Then
            lastID = CInt(oleRead("ID").ToString())
        End If
        oleRead.Close()
        Return lastID
    End Function
    Private Sub btnAddtoDB_Click(sender As Object, e As EventArgs) Handles btnAddtoDB.Click
        Dim afRec As Integer = 0

        '先檢查資料是否完整.
        Dim chkOK As Boolean = True
        ' Every staged song must have passed the isOK check; one incomplete song stops the whole
        ' batch before anything is written.
        For i As Integer = 1 To newCount
            If Not addSong(i).isOK Then chkOK = False
        Next
        If Not chkOK Then
            MsgBox("有歌曲資料不完整，請檢查後再加入。", MsgBoxStyle.Exclamation, "資料不完整")
            Exit Sub
        End If

        lastSongID()
        For i As Integer = 1 To newCount
            Dim s As SongData = addSong(i)
            ' & becomes 、 for both values, then Singer is cut to the first name: "A&B" gives
            ' Singer "A" and SingerList "A、B".
            Dim Singer As String = s.SingerList.Replace("&", "、")
            If InStr(Singer, "、") > 0 Then Singer = Mid(Singer, 1, InStr(Singer, "、") - 1)
            Dim SingerList As String = s.SingerList.Replace("&", "、")
            Dim juyin As String = ""
            Dim stroke As Integer = 0
            Dim singerID As Long = 0
            ' Juyin and stroke are looked up only when the title has words; otherwise they stay ""
            ' and 0.
            If s.Word > 0 Then
                juyin = getJuyin(s.Title)
                stroke = getStroke(s.Title)
            End If
            ' This call may insert or update a Tbl_Singer row before the song row is written.
            singerID = getSingerID(Singer, s.Sex)
            ' Setting the combo text selects the matching language, and SelectedIndex + 1 is what
            ' gets stored as Song_Type and Song_Channel below. The channel is the staged song's own.
            cmbType.Text = s.Lang
            cmbChannel.SelectedIndex = s.Channel - 1
            Dim SQLstr As String = "INSERT INTO tbl_song (Song_ID, Song_Title, Song_Singer, Song_SingerList, Song_Word, Song_Type, Song_Channel, Song_Filename, Song_Path, Song_Juyin, Song_Stroke) "
            SQLstr &= "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Dim insertCmd As New OleDb.OleDbCommand(SQLstr, conn)
            ' Song_ID is read fresh from lastSongID() for every song rather than taken from the
            ' staged s.ID.
            insertCmd.Parameters.AddWithValue("?", (lastSongID() + 1).ToString)
            insertCmd.Parameters.AddWithValue("?", s.Title)
            insertCmd.Parameters.AddWithValue("?", singerID)
            insertCmd.Parameters.AddWithValue("?", SingerList)
            insertCmd.Parameters.AddWithValue("?", s.Word)
            insertCmd.Parameters.AddWithValue("?", cmbType.SelectedIndex + 1)
            insertCmd.Parameters.AddWithValue("?", cmbChannel.SelectedIndex + 1)
            insertCmd.Parameters.AddWithValue("?", s.filename)
            insertCmd.Parameters.AddWithValue("?", s.dir)
            insertCmd.Parameters.AddWithValue("?", juyin)
            insertCmd.Parameters.AddWithValue("?", stroke)
            ' afRec adds up the rows each insert reports, and that total is what the success
            ' message shows.
            afRec += insertCmd.ExecuteNonQuery
        Next
        If afRec > 0 Then
            labStatus.Text = $"加入 {afRec} 首歌成功"
            MsgBox($"成功加入 {afRec} 首歌曲到資料庫。", MsgBoxStyle.Information, "新增成功")
        End If
        ' Staging is cleared after the loop whatever afRec is, so the same batch cannot be
        ' submitted again.
        cmbType.Text = ""
        cmbChannel.Text = ""
        For i As Integer = 1 To newCount
            addSong(i) = New SongData()
        Next i
        newCount = 0
        dbView.Items.Clear()
        labShow.Text = ""
        setBtnSave(False)
        setBtnAddtoDB(False)
        clearEditArea()
        isEdit = False
    End Sub
    Private Sub selectChange(sender As Object, e As EventArgs) Handles FieldComboOne.SelectedIndexChanged, FieldComboFour.SelectedIndexChanged, FieldComboThree.SelectedIndexChanged, FieldComboTwo.SelectedIndexChanged, cmbDefaultChannel.SelectedIndexChanged
        ' Selection changes raised before the form is first shown are ignored, so only changes
        ' after that reach the INI.
        If formLoadOK Then
            ' Keys follow combo position, not meaning. field_01 stores whatever FieldComboOne
            ' holds, even if that is not a language.
            LanguageColumn = FieldComboOne.Text
            GenderColumn = FieldComboTwo.Text
            SingerColumn = FieldComboThree.Text
            SongNameColumn = FieldComboFour.Text
            defaultChannel = cmbDefaultChannel.Text
            WriteUtf8Ini(iniFileName, "addSong", "field_01", LanguageColumn)
            WriteUtf8Ini(iniFileName, "addSong", "field_02", GenderColumn)
            WriteUtf8Ini(iniFileName, "addSong", "field_03", SingerColumn)
            WriteUtf8Ini(iniFileName, "addSong", "field_04", SongNameColumn)
            WriteUtf8Ini(iniFileName, "addSong", "defaultChannel", defaultChannel)
        End If
    End Sub

    ''' <summary>
    ''' Shown fires after the form is first displayed, and that is what opens the gate in
    ''' selectChange.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        formLoadOK = True
    End Sub
    ''' <summary>
    ''' With clipboard text containing "http", ParseVideoUrl fills cName and vUrl by reference; the
    ''' path box gets cName and the filename box gets the URL. Nothing happens when the clipboard
    ''' holds no text.
    ''' </summary>
    Private Sub btnURL_Click(sender As Object, e As EventArgs) Handles btnURL.Click
        If Clipboard.ContainsText Then
            Dim pasteTxt As String = Clipboard.GetText()
            If InStr(pasteTxt, "http") > 0 Then
                Dim cName As String = ""
                Dim vUrl As String = ""
                If ParseVideoUrl(pasteTxt, cName, vUrl) Then
                    txtPath.Text = cName
                    txtFilename.Text = vUrl
                    labCheckFile.ForeColor = Color.Blue
                    labCheckFile.Text = "已貼上雲端歌曲(URL)。"
                Else
                    MsgBox("請貼上有效的YouTube、Bilibili或Facebook URL。", MsgBoxStyle.Exclamation, "無效的URL")
                End If
            Else
                MsgBox("剪貼簿中沒有有效的URL。", MsgBoxStyle.Exclamation, "無效的剪貼簿內容")
            End If
        End If
    End Sub

    ''' <summary>
    ''' One staged song, held in addSong from index 1; as a Structure it is copied by value, so the
    ''' shift in btnDelete_Click moves whole records. Word is the title's word count, Channel is
    ''' 1-based, and isOK gates the database insert.
    ''' </summary>
    Public Structure SongData
        Public ID As String
        Public Lang As String
        Public Sex As Integer
        Public Singer As String
        Public SingerList As String
        Public Word As Integer
        Public Title As String
        Public dir As String
        Public filename As String
        Public Channel As Integer
        Public isOK As Boolean
    End Structure
End Class
