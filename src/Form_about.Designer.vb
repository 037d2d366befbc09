<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_about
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
        Me.TextBox_about = New System.Windows.Forms.TextBox()
        Me.Button_close = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_about
        '
        Me.TextBox_about.BackColor = System.Drawing.Color.Silver
        Me.TextBox_about.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox_about.Location = New System.Drawing.Point(15, 15)
        Me.TextBox_about.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox_about.Multiline = True
        Me.TextBox_about.Name = "TextBox_about"
        Me.TextBox_about.ReadOnly = True
        Me.TextBox_about.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_about.Size = New System.Drawing.Size(600, 440)
        Me.TextBox_about.TabIndex = 1
        Me.TextBox_about.Text = "本系统按姓名中汉字的笔画对姓名名单自动排序。" & vbCrLf & vbCrLf & _
            "使用方法（绿色按钮为下一步应按的按钮）：" & vbCrLf & _
            "1. 将要排序的姓名名单粘贴或键入左边的原始数据框中。" & vbCrLf & _
            "2. 按 [1、原始数据整理>>]：按拆分换行标记把名单拆成每行一个姓名，空行去掉。" & vbCrLf & _
            "3. 按 [2、整理后提取>>]：每个姓名最多提取 3 个汉字，遇到注释符号即止，并查出每个汉字的笔画数和笔顺。" & vbCrLf & _
            "4. 按 [3、提取后排序>>]：按排序规则排序，结果显示在第四个框中。" & vbCrLf & vbCrLf & _
            "[排序详细>>]：显示或隐藏每个姓名的笔画、笔顺明细。" & vbCrLf & _
            "[排序同步]：勾选时按排序后的顺序显示该框的姓名，不勾选时按原来的顺序显示。" & vbCrLf & _
            "[复制导出]：把该框的姓名用导出分隔符连接，存为桌面上的 .txt 文件并打开。" & vbCrLf & _
            "[清空]：确认后清空原始数据框。" & vbCrLf & vbCrLf & _
            "[参数设置]：" & vbCrLf & _
            "拆分换行标记：其中每个字符都把姓名分开。" & vbCrLf & _
            "注释符号：姓名中遇到其中任一字符，其后的内容不再提取。" & vbCrLf & _
            "导出分隔符：空格、回车符、分号半角、分号全角、顿号，或直接输入的其他字符。" & vbCrLf & _
            "排序规则：0 先比较第一个字的笔画和笔顺，再比较其余字；1 先比较三个字的笔画，再比较笔顺。" & vbCrLf & _
            "单名处理：0 两个字的姓名，第二个字按第三个字排序；1 按第二个字排序。" & vbCrLf & vbCrLf & _
            "笔顺规定：横1 竖2 撇3 点4 折5。笔画库中没有的汉字，请按提示手工输入笔画数（0 到 60）和笔顺。" & vbCrLf & _
            "整理后的每个姓名最多 25 个字。" & vbCrLf & _
            "本试用版每次最多处理 15 个姓名。"
        '
        'Button_close
        '
        Me.Button_close.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button_close.Location = New System.Drawing.Point(518, 465)
        Me.Button_close.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_close.Name = "Button_close"
        Me.Button_close.Size = New System.Drawing.Size(97, 30)
        Me.Button_close.TabIndex = 0
        Me.Button_close.Text = "关闭"
        Me.Button_close.UseVisualStyleBackColor = True
        '
        'Form_about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.CadetBlue
        Me.ClientSize = New System.Drawing.Size(630, 510)
        Me.Controls.Add(Me.Button_close)
        Me.Controls.Add(Me.TextBox_about)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_about"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "系统说明"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_about As System.Windows.Forms.TextBox
    Friend WithEvents Button_close As System.Windows.Forms.Button

End Class
