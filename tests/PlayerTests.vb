Imports JetKTV2025

''' <summary>
''' Each test gets a fresh instance, so the Workspace field gives every test its own folder and
''' current directory, and Dispose closes whatever forms that test left open.
''' </summary>
Public Class PlayerTests
    Implements IDisposable

    Private ReadOnly work As New Workspace()

    ''' <summary>
    ''' Showing the default Form1 and pumping messages once lets its startup handlers run before the
    ''' caller inspects the player and banner forms.
    ''' </summary>
    Private Shared Function StartPlayer() As Form1
        Dim main = JetKTV2025.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is a copy because closing a form removes it from Application.OpenForms, which
        ' cannot change while it is being enumerated directly.
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Close()
        Next
    End Sub

    <Fact>
    Public Sub StartCoversThePlayScreenAndFadesIn()
        ' First start: playScreen is saved as 1, which this one-screen machine lacks.
        StartPlayer()
        Dim player = JetKTV2025.My.MyProject.Forms.frmPlayer, banner = JetKTV2025.My.MyProject.Forms.frmMarkee
        Dim area As Rectangle = Screen.PrimaryScreen.Bounds
        ' The unavailable screen index is kept as 1, while the player still fills the primary
        ' screen's bounds.
        Assert.Equal(1, Main.playScreen)
        Assert.Equal(area, player.Bounds)
        Assert.True(banner.Visible)
        Assert.Equal(area.Location, banner.Location)
        Assert.Equal(area.Width, banner.Width)
        Assert.Same(player, banner.Owner)
        ' The loop polls for up to three seconds and pumps messages every 20 ms so the fade can
        ' advance; the exact 1.0 check means the fade must finish at full opacity.
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While player.Opacity < 1 AndAlso waited.ElapsedMilliseconds < 3000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Assert.Equal(1.0, player.Opacity)
    End Sub

    <Fact>
    Public Sub BannerScrollsAndSwapsToTheTitleAtTheRightEdge()
        Main.screenScale = 1.5D
        Dim banner As New frmMarkee()
        banner.Show()
        ' With the timer stopped, the label moves only on the OnTick calls raised by hand, so
        ' every position check is deterministic.
        banner.timerMarkee.Stop()
        Dim label = banner.labMarkee
        Assert.Equal(60, label.Font.SizeInPoints, 1)

        Dim left As Integer = label.Left
        Workspace.Raise(banner.timerMarkee, "OnTick", EventArgs.Empty)
        ' Each tick moves the label 5 pixels left.
        Assert.Equal(left - 5, label.Left)

        ' Without a title the welcome text comes round again.
        label.Left = -label.Width
        ' Once the label is fully off the left edge (Left = -Width), the next tick puts it back at
        ' the banner's right edge.
        Workspace.Raise(banner.timerMarkee, "OnTick", EventArgs.Empty)
        Assert.Equal(banner.Width, label.Left)
        Assert.Equal(banner.ktvMarkee, label.Text)

        banner.nowPlayTitle = "Song A"
        label.Left = 100
        ' A tick in mid-scroll keeps the welcome text; only a wrap swaps the text, which
        ' alternates welcome, title, welcome.
        Workspace.Raise(banner.timerMarkee, "OnTick", EventArgs.Empty)
        Assert.Equal(banner.ktvMarkee, label.Text)
        label.Left = -label.Width
        Workspace.Raise(banner.timerMarkee, "OnTick", EventArgs.Empty)
        Assert.Equal("Song A", label.Text)
        label.Left = -label.Width
        Workspace.Raise(banner.timerMarkee, "OnTick", EventArgs.Empty)
        Assert.Equal(banner.ktvMarkee, label.Text)
        ' screenScale is shared state, so it is set back to 1 for later tests.
        Main.screenScale = 1
    End Sub

    <Fact>
    Public Sub KeysReachKeyCheckOnlyWithoutTheRemoteAndEscapeEnds()
        Dim main = StartPlayer()
        Dim player = JetKTV2025.My.MyProject.Forms.frmPlayer
        ' While remoter is True, Escape is ignored and the main form survives.
        JetKTV2025.Main.remoter = True
        Workspace.Raise(player, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(main.IsDisposed)

        JetKTV2025.Main.remoter = False
        ' Without the remote, Space does not end the program but Escape disposes the main form.
        Workspace.Raise(player, "OnKeyDown", New KeyEventArgs(Keys.Space))
        Assert.False(main.IsDisposed)
        Workspace.Raise(player, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(main.IsDisposed)
    End Sub

    <Fact>
    Public Sub DoubleClickFocusesTheMainWindowOnlyOnTheSameScreen()
        Dim main = StartPlayer()
        Dim player = JetKTV2025.My.MyProject.Forms.frmPlayer
        ' The player takes focus first, so main.Focused starts False and only the double-click can
        ' give focus back.
        player.Focus()
        Application.DoEvents()
        ' With main screen 0 and play screen 1 the double-click leaves focus alone; once both are
        ' 0 it focuses the main window.
        JetKTV2025.Main.mainScreen = 0
        JetKTV2025.Main.playScreen = 1
        Workspace.Raise(player.playPanel, "OnDoubleClick", EventArgs.Empty)
        Application.DoEvents()
        Assert.False(main.Focused)

        JetKTV2025.Main.playScreen = 0
        Workspace.Raise(player.playPanel, "OnDoubleClick", EventArgs.Empty)
        Application.DoEvents()
        Assert.True(main.Focused)
    End Sub
End Class
