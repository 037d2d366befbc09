<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.btnzhh4 = New System.Windows.Forms.Button()
        Me.DataGridView_xminfo = New System.Windows.Forms.DataGridView()
        Me.TextBoxpaixuhou = New System.Windows.Forms.TextBox()
        Me.btnzhh3 = New System.Windows.Forms.Button()
        Me.btnzhh2 = New System.Windows.Forms.Button()
        Me.TextBoxtiquhou = New System.Windows.Forms.TextBox()
        Me.TextBoxhuafenhou = New System.Windows.Forms.TextBox()
        Me.TxtBoxchushi = New System.Windows.Forms.TextBox()
        Me.Btnzh1 = New System.Windows.Forms.Button()
        Me.ChBox_2 = New System.Windows.Forms.CheckBox()
        Me.ChBox_3 = New System.Windows.Forms.CheckBox()
        Me.Btn_copy_2 = New System.Windows.Forms.Button()
        Me.Btn_copy_3 = New System.Windows.Forms.Button()
        Me.Btn_copy_4 = New System.Windows.Forms.Button()
        Me.Btnpata_set = New System.Windows.Forms.Button()
        Me.Button_systemabout = New System.Windows.Forms.Button()
        Me.Buttonclr = New System.Windows.Forms.Button()
        CType(Me.DataGridView_xminfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(15, 742)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(833, 29)
        Me.ProgressBar1.TabIndex = 55
        '
        'btnzhh4
        '
        Me.btnzhh4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnzhh4.Location = New System.Drawing.Point(704, 706)
        Me.btnzhh4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnzhh4.Name = "btnzhh4"
        Me.btnzhh4.Size = New System.Drawing.Size(144, 30)
        Me.btnzhh4.TabIndex = 69
        Me.btnzhh4.Text = "排序详细>>"
        Me.btnzhh4.UseVisualStyleBackColor = True
        '
        'DataGridView_xminfo
        '
        Me.DataGridView_xminfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("宋体", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_xminfo.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_xminfo.Location = New System.Drawing.Point(863, 18)
        Me.DataGridView_xminfo.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView_xminfo.Name = "DataGridView_xminfo"
        Me.DataGridView_xminfo.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_xminfo.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_xminfo.RowHeadersWidth = 20
        Me.DataGridView_xminfo.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.DataGridView_xminfo.RowTemplate.Height = 23
        Me.DataGridView_xminfo.Size = New System.Drawing.Size(480, 754)
        Me.DataGridView_xminfo.TabIndex = 68
        '
        'TextBoxpaixuhou
        '
        Me.TextBoxpaixuhou.BackColor = System.Drawing.Color.Silver
        Me.TextBoxpaixuhou.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxpaixuhou.Location = New System.Drawing.Point(705, 51)
        Me.TextBoxpaixuhou.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxpaixuhou.Multiline = True
        Me.TextBoxpaixuhou.Name = "TextBoxpaixuhou"
        Me.TextBoxpaixuhou.ReadOnly = True
        Me.TextBoxpaixuhou.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxpaixuhou.Size = New System.Drawing.Size(145, 646)
        Me.TextBoxpaixuhou.TabIndex = 67
        Me.TextBoxpaixuhou.WordWrap = False
        '
        'btnzhh3
        '
        Me.btnzhh3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnzhh3.Location = New System.Drawing.Point(501, 706)
        Me.btnzhh3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnzhh3.Name = "btnzhh3"
        Me.btnzhh3.Size = New System.Drawing.Size(185, 30)
        Me.btnzhh3.TabIndex = 66
        Me.btnzhh3.Text = "3、提取后排序>>"
        Me.btnzhh3.UseVisualStyleBackColor = True
        '
        'btnzhh2
        '
        Me.btnzhh2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnzhh2.Location = New System.Drawing.Point(257, 706)
        Me.btnzhh2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnzhh2.Name = "btnzhh2"
        Me.btnzhh2.Size = New System.Drawing.Size(224, 30)
        Me.btnzhh2.TabIndex = 65
        Me.btnzhh2.Text = "2、整理后提取>>"
        Me.btnzhh2.UseVisualStyleBackColor = True
        '
        'TextBoxtiquhou
        '
        Me.TextBoxtiquhou.BackColor = System.Drawing.Color.Silver
        Me.TextBoxtiquhou.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxtiquhou.Location = New System.Drawing.Point(501, 51)
        Me.TextBoxtiquhou.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxtiquhou.Multiline = True
        Me.TextBoxtiquhou.Name = "TextBoxtiquhou"
        Me.TextBoxtiquhou.ReadOnly = True
        Me.TextBoxtiquhou.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxtiquhou.Size = New System.Drawing.Size(185, 646)
        Me.TextBoxtiquhou.TabIndex = 64
        Me.TextBoxtiquhou.WordWrap = False
        '
        'TextBoxhuafenhou
        '
        Me.TextBoxhuafenhou.BackColor = System.Drawing.Color.Silver
        Me.TextBoxhuafenhou.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBoxhuafenhou.Location = New System.Drawing.Point(257, 51)
        Me.TextBoxhuafenhou.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBoxhuafenhou.Multiline = True
        Me.TextBoxhuafenhou.Name = "TextBoxhuafenhou"
        Me.TextBoxhuafenhou.ReadOnly = True
        Me.TextBoxhuafenhou.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBoxhuafenhou.Size = New System.Drawing.Size(225, 646)
        Me.TextBoxhuafenhou.TabIndex = 63
        Me.TextBoxhuafenhou.WordWrap = False
        '
        'TxtBoxchushi
        '
        Me.TxtBoxchushi.BackColor = System.Drawing.Color.Silver
        Me.TxtBoxchushi.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtBoxchushi.Location = New System.Drawing.Point(15, 51)
        Me.TxtBoxchushi.Margin = New System.Windows.Forms.Padding(4)
        Me.TxtBoxchushi.Multiline = True
        Me.TxtBoxchushi.Name = "TxtBoxchushi"
        Me.TxtBoxchushi.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TxtBoxchushi.Size = New System.Drawing.Size(225, 646)
        Me.TxtBoxchushi.TabIndex = 62
        '
        'Btnzh1
        '
        Me.Btnzh1.BackColor = System.Drawing.Color.Lime
        Me.Btnzh1.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnzh1.Location = New System.Drawing.Point(75, 706)
        Me.Btnzh1.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnzh1.Name = "Btnzh1"
        Me.Btnzh1.Size = New System.Drawing.Size(172, 30)
        Me.Btnzh1.TabIndex = 61
        Me.Btnzh1.Text = "1、原始数据整理>>"
        Me.Btnzh1.UseVisualStyleBackColor = False
        '
        'ChBox_2
        '
        Me.ChBox_2.AutoSize = True
        Me.ChBox_2.Location = New System.Drawing.Point(273, 24)
        Me.ChBox_2.Margin = New System.Windows.Forms.Padding(4)
        Me.ChBox_2.Name = "ChBox_2"
        Me.ChBox_2.Size = New System.Drawing.Size(89, 19)
        Me.ChBox_2.TabIndex = 71
        Me.ChBox_2.Text = "排序同步"
        Me.ChBox_2.UseVisualStyleBackColor = True
        '
        'ChBox_3
        '
        Me.ChBox_3.AutoSize = True
        Me.ChBox_3.Location = New System.Drawing.Point(501, 24)
        Me.ChBox_3.Margin = New System.Windows.Forms.Padding(4)
        Me.ChBox_3.Name = "ChBox_3"
        Me.ChBox_3.Size = New System.Drawing.Size(89, 19)
        Me.ChBox_3.TabIndex = 72
        Me.ChBox_3.Text = "排序同步"
        Me.ChBox_3.UseVisualStyleBackColor = True
        '
        'Btn_copy_2
        '
        Me.Btn_copy_2.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_copy_2.Location = New System.Drawing.Point(372, 18)
        Me.Btn_copy_2.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_copy_2.Name = "Btn_copy_2"
        Me.Btn_copy_2.Size = New System.Drawing.Size(96, 30)
        Me.Btn_copy_2.TabIndex = 74
        Me.Btn_copy_2.Text = "复制导出"
        Me.Btn_copy_2.UseVisualStyleBackColor = True
        '
        'Btn_copy_3
        '
        Me.Btn_copy_3.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_copy_3.Location = New System.Drawing.Point(597, 18)
        Me.Btn_copy_3.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_copy_3.Name = "Btn_copy_3"
        Me.Btn_copy_3.Size = New System.Drawing.Size(89, 30)
        Me.Btn_copy_3.TabIndex = 75
        Me.Btn_copy_3.Text = "复制导出"
        Me.Btn_copy_3.UseVisualStyleBackColor = True
        '
        'Btn_copy_4
        '
        Me.Btn_copy_4.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btn_copy_4.Location = New System.Drawing.Point(723, 18)
        Me.Btn_copy_4.Margin = New System.Windows.Forms.Padding(4)
        Me.Btn_copy_4.Name = "Btn_copy_4"
        Me.Btn_copy_4.Size = New System.Drawing.Size(97, 30)
        Me.Btn_copy_4.TabIndex = 76
        Me.Btn_copy_4.Text = "复制导出"
        Me.Btn_copy_4.UseVisualStyleBackColor = True
        '
        'Btnpata_set
        '
        Me.Btnpata_set.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Btnpata_set.Location = New System.Drawing.Point(131, 15)
        Me.Btnpata_set.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnpata_set.Name = "Btnpata_set"
        Me.Btnpata_set.Size = New System.Drawing.Size(97, 30)
        Me.Btnpata_set.TabIndex = 77
        Me.Btnpata_set.Text = "参数设置"
        Me.Btnpata_set.UseVisualStyleBackColor = True
        '
        'Button_systemabout
        '
        Me.Button_systemabout.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_systemabout.Location = New System.Drawing.Point(25, 15)
        Me.Button_systemabout.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_systemabout.Name = "Button_systemabout"
        Me.Button_systemabout.Size = New System.Drawing.Size(97, 30)
        Me.Button_systemabout.TabIndex = 78
        Me.Button_systemabout.Text = "系统说明"
        Me.Button_systemabout.UseVisualStyleBackColor = True
        '
        'Buttonclr
        '
        Me.Buttonclr.BackColor = System.Drawing.Color.Lime
        Me.Buttonclr.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Buttonclr.Location = New System.Drawing.Point(15, 705)
        Me.Buttonclr.Margin = New System.Windows.Forms.Padding(4)
        Me.Buttonclr.Name = "Buttonclr"
        Me.Buttonclr.Size = New System.Drawing.Size(52, 30)
        Me.Buttonclr.TabIndex = 79
        Me.Buttonclr.Text = "清空"
        Me.Buttonclr.UseVisualStyleBackColor = False
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CadetBlue
        Me.ClientSize = New System.Drawing.Size(1355, 786)
        Me.Controls.Add(Me.Buttonclr)
        Me.Controls.Add(Me.Button_systemabout)
        Me.Controls.Add(Me.Btnpata_set)
        Me.Controls.Add(Me.Btn_copy_4)
        Me.Controls.Add(Me.Btn_copy_3)
        Me.Controls.Add(Me.Btn_copy_2)
        Me.Controls.Add(Me.ChBox_3)
        Me.Controls.Add(Me.ChBox_2)
        Me.Controls.Add(Me.btnzhh4)
        Me.Controls.Add(Me.DataGridView_xminfo)
        Me.Controls.Add(Me.TextBoxpaixuhou)
        Me.Controls.Add(Me.btnzhh3)
        Me.Controls.Add(Me.btnzhh2)
        Me.Controls.Add(Me.TextBoxtiquhou)
        Me.Controls.Add(Me.TextBoxhuafenhou)
        Me.Controls.Add(Me.TxtBoxchushi)
        Me.Controls.Add(Me.Btnzh1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "兴远姓名笔画自动排序系统V3.0-32/64位兼容试用版"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView_xminfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnzhh4 As System.Windows.Forms.Button
    Friend WithEvents DataGridView_xminfo As System.Windows.Forms.DataGridView
    Friend WithEvents TextBoxpaixuhou As System.Windows.Forms.TextBox
    Friend WithEvents btnzhh3 As System.Windows.Forms.Button
    Friend WithEvents btnzhh2 As System.Windows.Forms.Button
    Friend WithEvents TextBoxtiquhou As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxhuafenhou As System.Windows.Forms.TextBox
    Friend WithEvents TxtBoxchushi As System.Windows.Forms.TextBox
    Friend WithEvents Btnzh1 As System.Windows.Forms.Button
    Friend WithEvents ChBox_2 As System.Windows.Forms.CheckBox
    Friend WithEvents ChBox_3 As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_copy_2 As System.Windows.Forms.Button
    Friend WithEvents Btn_copy_3 As System.Windows.Forms.Button
    Friend WithEvents Btn_copy_4 As System.Windows.Forms.Button
    Friend WithEvents Btnpata_set As System.Windows.Forms.Button
    Friend WithEvents Button_systemabout As System.Windows.Forms.Button
    Friend WithEvents Buttonclr As System.Windows.Forms.Button

End Class
