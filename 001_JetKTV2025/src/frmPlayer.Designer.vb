<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPlayer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayer))
        playPanel = New Panel()
        timerMarkee = New Timer(components)
        SuspendLayout()
        ' 
        ' playPanel
        ' 
        playPanel.BackColor = SystemColors.ActiveCaptionText
        playPanel.BackgroundImage = CType(resources.GetObject("playPanel.BackgroundImage"), Image)
        playPanel.BackgroundImageLayout = ImageLayout.Zoom
        playPanel.Location = New Point(56, 125)
        playPanel.Name = "playPanel"
        playPanel.Size = New Size(1055, 301)
        playPanel.TabIndex = 0
        ' 
        ' timerMarkee
        ' 
        timerMarkee.Interval = 40
        ' 
        ' frmPlayer
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1229, 607)
        Controls.Add(playPanel)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        Name = "frmPlayer"
        Opacity = 0R
        ShowInTaskbar = False
        Text = "frmPlayer"
        ResumeLayout(False)
    End Sub
    Friend WithEvents playPanel As Panel
    Friend WithEvents timerMarkee As Timer
End Class
