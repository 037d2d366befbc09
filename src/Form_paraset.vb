''' <summary>
''' The settings dialog that 参数设置 on Form2 opens. Each setting is the first row of its own table
''' in data\parainfobiao.mdb, the file Form2's getters read.
''' </summary>
Public Class Form_paraset

    ''' <summary>
    ''' Opens a new connection to data\parainfobiao.mdb under the current directory for each call
    ''' and returns column 0 of the first row; when the query yields no row the result stays the
    ''' empty string.
    ''' </summary>
    Private Function getpara(ByVal mysqlstr As String) As Object
        Dim mydb_con As New OleDb.OleDbConnection
        mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
        mydb_con.Open()
        Dim mycmd As New OleDb.OleDbCommand(mysqlstr, mydb_con)
        Dim myreader As OleDb.OleDbDataReader = mycmd.ExecuteReader
        Dim returnvalue As Object = ""
        If myreader.Read Then
            returnvalue = myreader.GetValue(0)
        End If

        mycmd.Dispose()
        mydb_con.Close()
        mydb_con.Dispose()
        Return returnvalue
    End Function

    ''' <summary>
    ''' The value fills the statement's single "?" by position; the update statements passed here
    ''' have no WHERE clause, so they change every row of their table.
    ''' </summary>
    Private Sub setpara(ByVal mysqlstr As String, ByVal value As Object)
        Dim mydb_con As New OleDb.OleDbConnection
        mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
        mydb_con.Open()
        Dim mycmd As New OleDb.OleDbCommand(mysqlstr, mydb_con)
        mycmd.Parameters.AddWithValue("?", value)
        mycmd.ExecuteNonQuery()

        mycmd.Dispose()
        mydb_con.Close()
        mydb_con.Dispose()
    End Sub

    Private Sub Form_paraset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.TextBox_hhfh.Text = getpara("select huanhangfuhao from hhfuhaobiao")
            Me.TextBox_zsfh.Text = getpara("select zhushifuhao from zsfuhaobiao")
            Me.ComboBox_dcfh.Text = getpara("select daochufuhao from dcfuhaobiao")
            ' The two rules are 0 or 1, which are the indices of their list items.
            Me.ComboBox_pxgz.SelectedIndex = getpara("select paixuguize from pxgzbiao")
            Me.ComboBox_dmcl.SelectedIndex = getpara("select danmingchuli from dmclbiao")
        Catch ex As Exception
            ' Any failure stops loading at that point, so the boxes after the failing one are left
            ' as they were.
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        Try
            ' Each update opens its own connection, so a failure partway leaves the earlier
            ' settings saved and skips the confirmation message.
            setpara("update hhfuhaobiao set huanhangfuhao=?", Me.TextBox_hhfh.Text)
            setpara("update zsfuhaobiao set zhushifuhao=?", Me.TextBox_zsfh.Text)
            setpara("update dcfuhaobiao set daochufuhao=?", Me.ComboBox_dcfh.Text)
            ' The rule combos store SelectedIndex, the same 0 or 1 that Load puts back as the
            ' selection.
            setpara("update pxgzbiao set paixuguize=?", Me.ComboBox_pxgz.SelectedIndex)
            setpara("update dmclbiao set danmingchuli=?", Me.ComboBox_dmcl.SelectedIndex)
            MsgBox("参数设置保存完毕！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub Button_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_close.Click
        Me.Close()
    End Sub
End Class
