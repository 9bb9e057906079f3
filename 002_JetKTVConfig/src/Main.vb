' Holds the program's settings as module-wide fields, loads them from config.ini, and opens and
' closes the two Access databases through OLE DB. Two INI routes share iniFileName: the Win32
' profile API (writeIni, ReadIni) for plain keys, and a UTF-8 reader and writer for keys whose
' values hold Chinese text. StartAPP must run before the fields are used. songDB must be set
' before dbOpen, which opens conn and juyinConn; dbClose later closes them. Two helpers count the
' words in a song title and pull a video id out of a URL.
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions

Module Main
    ''' <summary>
    ''' Wide-character profile API, used only by writeIni and ReadIni on iniFileName.
    ''' </summary>
    Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Declared without a type, so the field is an Object holding the product version string.
    ''' </summary>
    Public version = Application.ProductVersion

    ''' <summary>
    ''' These initial values are only a starting point; StartAPP resets them and then overwrites
    ''' them from the file.
    ''' </summary>
    Public mainScreen As Integer = 0 'Screen 0
    Public playScreen As Integer = 1 'Screen 1
    Public nowVolume As Integer = 100
    Public fixSingerMode As Boolean = False
    Public zoomModeStd As Integer = 3 'Fill Screen
    ''' <summary>
    ''' Relative path, so the File calls resolve it against the current directory, not the
    ''' executable's folder.
    ''' </summary>
    Public iniFileName As String = ".\config.ini"
    Public songDBPath As String = ".\"
    Public songFixPath As String = "{appDrive}"
    ''' <summary>
    ''' Set by dbOpen once conn has opened and cleared by dbClose, so dbClose does nothing when no
    ''' database is open.
    ''' </summary>
    Public isDBOpen As Boolean = False
    Public songDB As String = ""
    Public conn As New OleDbConnection
    Public juyinConn As New OleDbConnection

    '****************************FORM MAINTEXT*********************************
    Public topmostSetting As String = "No"

    '****************************FORM AdvSTD*********************************
    Public SoundButton(5), SoundFile(5) As String
    Public zoomAdjValue As String = "-0.028"
    Public zoomRatio As String = "0.35"
    Public soundVolume As Decimal = 0.7
    Public videoRender As String = "gpu"
    Public recordPath As String = "{appDrive}\JetKTV_Record\" '錄音檔案位置
    Public recordRestart As Boolean = True '是否在每一首歌錄音, SYNC後重新開始
    Public recordType As String = "mp3" '錄音格式(MP3, WAV)
    Public mixMode As Boolean = False '是否啟用混音功能
    Public mixRatio As Decimal = 0.2 '混音比例
    Public logoAtRight As Boolean = True 'LOGO位置(左上/右上)
    Public deInterlace As Boolean = False '解交錯開關
    Public screenScale As Decimal = 1
    Public remoter As Boolean = False
    Public loadingLimit As Integer = 10 '任何一首歌會出現在下一首歌之後的限制

    '****************************FORM AddSong*********************************
    Public LanguageColumn As String = "語系"
    Public GenderColumn As String = "性別"
    Public SingerColumn As String = "歌手"
    Public SongNameColumn As String = "曲名"
    Public defaultChannel As String = "左伴右唱"

    ''' <summary>
    ''' Scans the file line by line and returns the trimmed value of the first matching key inside
    ''' the matching section. Section and key names match case-insensitively. A missing file,
    ''' section or key returns defaultValue, and lines without "=" are skipped.
    ''' </summary>
    Public Function ReadUtf8Ini(ByVal path As String, ByVal section As String, ByVal key As String, Optional ByVal defaultValue As String = "") As String
        If Not File.Exists(path) Then Return defaultValue

        Dim lines() As String = File.ReadAllLines(path, System.Text.Encoding.UTF8)
        Dim inSection As Boolean = False

        For Each line In lines
            Dim trimmed = line.Trim()
            If trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]") Then
                ' Every header switches the flag, so keys under any later section are ignored
                ' until the target header appears again.
                inSection = trimmed.Substring(1, trimmed.Length - 2).Equals(section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso trimmed.Contains("=") Then
                ' Limit 2 keeps later "=" signs in the value, so "url=a=b" gives "a=b".
                Dim parts = trimmed.Split({"="c}, 2)
                If parts(0).Trim().Equals(key, StringComparison.OrdinalIgnoreCase) Then Return parts(1).Trim()
            End If
        Next

        Return defaultValue
    End Function

    ''' <summary>
    ''' Rebuilds the whole file in memory. An existing key in the section is replaced in place, a
    ''' new key goes at the end of its section, and a missing section is appended. A missing file
    ''' starts as an empty list, so it is created holding only the new section.
    ''' </summary>
    Public Sub WriteUtf8Ini(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        Dim secFound As Boolean = False
        Dim keyFound As Boolean = False

        If File.Exists(path) Then lines.AddRange(File.ReadAllLines(path, System.Text.Encoding.UTF8))

        Dim 改寫後 As New List(Of String)
        Dim inTargetSection As Boolean = False

        For i As Integer = 0 To lines.Count - 1
            Dim line = lines(i)
            Dim trimmed = line.Trim()

            If trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]") Then
                ' 離開前一段
                If inTargetSection AndAlso Not keyFound Then
                    改寫後.Add($"{key}={value}")
                    keyFound = True
                End If

                ' 是否找到目標 section
                If String.Equals(trimmed.Substring(1, trimmed.Length - 2), section, StringComparison.OrdinalIgnoreCase) Then
                    secFound = True
                    inTargetSection = True
                Else
                    inTargetSection = False
                End If

                改寫後.Add(line)
                Continue For
            End If

            If inTargetSection AndAlso trimmed.Contains("=") Then
                Dim pair = trimmed.Split({"="c}, 2)
                ' The line is rewritten as key=value, so the key's spelling and spacing now follow
                ' the caller's arguments, not the old line.
                If String.Equals(pair(0).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    改寫後.Add($"{key}={value}")
                    keyFound = True
                    Continue For
                End If
            End If

            改寫後.Add(line)
        Next

        ' 若 section 沒找到，直接加在最後
        If Not secFound Then
            改寫後.Add("")
            改寫後.Add($"[{section}]")
            改寫後.Add($"{key}={value}")
        ElseIf secFound AndAlso Not keyFound Then
            ' section 有，key 沒有，加在最後
            改寫後.Add($"{key}={value}")
        End If

        ' The whole file is rewritten as UTF-8, with all other lines kept as read. It has no
        ' byte-order mark, which the profile API would read as part of the first section header.
        File.WriteAllLines(path, 改寫後, New System.Text.UTF8Encoding(False))
    End Sub

    ''' <summary>
    ''' Writes through the profile API, which creates the file or section if needed.
    ''' </summary>
    Public Sub writeIni(ByVal Section As String, ByVal ParamName As String, ByVal ParamVal As String)
        WritePrivateProfileString(Section, ParamName, ParamVal, iniFileName)
    End Sub

    Public Function ReadIni(ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As String) As String
        ' The buffer holds 1024 characters, so longer stored values come back truncated.
        Dim ParamVal As New System.Text.StringBuilder(1024)
        GetPrivateProfileString(Section, ParamName, ParamDefault, ParamVal, ParamVal.Capacity, iniFileName)
        ReadIni = ParamVal.ToString
    End Function

    ''' <summary>
    ''' "ERR" marks a missing key; the default is then written back, so the file fills itself on
    ''' first run. A stored value that is literally "ERR" is also treated as missing and
    ''' overwritten.
    ''' </summary>
    Public Function readIniUTF8(ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As String) As String
        Dim ParamVal = ""
        'Read Value
        ParamVal = ReadUtf8Ini(iniFileName, Section, ParamName, "ERR")
        'If not Exist, write Value
        If ParamVal = "ERR" Then
            ParamVal = ParamDefault
            WriteUtf8Ini(iniFileName, Section, ParamName, ParamVal)
        End If
        Return ParamVal
    End Function

    ''' <summary>
    ''' Same read-or-write-default pattern as readIniUTF8, but through the profile API.
    ''' </summary>
    Public Function readIniString(ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As String) As String
        Dim ParamVal = ""
        'Read Value
        ParamVal = ReadIni(Section, ParamName, "ERR")
        'If not Exist, write Value
        If ParamVal = "ERR" Then
            ParamVal = ParamDefault
            writeIni(Section, ParamName, ParamVal)
        End If
        Return ParamVal
    End Function

    ''' <summary>
    ''' "-1" marks a missing key, so a stored -1 is also replaced by the default. The text is
    ''' converted implicitly: "0.7" gives 0.7, and non-numeric text throws InvalidCastException.
    ''' </summary>
    Public Function readIniValue(ByVal Section As String, ByVal ParamName As String, ByVal ParamDefault As Decimal) As Decimal
        Dim ParamVal As Decimal = 0

        'Read Value
        ParamVal = ReadIni(Section, ParamName, "-1")

        'If not Exist, write default Value
        If ParamVal = -1 Then
            ParamVal = ParamDefault
            writeIni(Section, ParamName, ParamVal.ToString())
        End If
        Return ParamVal
    End Function

    ''' <summary>
    ''' Resets the fields to built-in values, then reads every setting. Each missing key is written
    ''' back with its default, so after one run config.ini lists them all.
    ''' </summary>
    Public Sub StartAPP()
        'Initial Value
        mainScreen = 0
        playScreen = 0
        nowVolume = 100
        zoomModeStd = 3
        fixSingerMode = False
        songFixPath = "{appDrive}"
        logoAtRight = True
        zoomAdjValue = "-0.028"
        zoomRatio = "0.35"
        soundVolume = 0.7
        videoRender = "gpu"

        ' Only three keys are seeded here; the read helpers below add the rest.
        If Not File.Exists(iniFileName) Then
            'Write Default Value
            writeIni("Settings", "mainScreen", "0")
            writeIni("Settings", "playScreen", "1")
            writeIni("Settings", "volume", "100")
        End If

        '****************************FORM 0*********************************
        mainScreen = readIniValue("Settings", "mainScreen", 0)
        playScreen = readIniValue("Settings", "playScreen", 0)
        ' Read as "Volume" but seeded as "volume"; profile API key names are case-insensitive, so
        ' both name the same key.
        nowVolume = readIniValue("Settings", "Volume", 100)
        topmostSetting = readIniString("Settings", "Topmost", "No")
        ' Each Yes/No flag is True only when the stored text equals "Yes".
        logoAtRight = If(readIniString("Settings", "logoAtRight", "Yes") = "Yes", True, False)
        deInterlace = If(readIniString("Settings", "deInterlace", "No") = "Yes", True, False)
        zoomModeStd = readIniValue("Settings", "zoomMode", 3)
        loadingLimit = readIniValue("Settings", "loadingLimit", 10)

        fixSingerMode = If(readIniString("Settings", "FixSingerMode", "No") = "Yes", True, False)

        mixMode = If(readIniString("Settings", "MixMode", "No") = "Yes", True, False)
        mixRatio = readIniValue("Settings", "MixRatio", 0.3)

        ' The defaults come from the fields' current values, which this method does not reset.
        songDBPath = readIniString("Settings", "SongDB", songDBPath)
        songFixPath = readIniString("Settings", "SongPath", "{appDrive}")
        recordPath = readIniString("Settings", "RecordPath", recordPath)
        recordRestart = If(readIniString("Settings", "recordRestart", "Yes") = "Yes", True, False)
        recordType = LCase(readIniString("Settings", "RecordType", "mp3"))
        ' Only the in-memory value is corrected: "WAV" becomes "wav", and any other text becomes
        ' "mp3". The file keeps what it had.
        If recordType <> "mp3" And recordType <> "wav" Then recordType = "mp3"

        '****************************FORM AdvSTD*********************************
        zoomAdjValue = readIniString("Adjustment", "zoomAdjValue", zoomAdjValue) 'Text Zoom
        zoomRatio = readIniString("Adjustment", "zoomRatio", zoomRatio) 'Video Position
        soundVolume = readIniValue("Adjustment", "soundVolume", soundVolume)
        videoRender = readIniString("Adjustment", "videoRender", videoRender)
        remoter = If(readIniString("Adjustment", "remoter", "No") = "Yes", True, False)

        '****************************FORM AddSong*********************************
        LanguageColumn = readIniUTF8("AddSong", "field_01", "語系")
        GenderColumn = readIniUTF8("AddSong", "field_02", "性別")
        SingerColumn = readIniUTF8("AddSong", "field_03", "歌手")
        SongNameColumn = readIniUTF8("AddSong", "field_04", "曲名")
        defaultChannel = readIniUTF8("AddSong", "defaultChannel", "左伴右唱")

        '****************************FORM AdvSounds*********************************
        SoundButton(1) = "進場"
        SoundButton(2) = "緊張"
        SoundButton(3) = "金馬奔騰"
        SoundButton(4) = "噓聲"
        SoundButton(5) = "歡呼"
        SoundFile(1) = "Enter01.mp3"
        SoundFile(2) = "MIF.mp3"
        SoundFile(3) = "Gift03.mp3"
        SoundFile(4) = "FX10.wav"
        SoundFile(5) = "FX02.wav"

        For i As Integer = 1 To 5
            ' ReadUtf8Ini never writes, so missing sound keys stay absent from the file.
            SoundButton(i) = ReadUtf8Ini(iniFileName, "SoundEffects", "soundButton_" & i, SoundButton(i))
            SoundFile(i) = ReadUtf8Ini(iniFileName, "SoundEffects", "soundFile_" & i, SoundFile(i))
        Next
    End Sub

    ''' <summary>
    ''' Opens the song database at songDB, upgrades its schema once if needed, then opens juyin.mdb.
    ''' An exception from either Open propagates to the caller.
    ''' </summary>
    Public Sub dbOpen()
        Dim tmpCmd As New OleDbCommand
        ' songDB is the song.mdb of the folder chosen in the settings (txtSongDB).
        conn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & songDB & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        conn.Open()
        isDBOpen = True

        'Add Lastplay
        tmpCmd.CommandText = "Select * From tbl_Song"
        tmpCmd.Connection = conn
        Dim dr As OleDbDataReader
        dr = tmpCmd.ExecuteReader()
        Dim fieldCount As Integer = dr.FieldCount
        dr.Close()
        ' A 14-column tbl_Song lacks Song_LastPlay. After the ALTER it has 15, so this block runs
        ' once per database. The view reads LastPlay, so it must be created after the column
        ' exists.
        If fieldCount = 14 Then
            tmpCmd.CommandText = "ALTER TABLE Tbl_Song ADD COLUMN Song_LastPlay DateTime"
            tmpCmd.Connection = conn
            tmpCmd.ExecuteNonQuery()

            tmpCmd.CommandText = "CREATE VIEW qty_SongNew AS SELECT Tbl_Song.Song_ID AS ID, Tbl_Song.Song_Word AS Word, Tbl_Song.Song_Title AS Title, Tbl_Song.Song_Type AS TypeID, Tbl_Song.Song_Volume AS Volume, Tbl_Song.Song_Channel AS Channel, Tbl_Singer.Singer_ID AS SingerID, Tbl_Singer.Singer_Name AS Singer, Tbl_Song.Song_SingerList AS SingerList, Tbl_Song.Song_Path AS Path, Tbl_Song.Song_FileName AS FileName, Tbl_Singer.Singer_Sex AS Sex, Tbl_Song.Song_Count AS [Count], Tbl_Song.Song_CreateDate AS CreateDate, Tbl_Song.Song_LastPlay AS LastPlay, Tbl_Song.Song_Stroke AS Stroke, Tbl_Song.Song_Juyin AS Juyin FROM (Tbl_Singer INNER JOIN Tbl_Song ON Tbl_Singer.Singer_ID = Tbl_Song.Song_Singer) "
            tmpCmd.ExecuteNonQuery()
        End If

        ' Relative path resolved by the provider. It is opened after isDBOpen is set, so if this
        ' Open throws, the flag is already True.
        juyinConn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=juyin.mdb;"
        juyinConn.Open()
    End Sub

    ''' <summary>
    ''' Closes both connections together, since dbOpen opens them as a pair.
    ''' </summary>
    Public Sub dbClose()
        If isDBOpen = True Then
            conn.Close()
            juyinConn.Close()
            isDBOpen = False
        End If
    End Sub

    ''' <summary>
    ''' Counts each run of ASCII letters as one word and each CJK ideograph as one word; digits,
    ''' punctuation and other scripts add nothing. For example, "Hello 你好" gives 3, and "don't"
    ''' gives 2 because the apostrophe splits the run.
    ''' </summary>
    Public Function CountTextWords(ByVal input As String) As Integer
        Dim latinWord = ""
        Dim wordCount = 0
        ' The appended space ensures a trailing run is flushed inside the loop, and "(MV)" tags
        ' never count.
        input = (input.TrimEnd(" ") & " ").Replace("(MV)", "")
        For Each Word In input
            Dim ChCode As Integer = AscW(Word)
            If Char.IsLetter(Word) AndAlso ChCode <= 127 Then
                'Is Latin Word
                latinWord &= Word
            Else
                If latinWord.Length > 0 Then
                    ' A limit of 1 returns the whole string as a single element, so each run adds
                    ' exactly 1.
                    wordCount += Split(latinWord, " ", 1).Length
                    latinWord = ""
                End If
                ' The CJK Unified Ideographs block; kana and Hangul fall outside it.
                If ChCode >= &H4E00 AndAlso ChCode <= &H9FFF Then
                    'Is Chinese Word
                    wordCount += 1
                End If
            End If
        Next
        ' Flushes a run left over when the string ends in a letter, for example after "(MV)" was
        ' removed.
        If latinWord.Length > 0 Then
            wordCount += Split(latinWord, " ", 1).Length
            latinWord = ""
        End If
        CountTextWords = wordCount
    End Function


    'Parse Video URL
    Public Function ParseVideoUrl(url As String, ByRef source As String, ByRef videoId As String) As Boolean
        url = url.Trim()
        source = ""
        videoId = ""

        ' YouTube
        Dim match = Regex.Match(url, "youtu(?:\.be/|be\.com/(?:watch\?v=|embed/|v/|shorts/))([A-Za-z0-9_-]{11})")
        If match.Success Then
            source = "Youtube"
            videoId = match.Groups(1).Value
            Return True
        End If

        ' Bilibili
        match = Regex.Match(url, "bilibili\.com/video/(BV[0-9A-Za-z]+|av\d+)")
        If match.Success Then
            source = "Bilibili"
            videoId = match.Groups(1).Value
            Return True
        End If

        ' Facebook: watch/?v=ID
        match = Regex.Match(url, "(?:facebook\.com/watch/\?v=|fb\.watch/)([0-9A-Za-z]+)")
        If match.Success Then
            source = "Facebook"
            videoId = match.Groups(1).Value
            Return True
        End If

        ' Facebook: /videos/ID
        match = Regex.Match(url, "facebook\.com/.+/videos/([0-9]+)")
        If match.Success Then
            source = "Facebook"
            videoId = match.Groups(1).Value
            Return True
        End If

        ' No pattern matched; source and videoId remain empty.
        Return False
    End Function

End Module
