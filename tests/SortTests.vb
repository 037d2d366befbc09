''' <summary>
''' Tests the state after five names have gone through steps 1 to 3: the sorted box and its detail
''' grid, the button that hides the grid, the check boxes that mirror sorted order into earlier
''' boxes, export to the desktop, and saved settings. All tests share the Ui fixture. The
''' constructor opens a fresh Form2 on fresh databases and answers each step's closing message with
''' OK, so each test starts from the same sorted list. The summary's stroke counts explain the
''' expected order: fewest first strokes first, then stroke order for equal counts, then the
''' remaining characters.
''' </summary>
<Collection("ui")>
Public Class SortTests
    Private ReadOnly ui As Ui
    Private ReadOnly form As Form2

    ''' <summary>Five names through steps 1 to 3. 小 has 3 strokes, 王 4, 李 and 张 7 each, and
    ''' 李's order 1234521 comes before 张's 5153154; 四 has 5 strokes, 华 6.</summary>
    Public Sub New(ByVal ui As Ui)
        Me.ui = ui
        form = ui.Open()
        ui.Paste("张三、李华、王五、李四、小明")
        ui.Click("Btnzh1", "OK")
        ui.Click("btnzhh2", "OK")
        ui.Click("btnzhh3", "OK")
    End Sub

    <Fact>
    Public Sub StepThreeSortsByFirstStrokesThenStrokeOrderThenTheRest()
        Assert.Equal({"小明", "王五", "李四", "李华", "张三"}, ui.Lines("TextBoxpaixuhou"))
        Dim grid = CType(ui.Control("DataGridView_xminfo"), DataGridView)
        ' Subtracting the new-row placeholder when AllowUserToAddRows is on leaves only data rows,
        ' so 5 means one row per name.
        Assert.Equal(5, grid.Rows.Count - If(grid.AllowUserToAddRows, 1, 0))
        ' Row 2 is the third sorted name, 李四; column 1 holds the name and column 5 the stroke
        ' order of its first character, 李's 1234521.
        Assert.Equal("李四", grid.Rows(2).Cells(1).Value)
        Assert.Equal("1234521", grid.Rows(2).Cells(5).Value)
    End Sub

    <Fact>
    Public Sub DetailButtonHidesAndShowsTheGrid()
        ui.Click("btnzhh4")
        Assert.False(ui.Control("DataGridView_xminfo").Visible)
        ' Hiding the grid narrows the form to 647, and showing it again widens it back to 1024.
        Assert.Equal(647, form.Width)
        ui.Click("btnzhh4")
        Assert.True(ui.Control("DataGridView_xminfo").Visible)
        Assert.Equal(1024, form.Width)
    End Sub

    <Fact>
    Public Sub SyncBoxesShowSortedOrderWhileChecked()
        For Each pair In {({"ChBox_2", "TextBoxhuafenhou"}), ({"ChBox_3", "TextBoxtiquhou"})}
            ui.Run(Sub() CType(ui.Control(pair(0)), CheckBox).Checked = True)
            ' While checked, the box shows the sorted order; unchecking puts back the order the
            ' names were typed in.
            Assert.Equal({"小明", "王五", "李四", "李华", "张三"}, ui.Lines(pair(1)))
            ui.Run(Sub() CType(ui.Control(pair(0)), CheckBox).Checked = False)
            Assert.Equal({"张三", "李华", "王五", "李四", "小明"}, ui.Lines(pair(1)))
        Next
    End Sub

    <Fact>
    Public Sub ExportWritesTheJoinedLinesToTheDesktop()
        Dim desktop = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Dim export = Function(button As String)
                         Dim before = Directory.GetFiles(desktop, "*.txt")
                         ui.Click(button, "OK")
                         ' The export is found as the one .txt file that was not on the desktop
                         ' before the click; Single fails if none or several appeared.
                         Dim written = Directory.GetFiles(desktop, "*.txt").Except(before).Single()
                         Dim text = File.ReadAllText(written).TrimEnd()
                         File.Delete(written)
                         Return text
                     End Function
        Assert.Equal("小明、王五、李四、李华、张三", export("Btn_copy_4"))

        ui.Settings(Sub(dialog) dialog.Controls("ComboBox_dcfh").Text = "|")
        ' Btn_copy_3 joins the unsorted extracted names with the newly saved "|", while Btn_copy_4
        ' above joined the sorted names with 、.
        Assert.Equal("张三|李华|王五|李四|小明", export("Btn_copy_3"))
    End Sub

    <Fact>
    Public Sub SavedSettingsSplitNamesAndChangeTheSortRule()
        ui.Settings(Sub(dialog)
                        dialog.Controls("TextBox_hhfh").Text = "/"
                        CType(dialog.Controls("ComboBox_pxgz"), ComboBox).SelectedIndex = 1
                    End Sub)
        ui.Paste("李四/张三、王五")
        ui.Click("Btnzh1", "OK")
        ' With "/" saved as the separator, 、 no longer splits, so 张三、王五 stays one line.
        Assert.Equal({"李四", "张三、王五"}, ui.Lines("TextBoxhuafenhou"))
        ui.Paste("李四/张三")
        ui.Click("Btnzh1", "OK")
        ui.Click("btnzhh2", "OK")
        ui.Click("btnzhh3", "OK")
        ' Under rule 1, 张三 comes before 李四, whereas under rule 0 the constructor's sort put 李四
        ' first.
        Assert.Equal({"张三", "李四"}, ui.Lines("TextBoxpaixuhou"))
    End Sub
End Class
