<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTestDetalles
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
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.条码Label1 = New System.Windows.Forms.Label
        Me.商品Label1 = New System.Windows.Forms.Label
        Me.编号Label1 = New System.Windows.Forms.Label
        Me.库存Label1 = New System.Windows.Forms.Label
        Me.售价Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Dim 条码Label As System.Windows.Forms.Label
        Dim 商品Label As System.Windows.Forms.Label
        Dim 编号Label As System.Windows.Forms.Label
        Dim 库存Label As System.Windows.Forms.Label
        Dim 售价Label As System.Windows.Forms.Label
        条码Label = New System.Windows.Forms.Label
        商品Label = New System.Windows.Forms.Label
        编号Label = New System.Windows.Forms.Label
        库存Label = New System.Windows.Forms.Label
        售价Label = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        '条码Label
        '
        条码Label.Dock = System.Windows.Forms.DockStyle.Top
        条码Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        条码Label.Location = New System.Drawing.Point(0, 0)
        条码Label.Name = "条码Label"
        条码Label.Size = New System.Drawing.Size(240, 21)
        条码Label.Text = "条码:"
        '
        '商品Label
        '
        商品Label.Dock = System.Windows.Forms.DockStyle.Top
        商品Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        商品Label.Location = New System.Drawing.Point(0, 82)
        商品Label.Name = "商品Label"
        商品Label.Size = New System.Drawing.Size(240, 21)
        商品Label.Text = "商品:"
        '
        '编号Label
        '
        编号Label.Dock = System.Windows.Forms.DockStyle.Top
        编号Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        编号Label.Location = New System.Drawing.Point(0, 41)
        编号Label.Name = "编号Label"
        编号Label.Size = New System.Drawing.Size(240, 21)
        编号Label.Text = "编号:"
        '
        '库存Label
        '
        库存Label.Dock = System.Windows.Forms.DockStyle.Top
        库存Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        库存Label.Location = New System.Drawing.Point(0, 164)
        库存Label.Name = "库存Label"
        库存Label.Size = New System.Drawing.Size(240, 21)
        库存Label.Text = "库存:"
        '
        '售价Label
        '
        售价Label.Dock = System.Windows.Forms.DockStyle.Top
        售价Label.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        售价Label.Location = New System.Drawing.Point(0, 123)
        售价Label.Name = "售价Label"
        售价Label.Size = New System.Drawing.Size(240, 21)
        售价Label.Text = "售价:"
        '
        'mainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "返回"
        '
        '条码Label1
        '
        Me.条码Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.条码Label1.Location = New System.Drawing.Point(0, 21)
        Me.条码Label1.Name = "条码Label1"
        Me.条码Label1.Size = New System.Drawing.Size(240, 20)
        '
        '商品Label1
        '
        Me.商品Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.商品Label1.Location = New System.Drawing.Point(0, 103)
        Me.商品Label1.Name = "商品Label1"
        Me.商品Label1.Size = New System.Drawing.Size(240, 20)
        '
        '编号Label1
        '
        Me.编号Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.编号Label1.Location = New System.Drawing.Point(0, 62)
        Me.编号Label1.Name = "编号Label1"
        Me.编号Label1.Size = New System.Drawing.Size(240, 20)
        '
        '库存Label1
        '
        Me.库存Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.库存Label1.Location = New System.Drawing.Point(0, 185)
        Me.库存Label1.Name = "库存Label1"
        Me.库存Label1.Size = New System.Drawing.Size(240, 20)
        '
        '售价Label1
        '
        Me.售价Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.售价Label1.Location = New System.Drawing.Point(0, 144)
        Me.售价Label1.Name = "售价Label1"
        Me.售价Label1.Size = New System.Drawing.Size(240, 20)
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Location = New System.Drawing.Point(3, 202)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(234, 199)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.Visible = False
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "*"
        '
        'FormTestDetalles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 418)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.库存Label1)
        Me.Controls.Add(库存Label)
        Me.Controls.Add(Me.售价Label1)
        Me.Controls.Add(售价Label)
        Me.Controls.Add(Me.商品Label1)
        Me.Controls.Add(商品Label)
        Me.Controls.Add(Me.编号Label1)
        Me.Controls.Add(编号Label)
        Me.Controls.Add(Me.条码Label1)
        Me.Controls.Add(条码Label)
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "FormTestDetalles"
        Me.Text = "详细资料"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 条码Label1 As System.Windows.Forms.Label
    Friend WithEvents 商品Label1 As System.Windows.Forms.Label
    Friend WithEvents 编号Label1 As System.Windows.Forms.Label
    Friend WithEvents 库存Label1 As System.Windows.Forms.Label
    Friend WithEvents 售价Label1 As System.Windows.Forms.Label
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
End Class
