''' <summary>
''' The player's main window. Its Load starts the program: the settings are read, then the play
''' window covers the play screen and fades in, with the banner across its top.
''' </summary>
Public Class Form1
    Inherits Form

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        StartAPP()
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = ScreenOf(mainScreen).WorkingArea.Location

        Dim playArea As Rectangle = ScreenOf(playScreen).Bounds
        frmPlayer.StartPosition = FormStartPosition.Manual
        frmPlayer.Bounds = playArea
        frmPlayer.Show()
        frmPlayer.fadein()

        ' Owned by the play window, the banner stays above it.
        frmMarkee.StartPosition = FormStartPosition.Manual
        frmMarkee.Location = playArea.Location
        frmMarkee.Width = playArea.Width
        frmMarkee.Show(frmPlayer)
    End Sub

    ''' <summary>
    ''' A saved screen number that this machine lacks falls back to the primary screen.
    ''' </summary>
    Private Function ScreenOf(number As Integer) As Screen
        If number >= 0 AndAlso number < Screen.AllScreens.Length Then Return Screen.AllScreens(number)
        Return Screen.PrimaryScreen
    End Function

    ''' <summary>
    ''' Keys from the play window. Escape closes this window, which ends the program.
    ''' </summary>
    Public Sub keyCheck(key As Keys)
        If key = Keys.Escape Then Me.Close()
    End Sub
End Class
