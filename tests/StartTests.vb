<Collection("ui")>
Public Class StartTests
    Private ReadOnly ui As Ui

    Public Sub New(ByVal ui As Ui)
        Me.ui = ui
    End Sub

    <Fact>
    Public Sub J1_MainWindowOpensWithOnlyStepOneEnabled()
        Dim form = ui.Open()
        Assert.True(form.Visible)
        Assert.True(ui.Control("Btnzh1").Enabled)
        Assert.False(ui.Control("btnzhh2").Enabled)
        Assert.False(ui.Control("btnzhh3").Enabled)
        Assert.Empty(ui.Seen)
    End Sub
End Class
