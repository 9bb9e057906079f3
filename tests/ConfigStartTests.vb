Imports JetKTVConfig

Public Class ConfigStartTests
    <Fact>
    Public Sub StartWritesDefaultsAndOpensTheSongDatabase()
        Dim work As New Workspace()
        Dim form = Workspace.ShowConfig()
        Try
            ' Right after ShowConfig the settings text already holds these defaults and the song
            ' database is open, which the green song-database label on the form also shows.
            Dim ini As String = work.Ini()
            Assert.Contains("playScreen=1", ini)
            Assert.Contains("RecordType=mp3", ini)
            Assert.Contains("field_04=曲名", ini)
            Assert.True(Main.isDBOpen)
            Assert.Equal(Color.Green, form.labCheckSongDB.ForeColor)
            Assert.Equal("JetKTV系統設定", form.TabControl1.SelectedTab.Text)
            ' A second start reads back what the first start saved.
            form.Close()
            form = Workspace.ShowConfig()
            Assert.Equal(1, Main.playScreen)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CloseClosesBothDatabases()
        Dim work As New Workspace()
        Dim form = Workspace.ShowConfig()
        form.Close()
        Assert.False(Main.isDBOpen)
        ' Setting the connection string of an open connection throws, as OleDb does.
        Main.conn.ConnectionString = Main.conn.ConnectionString
        Main.juyinConn.ConnectionString = Main.juyinConn.ConnectionString
    End Sub
End Class
