<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_paraset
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
        Me.Label_hhfh = New System.Windows.Forms.Label()
        Me.TextBox_hhfh = New System.Windows.Forms.TextBox()
        Me.Label_zsfh = New System.Windows.Forms.Label()
        Me.TextBox_zsfh = New System.Windows.Forms.TextBox()
        Me.Label_dcfh = New System.Windows.Forms.Label()
        Me.ComboBox_dcfh = New System.Windows.Forms.ComboBox()
        Me.Label_pxgz = New System.Windows.Forms.Label()
        Me.ComboBox_pxgz = New System.Windows.Forms.ComboBox()
        Me.Label_dmcl = New System.Windows.Forms.Label()
        Me.ComboBox_dmcl = New System.Windows.Forms.ComboBox()
        Me.Button_save = New System.Windows.Forms.Button()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_hhfh
        '
        Me.Label_hhfh.AutoSize = True
        Me.Label_hhfh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_hhfh.Location = New System.Drawing.Point(20, 25)
        Me.Label_hhfh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_hhfh.Name = "Label_hhfh"
        Me.Label_hhfh.TabIndex = 0
        Me.Label_hhfh.Text = "拆分换行标记："
        '
        'TextBox_hhfh
        '
        Me.TextBox_hhfh.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_hhfh.Location = New System.Drawing.Point(140, 20)
        Me.TextBox_hhfh.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_hhfh.Name = "TextBox_hhfh"
        Me.TextBox_hhfh.Size = New System.Drawing.Size(300, 25)
        Me.TextBox_hhfh.TabIndex = 1
        '
        'Label_zsfh
        '
        Me.Label_zsfh.AutoSize = True
        Me.Label_zsfh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_zsfh.Location = New System.Drawing.Point(20, 65)
        Me.Label_zsfh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_zsfh.Name = "Label_zsfh"
        Me.Label_zsfh.TabIndex = 2
        Me.Label_zsfh.Text = "注释符号："
        '
        'TextBox_zsfh
        '
        Me.TextBox_zsfh.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_zsfh.Location = New System.Drawing.Point(140, 60)
        Me.TextBox_zsfh.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_zsfh.Name = "TextBox_zsfh"
        Me.TextBox_zsfh.Size = New System.Drawing.Size(300, 25)
        Me.TextBox_zsfh.TabIndex = 3
        '
        'Label_dcfh
        '
        Me.Label_dcfh.AutoSize = True
        Me.Label_dcfh.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_dcfh.Location = New System.Drawing.Point(20, 105)
        Me.Label_dcfh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_dcfh.Name = "Label_dcfh"
        Me.Label_dcfh.TabIndex = 4
        Me.Label_dcfh.Text = "导出分隔符："
        '
        'ComboBox_dcfh
        '
        Me.ComboBox_dcfh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.ComboBox_dcfh.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_dcfh.Items.AddRange(New Object() {"空格", "回车符", "分号半角", "分号全角", "顿号"})
        Me.ComboBox_dcfh.Location = New System.Drawing.Point(140, 100)
        Me.ComboBox_dcfh.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_dcfh.Name = "ComboBox_dcfh"
        Me.ComboBox_dcfh.Size = New System.Drawing.Size(300, 25)
        Me.ComboBox_dcfh.TabIndex = 5
        '
        'Label_pxgz
        '
        Me.Label_pxgz.AutoSize = True
        Me.Label_pxgz.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_pxgz.Location = New System.Drawing.Point(20, 145)
        Me.Label_pxgz.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_pxgz.Name = "Label_pxgz"
        Me.Label_pxgz.TabIndex = 6
        Me.Label_pxgz.Text = "排序规则："
        '
        'ComboBox_pxgz
        '
        Me.ComboBox_pxgz.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_pxgz.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_pxgz.Items.AddRange(New Object() {"0：先比较第一个字的笔画和笔顺", "1：先比较三个字的笔画"})
        Me.ComboBox_pxgz.Location = New System.Drawing.Point(140, 140)
        Me.ComboBox_pxgz.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_pxgz.Name = "ComboBox_pxgz"
        Me.ComboBox_pxgz.Size = New System.Drawing.Size(300, 25)
        Me.ComboBox_pxgz.TabIndex = 7
        '
        'Label_dmcl
        '
        Me.Label_dmcl.AutoSize = True
        Me.Label_dmcl.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label_dmcl.Location = New System.Drawing.Point(20, 185)
        Me.Label_dmcl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_dmcl.Name = "Label_dmcl"
        Me.Label_dmcl.TabIndex = 8
        Me.Label_dmcl.Text = "单名处理："
        '
        'ComboBox_dmcl
        '
        Me.ComboBox_dmcl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_dmcl.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ComboBox_dmcl.Items.AddRange(New Object() {"0：第二个字按第三个字排序", "1：第二个字按第二个字排序"})
        Me.ComboBox_dmcl.Location = New System.Drawing.Point(140, 180)
        Me.ComboBox_dmcl.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboBox_dmcl.Name = "ComboBox_dmcl"
        Me.ComboBox_dmcl.Size = New System.Drawing.Size(300, 25)
        Me.ComboBox_dmcl.TabIndex = 9
        '
        'Button_save
        '
        Me.Button_save.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_save.Location = New System.Drawing.Point(236, 225)
        Me.Button_save.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(97, 30)
        Me.Button_save.TabIndex = 10
        Me.Button_save.Text = "保存"
        Me.Button_save.UseVisualStyleBackColor = True
        '
        'Button_close
        '
        Me.Button_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_close.Location = New System.Drawing.Point(343, 225)
        Me.Button_close.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(97, 30)
        Me.Button_close.TabIndex = 11
        Me.Button_close.Text = "关闭"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'Form_paraset
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CadetBlue
        Me.ClientSize = New System.Drawing.Size(460, 270)
        Me.Controls.Add(Me.Button_close)
        Me.Controls.Add(Me.Button_save)
        Me.Controls.Add(Me.ComboBox_dmcl)
        Me.Controls.Add(Me.Label_dmcl)
        Me.Controls.Add(Me.ComboBox_pxgz)
        Me.Controls.Add(Me.Label_pxgz)
        Me.Controls.Add(Me.ComboBox_dcfh)
        Me.Controls.Add(Me.Label_dcfh)
        Me.Controls.Add(Me.TextBox_zsfh)
        Me.Controls.Add(Me.Label_zsfh)
        Me.Controls.Add(Me.TextBox_hhfh)
        Me.Controls.Add(Me.Label_hhfh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_paraset"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "参数设置"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_hhfh As System.Windows.Forms.Label
    Friend WithEvents TextBox_hhfh As System.Windows.Forms.TextBox
    Friend WithEvents Label_zsfh As System.Windows.Forms.Label
    Friend WithEvents TextBox_zsfh As System.Windows.Forms.TextBox
    Friend WithEvents Label_dcfh As System.Windows.Forms.Label
    Friend WithEvents ComboBox_dcfh As System.Windows.Forms.ComboBox
    Friend WithEvents Label_pxgz As System.Windows.Forms.Label
    Friend WithEvents ComboBox_pxgz As System.Windows.Forms.ComboBox
    Friend WithEvents Label_dmcl As System.Windows.Forms.Label
    Friend WithEvents ComboBox_dmcl As System.Windows.Forms.ComboBox
    Friend WithEvents Button_save As System.Windows.Forms.Button
    Friend WithEvents Button_close As System.Windows.Forms.Button

End Class
