''' <summary>
''' Tests steps 1 and 2 of Form2: splitting the raw box into names, then extracting up to three Han
''' characters per name with their stroke counts and stroke orders. Each test opens a fresh form
''' through the shared Ui fixture and answers every dialog in the order it appears, so the answer
''' lists record how many dialogs each path shows. The tests cover empty input, mixed separators,
''' unknown characters, the trial limit of 15 names, over-long names and the two-character-name
''' setting.
''' </summary>
<Collection("ui")>
Public Class StepTests
    Private ReadOnly ui As Ui

    Public Sub New(ByVal ui As Ui)
        Me.ui = ui
    End Sub

    ''' <summary>Pastes the names and runs steps 1 and 2, each answered with OK.</summary>
    Private Function Extract(ByVal text As String) As Form2
        Dim form = ui.Open()
        ui.Paste(text)
        ui.Click("Btnzh1", "OK")
        ui.Click("btnzhh2", "OK")
        Return form
    End Function

    <Fact>
    Public Sub StepOneSplitsAtEverySeparatorAndDropsBlankLinesAndAnEmptyBoxOnlyPrompts()
        ui.Open()
        ' With an empty raw box, step 1 only shows its prompt, leaves the split box empty and
        ' keeps step 2 disabled.
        ui.Click("Btnzh1", "OK")
        Assert.Contains("请在原始排序框中键入", ui.Seen(0))
        Assert.Empty(ui.Lines("TextBoxhuafenhou"))
        Assert.False(ui.Control("btnzhh2").Enabled)

        ' 、, CR LF and the comma all split; the doubled CR LF leaves a blank line that is dropped,
        ' so four names remain.
        ui.Paste("张三、李四" & vbCrLf & vbCrLf & "王五,赵六")
        ui.Click("Btnzh1", "OK")
        Assert.Equal({"张三", "李四", "王五", "赵六"}, ui.Lines("TextBoxhuafenhou"))
        Assert.Contains("共有 4 个", ui.Seen(0))
        Assert.True(ui.Control("btnzhh2").Enabled)
    End Sub

    <Fact>
    Public Sub NamesTypedOneALineWithBareLineFeedsStaySeparate()
        Dim form = Extract("张三" & vbLf & vbLf & "李四" & vbLf & "王五")
        ' indexxm is the last name's index, so three names give 2.
        Assert.Equal(2, form.indexxm)
        Assert.Equal({"张三", "李四", "王五"}, ui.Lines("TextBoxtiquhou"))
    End Sub

    <Fact>
    Public Sub StepTwoKeepsUpToThreeHanCharactersBeforeAnAnnotationMarkWithTheirStrokes()
        ' Each name stops at an ASCII or full-width parenthesis, and Latin letters and spaces are
        ' skipped: "Tom李 小明明" keeps only the first three Han characters, 李小明.
        Dim form = Extract("张三(组长)" & vbCrLf & "Tom李 小明明" & vbCrLf & "王（五")
        Assert.Equal({"张三", "李小明", "王"}, ui.Lines("TextBoxtiquhou"))
        ' Under the default setting, a two-character name fills slots 1 and 3 and puts "0" with 0
        ' strokes in slot 2.
        Assert.Equal({"张", "0", "三"}, {form.xm_1(0), form.xm_2(0), form.xm_3(0)})
        Assert.Equal({7, 0, 3}, {form.xmbh_1(0), form.xmbh_2(0), form.xmbh_3(0)})
        Assert.Equal({"5153154", "0", "111"}, {form.xmbs_1(0), form.xmbs_2(0), form.xmbs_3(0)})
        Assert.Equal({"李", "小", "明"}, {form.xm_1(1), form.xm_2(1), form.xm_3(1)})
        ' intxmzs holds the number of characters kept: 王 gives 1, 张三 2 and 李小明 3.
        Assert.Equal({1, 2, 3}, {form.intxmzs(2), form.intxmzs(0), form.intxmzs(1)})
    End Sub

    <Fact>
    Public Sub AnUnknownCharacterIsAskedForAndOutOfRangeAnswersAreAskedAgain()
        Dim form = ui.Open()
        ui.Paste("丂")
        ui.Click("Btnzh1", "OK")
        ' 丂 gets two input boxes, strokes and then order: 61 is outside 0 to 60 and is asked
        ' again, 9 is accepted; 126 has a digit outside 1 to 5 and is asked again, 12345 is
        ' accepted; the last OK answers the closing message.
        ui.Click("btnzhh2", "61", "OK", "9", "126", "OK", "12345", "OK")
        Assert.Contains("0 到 60", ui.Seen(1))
        Assert.Contains("1 2 3 4 5", ui.Seen(4))
        Assert.Equal(9, form.xmbh_1(0))
        Assert.Equal("12345", form.xmbs_1(0))
    End Sub

    <Fact>
    Public Sub TheTrialEditionKeeps15Of16Names()
        Dim form = ui.Open()
        ui.Paste(String.Join("、", Enumerable.Repeat("王五", 16)))
        ui.Click("Btnzh1", "OK")
        ' The first OK answers the trial notice, the second the closing message.
        ui.Click("btnzhh2", "OK", "OK")
        Assert.Contains("只能处理 15 个姓名", ui.Seen(0))
        ' Index 14 is the 15th name, so the 16th is dropped.
        Assert.Equal(14, form.indexxm)
        Assert.Equal(15, ui.Lines("TextBoxtiquhou").Length)
    End Sub

    <Fact>
    Public Sub ANameOver25CharactersStopsStepTwo()
        ui.Open()
        ui.Paste("张三、" & New String("李"c, 26))
        ui.Click("Btnzh1", "OK")
        ui.Click("btnzhh2", "OK")
        ' A 26-character name stops step 2 with a message and leaves step 3 disabled.
        Assert.Contains("最多允许有25个汉字", ui.Seen(0))
        Assert.False(ui.Control("btnzhh3").Enabled)
    End Sub

    <Fact>
    Public Sub TwoCharacterNamesTakeSlotThreeUnderSettingZeroAndSlotTwoUnderOne()
        Dim form = Extract("张三")
        Assert.Equal({"0", "三"}, {form.xm_2(0), form.xm_3(0)})
        ' Saving setting 1 and running step 2 again moves the second character to slot 2 and puts
        ' "0" in slot 3.
        ui.Settings(Sub(dialog) CType(dialog.Controls("ComboBox_dmcl"), ComboBox).SelectedIndex = 1)
        ui.Click("btnzhh2", "OK")
        Assert.Equal({"三", "0"}, {form.xm_2(0), form.xm_3(0)})
    End Sub
End Class
