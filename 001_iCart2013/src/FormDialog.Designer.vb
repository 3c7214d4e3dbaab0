<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDialog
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
        Me.LabelMsg = New System.Windows.Forms.Label
        Me.ButtonYes = New System.Windows.Forms.Button
        Me.ButtonNo = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelMsg
        '
        Me.LabelMsg.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelMsg.Location = New System.Drawing.Point(10, 20)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.Size = New System.Drawing.Size(220, 80)
        Me.LabelMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ButtonYes
        '
        Me.ButtonYes.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.ButtonYes.Location = New System.Drawing.Point(20, 110)
        Me.ButtonYes.Name = "ButtonYes"
        Me.ButtonYes.Size = New System.Drawing.Size(90, 40)
        Me.ButtonYes.TabIndex = 0
        Me.ButtonYes.Text = "是"
        '
        'ButtonNo
        '
        Me.ButtonNo.DialogResult = System.Windows.Forms.DialogResult.No
        Me.ButtonNo.Location = New System.Drawing.Point(130, 110)
        Me.ButtonNo.Name = "ButtonNo"
        Me.ButtonNo.Size = New System.Drawing.Size(90, 40)
        Me.ButtonNo.TabIndex = 1
        Me.ButtonNo.Text = "否"
        '
        'FormDialog
        '
        Me.AcceptButton = Me.ButtonYes
        Me.CancelButton = Me.ButtonNo
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 170)
        Me.Controls.Add(Me.ButtonNo)
        Me.Controls.Add(Me.ButtonYes)
        Me.Controls.Add(Me.LabelMsg)
        Me.MinimizeBox = False
        Me.Name = "FormDialog"
        Me.Text = "iCart2013"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents ButtonYes As System.Windows.Forms.Button
    Friend WithEvents ButtonNo As System.Windows.Forms.Button
End Class
