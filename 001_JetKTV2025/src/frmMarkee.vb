''' <summary>
''' Scrolls an outlined text banner from right to left across a borderless tool window whose gray
''' background is keyed out, so only the text shows. The tick handler moves the label a fixed number
''' of pixels each tick. Once the label has fully left the left edge, it jumps back to the right
''' edge, gets a random color from the palette filled in at load, and switches between the welcome
''' text and nowPlayTitle. OutlineLabel draws the text with a black halo so it stays readable over
''' any backdrop.
''' </summary>
Public Class frmMarkee
    Public labMarkee As New OutlineLabel
    ''' <summary>
    ''' Pixels the label moves left on each timer tick.
    ''' </summary>
    Dim speed As Integer = 5
    Public nowPlayTitle As String = ""
    Public ktvMarkee As String = "歡迎使用JetKTV 2025 卡拉OK系統，與你共度美好時光。 "
    Public nextTitle As String = ""
    ''' <summary>
    ''' Eleven slots, indices 0 to 10, all filled in frmMarkee_Load.
    ''' </summary>
    Dim markeeColor(10) As Color
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            ' WS_EX_TOOLWINDOW keeps the window off the taskbar and out of the Alt+Tab list.
            Const WS_EX_TOOLWINDOW As Int32 = &H80
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_TOOLWINDOW
            Return cp
        End Get
    End Property
    Private Sub frmMarkee_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' A resize restarts the scroll from just past the right edge.
        labMarkee.Left = Me.Width
        Dim randomCode As Integer
        ' Rnd returns a value in [0,1), so this gives 1 through 10; for example, 0.37 gives
        ' Int(3.7)+1 = 4, and index 0 is never chosen.
        randomCode = Int(10 * Rnd()) + 1
        labMarkee.ForeColor = markeeColor(randomCode)
    End Sub
    Private Sub timerMarkee_Tick(sender As Object, e As EventArgs) Handles timerMarkee.Tick
        labMarkee.Left -= speed
        ' The label is only gone once its right edge passes 0, which happens when Left is below
        ' minus its own width.
        If labMarkee.Left < -labMarkee.Width Then
            labMarkee.Left = Me.Width
            Dim randomCode As Integer
            randomCode = Int(10 * Rnd()) + 1
            labMarkee.ForeColor = markeeColor(randomCode)
            ' With no current title the text stays as it is, so the welcome message repeats.
            If nowPlayTitle <> "" Then
                If labMarkee.Text = nowPlayTitle Then
                    labMarkee.Text = ktvMarkee
                Else
                    labMarkee.Text = nowPlayTitle
                End If
            End If
        End If
    End Sub
    Private Sub frmMarkee_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = Color.Gray
        ' Any gray pixel becomes see-through, which leaves only the painted label visible.
        Me.TransparencyKey = Color.Gray
        labMarkee.Text = ktvMarkee
        labMarkee.AutoSize = True
        ' Takes its position from the designer-placed labMarkeeX, which is then hidden so only
        ' this outlined copy draws.
        labMarkee.Font = labMarkeeX.Font
        labMarkee.Size = labMarkeeX.Size
        labMarkee.Left = labMarkeeX.Left
        labMarkee.Top = labMarkeeX.Top
        Me.Controls.Add(labMarkee)
        labMarkeeX.Visible = False
        ' The 40-point size scales with Main.screenScale, so 1.5 gives 60 points; because AutoSize
        ' is on, the width used for the off-screen test follows the text and font.
        labMarkee.Font = New Font(labMarkeeX.Font.FontFamily, CSng(40 * Main.screenScale), FontStyle.Bold)
        markeeColor(0) = ColorTranslator.FromHtml("#B80D48")
        markeeColor(1) = ColorTranslator.FromHtml("#F29724")
        markeeColor(2) = ColorTranslator.FromHtml("#FFFFFF")
        markeeColor(3) = ColorTranslator.FromHtml("#CD557F")
        markeeColor(4) = ColorTranslator.FromHtml("#40797A")
        markeeColor(5) = ColorTranslator.FromHtml("#D1CB9F")
        markeeColor(6) = ColorTranslator.FromHtml("#5E8F8C")
        markeeColor(7) = ColorTranslator.FromHtml("#73EBEC")
        markeeColor(8) = ColorTranslator.FromHtml("#FFFF80")
        markeeColor(9) = ColorTranslator.FromHtml("#C0DF68")
        markeeColor(10) = ColorTranslator.FromHtml("#C69EB8")
    End Sub
End Class
''' <summary>
''' A Label that paints its text in ForeColor over a black outline instead of using the standard
''' label drawing.
''' </summary>
Public Class OutlineLabel
    Inherits Label
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim OutlineColor As Color = Color.Black
        Dim FillColor As Color = Me.ForeColor
        Dim gs As Graphics = e.Graphics
        Dim sf As StringFormat = New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Redraws the text in black at each offset within 2 pixels, which is 24 copies. The fill
        ' is then drawn last at the true position so it sits on top.
        For x As Integer = -2 To 2
            For y As Integer = -2 To 2
                ' Or checks both sides, so only the centre (0,0) is skipped.
                If x <> 0 Or y <> 0 Then
                    Dim outlineBrush As Brush
                    outlineBrush = New SolidBrush(OutlineColor)
                    gs.DrawString(Me.Text, Me.Font, outlineBrush, New RectangleF(x, y, Width, Height), sf)
                    outlineBrush.Dispose()
                End If
            Next
        Next
        Using fill As New SolidBrush(FillColor)
            gs.DrawString(Me.Text, Me.Font, fill, New RectangleF(0, 0, Width, Height), sf)
        End Using
        sf.Dispose()
    End Sub
End Class
