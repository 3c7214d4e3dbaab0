<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSync2
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.ButtonSync = New System.Windows.Forms.Button
        Me.DataGridViewRemoteP = New System.Windows.Forms.DataGrid
        Me.DataGridViewLocal = New System.Windows.Forms.DataGrid
        Me.Timer2 = New System.Windows.Forms.Timer
        Me.LabelInfo = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TimerClose = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'ButtonSync
        '
        Me.ButtonSync.Location = New System.Drawing.Point(12, 3)
        Me.ButtonSync.Name = "ButtonSync"
        Me.ButtonSync.Size = New System.Drawing.Size(111, 27)
        Me.ButtonSync.TabIndex = 1109
        Me.ButtonSync.Text = "同步数据"
        '
        'DataGridViewRemoteP
        '
        Me.DataGridViewRemoteP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewRemoteP.Location = New System.Drawing.Point(12, 36)
        Me.DataGridViewRemoteP.Name = "DataGridViewRemoteP"
        Me.DataGridViewRemoteP.Size = New System.Drawing.Size(110, 197)
        Me.DataGridViewRemoteP.TabIndex = 1110
        '
        'DataGridViewLocal
        '
        Me.DataGridViewLocal.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewLocal.Location = New System.Drawing.Point(127, 36)
        Me.DataGridViewLocal.Name = "DataGridViewLocal"
        Me.DataGridViewLocal.Size = New System.Drawing.Size(110, 197)
        Me.DataGridViewLocal.TabIndex = 1111
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'LabelInfo
        '
        Me.LabelInfo.Location = New System.Drawing.Point(127, 3)
        Me.LabelInfo.Name = "LabelInfo"
        Me.LabelInfo.Size = New System.Drawing.Size(41, 12)
        Me.LabelInfo.Text = "Label1"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 239)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(193, 21)
        '
        'TimerClose
        '
        Me.TimerClose.Interval = 500
        '
        'FormSync2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.LabelInfo)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.DataGridViewLocal)
        Me.Controls.Add(Me.DataGridViewRemoteP)
        Me.Controls.Add(Me.ButtonSync)
        Me.Menu = Me.mainMenu1
        Me.Name = "FormSync2"
        Me.Text = "FormSync2"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonSync As System.Windows.Forms.Button
    Friend WithEvents DataGridViewRemoteP As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridViewLocal As System.Windows.Forms.DataGrid
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LabelInfo As System.Windows.Forms.Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerClose As System.Windows.Forms.Timer
End Class
