''' <summary>
''' The description dialog that 系统说明 on Form2 opens.
''' </summary>
Public Class Form_about

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub
End Class
