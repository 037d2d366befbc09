''' <summary>
''' Tests Form2's window behaviour: the buttons enabled at start, the confirmation before clearing
''' the raw box, the description dialog and the two confirmations before closing. Each test opens a
''' fresh form through the shared Ui fixture and answers the dialogs in the order they appear.
''' </summary>
<Collection("ui")>
Public Class WindowTests
    Private ReadOnly ui As Ui

    Public Sub New(ByVal ui As Ui)
        Me.ui = ui
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithOnlyStepOneEnabled()
        Dim form = ui.Open()
        Assert.True(form.Visible)
        Assert.True(ui.Control("Btnzh1").Enabled)
        Assert.False(ui.Control("btnzhh2").Enabled)
        Assert.False(ui.Control("btnzhh3").Enabled)
        Assert.Empty(ui.Seen)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheRawBoxOnlyAfterYes()
        ui.Open()
        ui.Paste("张三")
        ' Clear asks first; answering No keeps the raw text.
        ui.Click("Buttonclr", "No")
        Assert.Equal("张三", ui.Control("TxtBoxchushi").Text)
        ui.Click("Buttonclr", "Yes")
        Assert.Equal("", ui.Control("TxtBoxchushi").Text)
    End Sub

    <Fact>
    Public Sub AboutShowsTheDescription()
        ui.Open()
        Dim text As String = Nothing
        ui.Click("Button_systemabout", New Action(Of Form)(Sub(dialog)
                                                                text = dialog.Controls("TextBox_about").Text
                                                                dialog.Close()
                                                            End Sub))
        ' Seen(0) is the first dialog's title and message text, and here it has to show 系统说明.
        Assert.Contains("系统说明", ui.Seen(0))
        Assert.Contains("横1 竖2 撇3 点4 折5", text)
    End Sub

    <Fact>
    Public Sub ClosingNeedsYesTwice()
        Dim form = ui.Open()
        ' Closing asks twice: No to the first question, or Yes then No, keeps the form open, and
        ' only two Yes answers close it.
        ui.Run(AddressOf form.Close, "No")
        Assert.True(form.Visible)
        ui.Run(AddressOf form.Close, "Yes", "No")
        Assert.True(form.Visible)
        ui.Run(AddressOf form.Close, "Yes", "Yes")
        Assert.False(form.Visible)
    End Sub
End Class
