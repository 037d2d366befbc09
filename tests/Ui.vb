''' <summary>
''' Does what a start does: the data files in a new current directory, the stroke database where
''' Form2_Load looks, a desktop folder for exports; then runs the forms on their own UI thread and
''' answers each dialog they open with the next answer that the test gave.
''' </summary>
Public Class Ui
    Implements IDisposable

    Public Form As Form2
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private ReadOnly answered As New HashSet(Of Form)
    Private invoker As Control
    Private ReadOnly thread As Thread

    Public Sub New()
        Dim ready As New ManualResetEvent(False)
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mscomm32hzxy.dll"), Environment.GetFolderPath(Environment.SpecialFolder.System) & "\mscomm32hzxy.dll", True)
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        thread = New Thread(Sub()
                                invoker = New Control()
                                invoker.CreateControl()
                                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                                AddHandler timer.Tick, AddressOf Answer
                                timer.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        ready.WaitOne()
    End Sub

    ''' <summary>A new Form2 on fresh copies of the two small databases, as the program starts.</summary>
    Public Function Open() As Form2
        Directory.CreateDirectory("data")
        For Each name In {"xmbiao.mdb", "data/parainfobiao.mdb"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), name, True)
        Next
        Run(Sub()
                If Form IsNot Nothing Then Form.Dispose()
                Form = New Form2()
                Form.Show()
            End Sub)
        Return Form
    End Function

    ''' <summary>
    ''' Runs the action on the UI thread. Each dialog it opens takes the next answer: a button's
    ''' text for a message box, the text for an input box, or an Action(Of Form) for a form of the
    ''' program. Returns when the action does.
    ''' </summary>
    Public Sub Run(ByVal action As Action, ByVal ParamArray dialogAnswers() As Object)
        Seen.Clear()
        SyncLock answers
            answers.Clear()
            For Each a In dialogAnswers
                answers.Enqueue(a)
            Next
        End SyncLock
        Dim failure As Exception = Nothing
        invoker.Invoke(Sub()
                           Try
                               action()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub)
        If failure IsNot Nothing Then Throw failure
        Assert.Empty(answers)
    End Sub

    ''' <summary>Clicks a control of Form2 by its name.</summary>
    Public Sub Click(ByVal name As String, ByVal ParamArray dialogAnswers() As Object)
        Run(Sub() CType(Control(name), Button).PerformClick(), dialogAnswers)
    End Sub

    ''' <summary>Changes settings in 参数设置 as a user does, saves them and closes the dialog.</summary>
    Public Sub Settings(ByVal change As Action(Of Form))
        Click("Btnpata_set", New Action(Of Form)(Sub(dialog)
                                                      change(dialog)
                                                      CType(dialog.Controls("Button_save"), Button).PerformClick()
                                                      CType(dialog.Controls("Button_close"), Button).PerformClick()
                                                  End Sub), "OK")
    End Sub

    Public Function Control(ByVal name As String) As Control
        Return Form.Controls(name)
    End Function

    ''' <summary>Puts the text into the raw box, as a paste does.</summary>
    Public Sub Paste(ByVal text As String)
        Run(Sub() Control("TxtBoxchushi").Text = text)
    End Sub

    Public Function Lines(ByVal box As String) As String()
        Return CType(Control(box), TextBox).Lines
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms
            If dialog Is Form OrElse Not dialog.Visible OrElse answered.Contains(dialog) Then Continue For
            answered.Add(dialog)
            AddHandler dialog.FormClosed, Sub() answered.Remove(dialog)
            Dim reply As Object
            SyncLock answers
                reply = If(answers.Count > 0, answers.Dequeue(), Nothing)
            End SyncLock
            Seen.Add(DialogText(dialog))
            invoker.BeginInvoke(Sub() AnswerWith(dialog, reply))
        Next
    End Sub

    Private Shared Sub AnswerWith(ByVal dialog As Form, ByVal reply As Object)
        Dim onForm = TryCast(reply, Action(Of Form))
        If onForm IsNot Nothing Then
            onForm(dialog)
            Return
        End If
        Dim input = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
        If input IsNot Nothing Then
            input.Text = CStr(reply)
            reply = "OK"
        End If
        For Each button In dialog.Controls.OfType(Of Button)()
            If button.Text = If(CStr(reply), "OK") Then
                button.PerformClick()
                Return
            End If
        Next
    End Sub

    Private Shared Function DialogText(ByVal dialog As Form) As String
        Dim field = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return dialog.Text & "|" & If(field Is Nothing, "", CStr(field.GetValue(dialog)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        invoker.Invoke(Sub()
                           If Form IsNot Nothing Then Form.Dispose()
                           Application.ExitThread()
                       End Sub)
    End Sub
End Class

<CollectionDefinition("ui")>
Public Class UiCollection
    Implements ICollectionFixture(Of Ui)
End Class
