<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormProductDetalis
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.PictureBoxRemote = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelP5 = New System.Windows.Forms.Label()
        Me.LabelP4 = New System.Windows.Forms.Label()
        Me.LabelP2 = New System.Windows.Forms.Label()
        Me.LabelP3 = New System.Windows.Forms.Label()
        Me.LabelP1 = New System.Windows.Forms.Label()
        Me.DataGridViewSQLResult = New System.Windows.Forms.DataGrid()
        Me.ButtonNext = New System.Windows.Forms.Button()
        Me.ButtonPre = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem3)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        'MenuItem3
        '
        Me.MenuItem3.Text = "下一个"
        '
        'PictureBoxRemote
        '
        Me.PictureBoxRemote.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxRemote.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.PictureBoxRemote.Location = New System.Drawing.Point(0, 113)
        Me.PictureBoxRemote.Name = "PictureBoxRemote"
        Me.PictureBoxRemote.Size = New System.Drawing.Size(240, 155)
        Me.PictureBoxRemote.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.Text = "名称"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 20)
        Me.Label2.Text = "编号"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.Text = "条码"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 20)
        Me.Label4.Text = "库存"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 20)
        Me.Label5.Text = "卖价"
        '
        'LabelP5
        '
        Me.LabelP5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelP5.Location = New System.Drawing.Point(48, 87)
        Me.LabelP5.Name = "LabelP5"
        Me.LabelP5.Size = New System.Drawing.Size(72, 20)
        Me.LabelP5.Text = "卖价"
        '
        'LabelP4
        '
        Me.LabelP4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelP4.Location = New System.Drawing.Point(48, 67)
        Me.LabelP4.Name = "LabelP4"
        Me.LabelP4.Size = New System.Drawing.Size(72, 20)
        Me.LabelP4.Text = "库存"
        '
        'LabelP2
        '
        Me.LabelP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelP2.Location = New System.Drawing.Point(48, 27)
        Me.LabelP2.Name = "LabelP2"
        Me.LabelP2.Size = New System.Drawing.Size(180, 20)
        Me.LabelP2.Text = "条码"
        '
        'LabelP3
        '
        Me.LabelP3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelP3.Location = New System.Drawing.Point(48, 47)
        Me.LabelP3.Name = "LabelP3"
        Me.LabelP3.Size = New System.Drawing.Size(180, 20)
        Me.LabelP3.Text = "编号"
        '
        'LabelP1
        '
        Me.LabelP1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelP1.Location = New System.Drawing.Point(48, 7)
        Me.LabelP1.Name = "LabelP1"
        Me.LabelP1.Size = New System.Drawing.Size(180, 20)
        Me.LabelP1.Text = "名称"
        '
        'DataGridViewSQLResult
        '
        Me.DataGridViewSQLResult.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewSQLResult.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DataGridViewSQLResult.Location = New System.Drawing.Point(1, 135)
        Me.DataGridViewSQLResult.Name = "DataGridViewSQLResult"
        Me.DataGridViewSQLResult.Size = New System.Drawing.Size(238, 106)
        Me.DataGridViewSQLResult.TabIndex = 21
        '
        'ButtonNext
        '
        Me.ButtonNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonNext.BackColor = System.Drawing.Color.White
        Me.ButtonNext.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonNext.ForeColor = System.Drawing.Color.Teal
        Me.ButtonNext.Location = New System.Drawing.Point(183, 70)
        Me.ButtonNext.Name = "ButtonNext"
        Me.ButtonNext.Size = New System.Drawing.Size(51, 37)
        Me.ButtonNext.TabIndex = 22
        Me.ButtonNext.Text = ">>"
        '
        'ButtonPre
        '
        Me.ButtonPre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonPre.BackColor = System.Drawing.Color.White
        Me.ButtonPre.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPre.ForeColor = System.Drawing.Color.Teal
        Me.ButtonPre.Location = New System.Drawing.Point(126, 70)
        Me.ButtonPre.Name = "ButtonPre"
        Me.ButtonPre.Size = New System.Drawing.Size(51, 37)
        Me.ButtonPre.TabIndex = 23
        Me.ButtonPre.Text = "<<"
        '
        'FormProductDetalis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.ButtonPre)
        Me.Controls.Add(Me.ButtonNext)
        Me.Controls.Add(Me.LabelP5)
        Me.Controls.Add(Me.LabelP4)
        Me.Controls.Add(Me.LabelP2)
        Me.Controls.Add(Me.LabelP3)
        Me.Controls.Add(Me.LabelP1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBoxRemote)
        Me.Controls.Add(Me.DataGridViewSQLResult)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "FormProductDetalis"
        Me.Text = "商品详细资料"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxRemote As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LabelP5 As System.Windows.Forms.Label
    Friend WithEvents LabelP4 As System.Windows.Forms.Label
    Friend WithEvents LabelP2 As System.Windows.Forms.Label
    Friend WithEvents LabelP3 As System.Windows.Forms.Label
    Friend WithEvents LabelP1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewSQLResult As System.Windows.Forms.DataGrid
    Friend WithEvents ButtonNext As System.Windows.Forms.Button
    Friend WithEvents ButtonPre As System.Windows.Forms.Button
End Class
