<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMain))
        Me.ButtonLocal = New System.Windows.Forms.Button()
        Me.ButtonRemote = New System.Windows.Forms.Button()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.ButtonFind = New System.Windows.Forms.Button()
        Me.ButtonSent = New System.Windows.Forms.Button()
        Me.TimerRemoteStatus = New System.Windows.Forms.Timer()
        Me.ButtonExit = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'ButtonLocal
        '
        Me.ButtonLocal.BackColor = System.Drawing.Color.Chartreuse
        resources.ApplyResources(Me.ButtonLocal, "ButtonLocal")
        Me.ButtonLocal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLocal.Name = "ButtonLocal"
        '
        'ButtonRemote
        '
        Me.ButtonRemote.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.ButtonRemote, "ButtonRemote")
        Me.ButtonRemote.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonRemote.Name = "ButtonRemote"
        '
        'StatusBar1
        '
        resources.ApplyResources(Me.StatusBar1, "StatusBar1")
        Me.StatusBar1.Name = "StatusBar1"
        '
        'ButtonFind
        '
        Me.ButtonFind.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.ButtonFind, "ButtonFind")
        Me.ButtonFind.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonFind.Name = "ButtonFind"
        '
        'ButtonSent
        '
        Me.ButtonSent.BackColor = System.Drawing.Color.Fuchsia
        resources.ApplyResources(Me.ButtonSent, "ButtonSent")
        Me.ButtonSent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonSent.Name = "ButtonSent"
        '
        'TimerRemoteStatus
        '
        Me.TimerRemoteStatus.Enabled = True
        Me.TimerRemoteStatus.Interval = 1000
        '
        'ButtonExit
        '
        Me.ButtonExit.BackColor = System.Drawing.Color.CornflowerBlue
        resources.ApplyResources(Me.ButtonExit, "ButtonExit")
        Me.ButtonExit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonExit.Name = "ButtonExit"
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.Name = "LinkLabel1"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ButtonExit)
        Me.Controls.Add(Me.ButtonSent)
        Me.Controls.Add(Me.ButtonFind)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.ButtonRemote)
        Me.Controls.Add(Me.ButtonLocal)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormMain"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonLocal As System.Windows.Forms.Button
    Friend WithEvents ButtonRemote As System.Windows.Forms.Button
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ButtonFind As System.Windows.Forms.Button
    Friend WithEvents ButtonSent As System.Windows.Forms.Button
    Friend WithEvents TimerRemoteStatus As System.Windows.Forms.Timer
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel

End Class
