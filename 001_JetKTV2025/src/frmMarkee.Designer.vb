<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMarkee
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMarkee))
        labMarkeeX = New Label()
        timerMarkee = New Timer(components)
        SuspendLayout()
        ' 
        ' labMarkeeX
        ' 
        labMarkeeX.AutoSize = True
        labMarkeeX.BackColor = Color.Transparent
        labMarkeeX.Font = New Font("微軟正黑體", 40F, FontStyle.Bold, GraphicsUnit.Point, CByte(136))
        labMarkeeX.ForeColor = Color.Navy
        labMarkeeX.Location = New Point(118, 9)
        labMarkeeX.Name = "labMarkeeX"
        labMarkeeX.Size = New Size(1415, 68)
        labMarkeeX.TabIndex = 7
        labMarkeeX.Text = "歡迎使用JetKTV 2025 卡拉OK系統，與你共度美好時光。"
        labMarkeeX.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' timerMarkee
        ' 
        timerMarkee.Enabled = True
        timerMarkee.Interval = 40
        ' 
        ' frmMarkee
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        CausesValidation = False
        ClientSize = New Size(1363, 79)
        ControlBox = False
        Controls.Add(labMarkeeX)
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        Name = "frmMarkee"
        Opacity = 0.8R
        ShowInTaskbar = False
        SizeGripStyle = SizeGripStyle.Hide
        Text = "frmMarkee"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Friend WithEvents labMarkeeX As Label
    Friend WithEvents timerMarkee As Timer
End Class
