''' <summary>
''' Holds a playback panel that always fills this taskbar-hidden tool window. It can fade itself in,
''' and it hands double-clicks and key presses on to Form1 depending on Main's state flags.
''' </summary>
Public Class frmPlayer
    Dim speed As Integer = 5
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Const WS_EX_TOOLWINDOW As Int32 = &H80
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_TOOLWINDOW
            Return cp
        End Get
    End Property
    Private Sub frmPlayer_Load(sender As Object, e As EventArgs) Handles Me.Load
        playPanel.Top = 0
        playPanel.Left = 0
    End Sub

    Private Sub frmPlayer_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The panel is pinned to the origin at load, so matching the form's size here keeps it
        ' covering the whole window.
        playPanel.Width = Me.Width
        playPanel.Height = Me.Height
    End Sub

    Private Sub timerMarkee_Tick(sender As Object, e As EventArgs) Handles timerMarkee.Tick
    End Sub

    ''' <summary>
    ''' Opacity rises by 0.05 every 50 ms, which takes about 20 ticks, or roughly one second. Once
    ''' it reaches 1.0, the timer stops and disposes itself from inside its own handler.
    ''' </summary>
    Public Sub fadein()
        Me.Opacity = 0.0
        Dim timer1 As New Timer
        timer1.Interval = 50
        AddHandler timer1.Tick, Sub(s, e)
                                    If Me.Opacity < 1.0 Then
                                        Me.Opacity += 0.05
                                    Else
                                        timer1.Stop()
                                        timer1.Dispose()
                                    End If
                                End Sub
        timer1.Start()
    End Sub

    Private Sub playPanel_DoubleClick(sender As Object, e As EventArgs) Handles playPanel.DoubleClick
        ' A double-click gives focus to Form1 only while the main screen is the same as the play
        ' screen.
        If Main.mainScreen = Main.playScreen Then
            Form1.Focus()
        End If
    End Sub

    Private Sub frmPlayer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys reach Form1.keyCheck only when Main.remoter is False.
        If Not Main.remoter Then
            Form1.keyCheck(e.KeyCode)
        End If
    End Sub
End Class
