' Sorts a list of Chinese names by the stroke counts and stroke orders of their characters, in
' four steps on one window. The raw text is split into one name per line, then up to three Chinese
' characters are taken from each name. Each character is looked up in the character database for
' its stroke count, stroke order and same-order rank, and the rows are stored in xmbiao.mdb and
' read back in the chosen sort order. Each step fills a text box and the parallel arrays indexed
' by name position, then enables and highlights the next step's button, so the steps run in order.
Imports System.Data
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Data.OleDb


''' <summary>
''' Holds the per-name state shared by the step handlers. btnzhh2_Click writes the arrays,
''' btnzhh3_Click fills ds, and the checkbox and export handlers read both.
''' </summary>
Public Class Form2


    ''' <summary>
    ''' Receives the sorted rows as a table named biao. btnzhh3_Click clears Tables before each
    ''' fill, so Tables(0) is always the latest sort, which the checkbox handlers depend on.
    ''' </summary>
    Public ds As DataSet = New DataSet()
    Public ds_hzinfo As DataSet = New DataSet()
    ''' <summary>
    ''' Cleaned name text per position. A bound of 5000 gives 5001 slots (0 to 5000), and
    ''' btnzhh2_Click resets every slot before parsing so a shorter run leaves no leftovers.
    ''' </summary>
    Public xm(5000) As String
    Public xmtq(5000) As String
    ''' <summary>
    ''' The three slot arrays hold one character each, or "0" when the name is shorter. The xmbs,
    ''' xmbh and xmtbssx arrays hold that slot's stroke order text, stroke count and same-order
    ''' rank, with "0" or 0 for an empty slot.
    ''' </summary>
    Public xm_1(5000) As String
    Public xm_2(5000) As String
    Public xm_3(5000) As String
    Public xmbs_1(5000) As String
    Public xmbs_2(5000) As String
    Public xmbs_3(5000) As String
    Public xmbh_1(5000) As Integer
    Public xmbh_2(5000) As Integer
    Public xmbh_3(5000) As Integer
    Public xmtbssx_1(5000) As Integer
    Public xmtbssx_2(5000) As Integer
    Public xmtbssx_3(5000) As Integer
    ''' <summary>
    ''' Number of characters extracted for each name: 3, 2 or 1. It stays 0 when nothing was
    ''' extracted.
    ''' </summary>
    Public intxmzs(5000) As Integer

    ''' <summary>
    ''' Index of the last parsed name, not the count: three names give 2. Every loop over names runs
    ''' 0 To indexxm inclusive.
    ''' </summary>
    Public indexxm As Integer
    ''' <summary>
    ''' Set to WhiteSmoke in Form2_Load and used to clear the Lime highlight from a button once its
    ''' step is done.
    ''' </summary>
    Private old_color As Color

    ''' <summary>
    ''' Holds only a file name until Form2_Load prefixes the system folder. Every character lookup
    ''' uses it as the Jet data source, so lookups need Load to have run first.
    ''' </summary>
    Public strsjwj As String = "mscomm32hzxy.dll"


    ''' <summary>
    ''' Exit needs two Yes answers in a row. A No on either prompt sets e.Cancel and keeps the form
    ''' open.
    ''' </summary>
    Private Sub Form2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If MessageBox.Show("您确认要退出程序吗？", "程序退出提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            ElseIf MessageBox.Show("您真的确认要退出程序吗？", "程序退出再次提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Returns the stroke order text of one character from hanzibiao. It gives "0" when no row
    ''' matches and "" when the lookup throws, so the two cases stay distinct.
    ''' </summary>
    Private Function getbsbyhanzi(ByVal strhz As String) As String
        Try

            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0;Data source=" & strsjwj & ";"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select bishun from hanzibiao where hanzi=?"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            ' Nothing is replaced by an empty string so the positional parameter always carries a
            ' value.
            mycmd.Parameters.AddWithValue("?", If(strhz, ""))
            myreader = mycmd.ExecuteReader
            Dim returnbs As String
            ' Only the first matching row is read. Duplicate characters in hanzibiao after the
            ' first are ignored.
            If myreader.Read Then
                returnbs = myreader.GetString(0)
            Else
                returnbs = "0"
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()

            Return returnbs
        Catch ex As Exception
            Return ""

        End Try


    End Function
    ''' <summary>
    ''' Returns the bihua_z column for one character, or 0 when no row matches.
    ''' </summary>
    Private Function getbhbyhanzi(ByVal strhz As String) As Integer
        Try

            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0;Data source=" & strsjwj & ";"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select bihua_z from hanzibiao where hanzi=?"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            mycmd.Parameters.AddWithValue("?", If(strhz, ""))
            myreader = mycmd.ExecuteReader
            Dim returnzs As Integer
            If myreader.Read Then
                ' GetValue returns an Object, and the assignment converts it to Integer
                ' implicitly.
                returnzs = myreader.GetValue(0)
            Else
                returnzs = 0
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()

            Return returnzs
        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller receives 0, the
            ' same as for a missing character.
            MessageBox.Show("出错了，错误代码为211002，请与售后服务联系！", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

    ''' <summary>
    ''' Reads zhushifuhao from the first row of zsfuhaobiao. btnzhh2_Click stops extracting a name
    ''' at the first character that appears anywhere in this string. An empty table or any exception
    ''' gives "".
    ''' </summary>
    Private Function getzhushifuhao() As String
        Try

            Dim mydb_con As New OleDb.OleDbConnection
            ' The path is relative to the current working directory, not to the executable's
            ' folder as the bak folder in Form2_Load is.
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0;Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select zhushifuhao from zsfuhaobiao"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            myreader = mycmd.ExecuteReader
            Dim returnzssstr As String = ""
            If myreader.Read Then
                returnzssstr = myreader.GetValue(0)
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()
            Return returnzssstr
        Catch ex As Exception
            Return ""

        End Try

    End Function
    ''' <summary>
    ''' Reads huanhangfuhao from the first row of hhfuhaobiao. Btnzh1_Click and ChBox_2 turn every
    ''' character of this string into a line break. It returns "" on an empty table or an error,
    ''' which leaves the text unsplit.
    ''' </summary>
    Private Function gethuanhangfuhao() As String
        Try

            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select huanhangfuhao from hhfuhaobiao"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            myreader = mycmd.ExecuteReader
            Dim returnhhstr As String = ""
            If myreader.Read Then
                returnhhstr = myreader.GetValue(0)
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()
            Return returnhhstr
        Catch ex As Exception
            Return ""

        End Try


    End Function

    ''' <summary>
    ''' Checks the screen and the character database, then puts the step buttons into their
    ''' first-step state.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Either dimension below 1024 by 768 hides the form, shows the message and then End
            ' stops the whole application, not just this form.
            If Screen.PrimaryScreen.Bounds.Width < 1024 Or Screen.PrimaryScreen.Bounds.Height < 768 Then
                Me.Hide()

                MessageBox.Show("请将屏幕分辨率设置在1024*768或以上再运行此程序！", "程序运行提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End
            Else
                Me.Show()
            End If


            ' Only Btnzh1 starts enabled. Each later button is enabled by the step before it.
            Me.btnzhh4.Enabled = False
            Me.btnzhh3.Enabled = False
            Me.btnzhh2.Enabled = False
            Me.old_color = Color.WhiteSmoke
            Me.ChBox_2.Enabled = False
            Me.ChBox_3.Enabled = False
            Me.Btn_copy_2.Enabled = False
            Me.Btn_copy_3.Enabled = False
            Me.Btn_copy_4.Enabled = False
            ' Turns strsjwj into an absolute path under the Windows system folder. Every character
            ' lookup depends on this having run.
            Me.strsjwj = Environment.GetFolderPath(Environment.SpecialFolder.System) & "\" & Me.strsjwj
            ' Without the database no stroke data can be found, so the application stops instead
            ' of continuing.
            If Not System.IO.File.Exists(Me.strsjwj) Then
                MsgBox("出错了，错误代码为211000，请与售后服务联系！", MsgBoxStyle.Critical)
                End
            End If

            ' The bak folder is created next to the executable when it is missing.
            If Not System.IO.Directory.Exists(Application.StartupPath & "\bak") Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\bak")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Step one: splits the raw text into one name per line in TextBoxhuafenhou and resets every
    ''' later step.
    ''' </summary>
    Private Sub Btnzh1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnzh1.Click
        Try

            ' Setting Checked to False raises the CheckedChanged handlers, which refill
            ' TextBoxhuafenhou and TextBoxtiquhou. The Clear calls below then empty them again, so
            ' the order of these lines matters.
            Me.btnzhh4.Enabled = False
            Me.btnzhh3.Enabled = False
            Me.btnzhh2.Enabled = False
            Me.ChBox_2.Enabled = False
            Me.ChBox_2.Checked = False
            Me.ChBox_3.Enabled = False
            Me.ChBox_3.Checked = False
            Me.Btn_copy_2.Enabled = False
            Me.Btn_copy_3.Enabled = False
            Me.Btn_copy_4.Enabled = False


            ' Whitespace-only text passes this check but trims to nothing below, and then step two
            ' stays disabled.
            If Me.TxtBoxchushi.Text = "" Then
                MsgBox("请在原始排序框中键入要排名的数据名单！", MsgBoxStyle.Information)
                Exit Sub
            Else
                Me.TextBoxhuafenhou.Clear()
                Me.TextBoxtiquhou.Clear()
                Me.TextBoxpaixuhou.Clear()
                Me.DataGridView_xminfo.DataSource = Nothing

                ' Joining Lines with CrLf normalises line ends before Trim removes blank space at
                ' both ends.
                Dim orgtext As String = String.Join(vbCrLf, Me.TxtBoxchushi.Lines).Trim
                ' gethuanhangfuhao is called again for the loop bound and for each character, and
                ' each call opens the parameter database.
                For i = 0 To (gethuanhangfuhao.Length - 1)
                    orgtext = orgtext.Replace(gethuanhangfuhao.Substring(i, 1), vbCrLf)
                Next

                Dim k As Integer
                Me.ProgressBar1.Maximum = 100
                ' Each Replace turns a run of n line breaks into ceil(n/2), so 5 breaks become 3,
                ' 2 and then 1. The 101 passes collapse any run of blank lines, and the progress
                ' bar counts passes, not names.
                For k = 0 To 100
                    orgtext = orgtext.Replace(vbCrLf & vbCrLf, vbCrLf)
                    Me.ProgressBar1.Value = k
                Next

                Me.TextBoxhuafenhou.AppendText(orgtext)

                ' Lines is empty only when the trimmed text is empty. Only then do step two and
                ' its highlight stay off.
                If Me.TextBoxhuafenhou.Lines.Length > 0 Then
                    Me.btnzhh2.Enabled = True
                    Me.Btnzh1.BackColor = old_color
                    Me.btnzhh2.BackColor = Drawing.Color.Lime
                    Me.btnzhh4.BackColor = old_color

                    Me.Btn_copy_2.BackColor = old_color

                    Me.Btn_copy_3.BackColor = old_color

                    Me.Btn_copy_4.BackColor = old_color

                    Me.ChBox_2.BackColor = Color.Empty

                    Me.ChBox_3.BackColor = Color.Empty
                End If
                MsgBox("姓名划分操作完毕，划分后的姓名共有 " & Me.TextBoxhuafenhou.Lines.Length.ToString & " 个 。", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Step two: parses the split names into the arrays, fills xmbiao.mdb, extracts up to three
    ''' Chinese characters per name and stores each character's stroke data by position.
    ''' </summary>
    Private Sub btnzhh2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnzhh2.Click
        Try

            Me.TextBoxtiquhou.Clear()
            Me.indexxm = 0
            Dim s As String = ""

            Dim k As Integer
            ' All 5001 slots are reset so values from an earlier, longer run cannot leak into this
            ' one.
            For k = 0 To 5000
                xm(k) = ""
                xmtq(k) = ""

                xm_1(k) = ""
                xm_2(k) = ""
                xm_3(k) = ""
                xmbs_1(k) = ""
                xmbs_2(k) = ""
                xmbs_3(k) = ""
                xmbh_1(k) = 0
                xmbh_2(k) = 0
                xmbh_3(k) = 0
                xmtbssx_1(k) = 0
                xmtbssx_2(k) = 0
                xmtbssx_3(k) = 0


                intxmzs(k) = 0
            Next


            ' Trimming removes leading and trailing line breaks, so no empty name is created at
            ' either end.
            s = Me.TextBoxhuafenhou.Text.Trim

            ' Each CR (13) moves to the next slot, each LF (10) is dropped and any other character
            ' is appended. "甲乙" CR LF "丙丁" gives xm(0)="甲乙", xm(1)="丙丁" and indexxm=1. The arrays
            ' limit this loop to 5001 names, and longer input ends in the Catch below.
            For Count = 0 To Len(s) - 1
                If Asc(s.Substring(Count, 1)) = 10 Or Asc(s.Substring(Count, 1)) = 13 Then
                    If Asc(s.Substring(Count, 1)) = 13 Then
                        Me.indexxm = Me.indexxm + 1
                    End If
                Else
                    xm(Me.indexxm) = xm(Me.indexxm) + s.Substring(Count, 1)
                End If

            Next

            ' Caps the run at 15 names (indexes 0 to 14). Names parsed beyond that stay in xm but
            ' are never stored or sorted.
            If Me.indexxm > 14 Then
                Me.indexxm = 14
                MsgBox("目前您使用的软件为试用版，只能处理 15 个姓名。" & vbCrLf & vbCrLf & "建议您购买正式版本，购买方式见系统使用说明书！", MsgBoxStyle.Information)
            End If


            Dim mydb_conn As New OleDb.OleDbConnection
            mydb_conn.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\xmbiao.mdb"
            mydb_conn.Open()
            ' The table is emptied first, so xmid values 0 to indexxm match array positions
            ' exactly. The updates below find each row by that id.
            Dim sqlstr As String = "delete from xmbiao"
            Dim cmd As New OleDb.OleDbCommand(sqlstr, mydb_conn)
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            Dim j As Integer
            For j = 0 To Me.indexxm
                ' A name over 25 characters aborts the step. Rows already inserted stay in xmbiao,
                ' and step three stays disabled.
                If xm(j).Length > 25 Then
                    MsgBox("整理后的每个姓名最多允许有25个汉字。" & vbCrLf & "您可以通过 [参数设置] 窗口 [拆分换行标记] 功能重新设置拆分换行标记后，对原始姓名重新进行整理！", MsgBoxStyle.Exclamation)
                    mydb_conn.Close()
                    mydb_conn.Dispose()
                    Exit Sub
                End If
                Dim inssqlstr = "insert into xmbiao(xmid,xmzzhengli) values (?,?)"
                Dim cmd2 As New OleDb.OleDbCommand(inssqlstr, mydb_conn)
                cmd2.Parameters.AddWithValue("?", j)
                ' Each stored full name gets a trailing space. ChBox_2 trims it off when it shows
                ' sorted full names.
                cmd2.Parameters.AddWithValue("?", xm(j) & " ")
                cmd2.ExecuteNonQuery()
                cmd2.Dispose()
            Next
            mydb_conn.Close()
            mydb_conn.Dispose()

            ' Matches one character in the range U+4E00 to U+9FA5. Characters outside it are
            ' skipped without counting.
            Dim rgx As New Regex("[\u4e00-\u9fa5]")
            Dim zhushifuhaostr As String
            zhushifuhaostr = getzhushifuhao()

            ' Takes at most three matching characters per name and stops at the first marker
            ' character. With "丙" as a marker, "甲 乙丙丁" yields "甲乙", and without markers it yields
            ' "甲乙丙".
            For i = 0 To Me.indexxm
                Dim tmpstr As String
                Dim nameindex As Integer
                tmpstr = xm(i)
                nameindex = 0

                ProgressBar1.Maximum = (tmpstr.Length - 1)
                For j = 0 To tmpstr.Length - 1
                    ' InStr returns the 1-based position of the character in the marker string, so
                    ' any positive value means it is a marker.
                    If InStr(zhushifuhaostr, tmpstr.Substring(j, 1)) > 0 Then Exit For
                    If rgx.IsMatch(tmpstr.Substring(j, 1)) Then
                        If nameindex < 3 Then
                            xmtq(i) = xmtq(i) + tmpstr.Substring(j, 1)
                            nameindex = nameindex + 1
                        Else
                            Exit For
                        End If
                    End If
                    ProgressBar1.Value = j

                Next

            Next

            ' The extracted names are joined with CrLf, with no break after the last, so
            ' Lines.Length equals the name count.
            Me.TextBoxtiquhou.Clear()
            Dim l As Integer
            For l = 0 To Me.indexxm
                If l = Me.indexxm Then
                    Me.TextBoxtiquhou.AppendText(xmtq(l))
                Else
                    Me.TextBoxtiquhou.AppendText(xmtq(l) & vbCrLf)
                End If
            Next


            ' Two connections are opened at once. mydb_conn2 carries the xmtiqu updates and is
            ' closed after them, and mydb_conn3 carries the per-character updates that follow.
            Dim mydb_conn2 As New OleDb.OleDbConnection
            mydb_conn2.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\xmbiao.mdb"
            mydb_conn2.Open()
            Dim mydb_conn3 As New OleDb.OleDbConnection
            mydb_conn3.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\xmbiao.mdb"
            mydb_conn3.Open()
            Me.ProgressBar1.Maximum = Me.indexxm
            For j = 0 To Me.indexxm
                Dim sql_update_tq As String = "update xmbiao set xmtiqu=? where xmid=?"
                Dim cmd3 As New OleDb.OleDbCommand(sql_update_tq, mydb_conn2)
                cmd3.Parameters.AddWithValue("?", xmtq(j))
                cmd3.Parameters.AddWithValue("?", j)
                cmd3.ExecuteNonQuery()
                Me.ProgressBar1.Value = j
            Next
            mydb_conn2.Close()
            mydb_conn2.Dispose()

            Dim xmdmcl As Integer
            ' The setting is read once before the loop, so every two-character name in this run is
            ' handled the same way.
            xmdmcl = getdmcl()

            Me.ProgressBar1.Maximum = Me.indexxm
            For j = 0 To Me.indexxm
                Dim bh As Integer
                Dim bs As String
                Dim tbssx As Integer
                bh = 0
                bs = ""
                tbssx = 0
                ' Extraction stops at three characters, so this branch covers exactly three.
                If xmtq(j).Length >= 3 Then
                    Me.xm_1(j) = xmtq(j).Substring(0, 1)
                    Me.xm_2(j) = xmtq(j).Substring(1, 1)
                    Me.xm_3(j) = xmtq(j).Substring(2, 1)
                    ' For a character missing from hanzibiao, this call shows input boxes and
                    ' pauses the loop. bh, bs and tbssx are reset inside every call, so no value
                    ' carries over from the previous slot.
                    Me.getbihuanandbishun(Me.xm_1(j), bh, bs, tbssx)

                    Me.xmbh_1(j) = bh
                    Me.xmbs_1(j) = bs
                    Me.xmtbssx_1(j) = tbssx

                    Me.getbihuanandbishun(Me.xm_2(j), bh, bs, tbssx)

                    Me.xmbh_2(j) = bh
                    Me.xmbs_2(j) = bs
                    Me.xmtbssx_2(j) = tbssx

                    Me.getbihuanandbishun(Me.xm_3(j), bh, bs, tbssx)
                    Me.xmbh_3(j) = bh
                    Me.xmbs_3(j) = bs
                    Me.xmtbssx_3(j) = tbssx

                    Me.intxmzs(j) = 3

                ElseIf xmtq(j).Length = 2 Then
                    ' With setting 0, the second character goes to slot 3 and slot 2 holds "0". A
                    ' name with 5 and 7 strokes becomes counts (5,0,7), otherwise (5,7,0). This
                    ' changes how the name sorts against three-character names with the same first
                    ' character.
                    If xmdmcl = 0 Then
                        Me.xm_1(j) = xmtq(j).Substring(0, 1)
                        Me.xm_2(j) = "0"
                        Me.xm_3(j) = xmtq(j).Substring(1, 1)

                        Me.getbihuanandbishun(Me.xm_1(j), bh, bs, tbssx)

                        Me.xmbh_1(j) = bh
                        Me.xmbs_1(j) = bs
                        Me.xmtbssx_1(j) = tbssx
                        Me.xmbh_2(j) = 0
                        Me.xmbs_2(j) = "0"
                        Me.xmtbssx_2(j) = 0
                        Me.getbihuanandbishun(Me.xm_3(j), bh, bs, tbssx)
                        Me.xmbh_3(j) = bh
                        Me.xmbs_3(j) = bs
                        Me.xmtbssx_3(j) = tbssx

                    Else
                        Me.xm_1(j) = xmtq(j).Substring(0, 1)
                        Me.xm_2(j) = xmtq(j).Substring(1, 1)
                        Me.xm_3(j) = "0"
                        Me.getbihuanandbishun(Me.xm_1(j), bh, bs, tbssx)

                        Me.xmbh_1(j) = bh
                        Me.xmbs_1(j) = bs
                        Me.xmtbssx_1(j) = tbssx

                        Me.getbihuanandbishun(Me.xm_2(j), bh, bs, tbssx)

                        Me.xmbh_2(j) = bh
                        Me.xmbs_2(j) = bs
                        Me.xmtbssx_2(j) = tbssx

                        Me.xmbh_3(j) = 0
                        Me.xmbs_3(j) = "0"
                        Me.xmtbssx_3(j) = 0
                    End If
                    Me.intxmzs(j) = 2
                ElseIf xmtq(j).Length = 1 Then
                    Me.xm_1(j) = xmtq(j).Substring(0, 1)
                    Me.xm_2(j) = "0"
                    Me.xm_3(j) = "0"

                    Me.getbihuanandbishun(Me.xm_1(j), bh, bs, tbssx)

                    Me.xmbh_1(j) = bh
                    Me.xmbs_1(j) = bs
                    Me.xmtbssx_1(j) = tbssx

                    Me.xmbs_2(j) = "0"

                    Me.xmbh_2(j) = 0
                    Me.xmtbssx_2(j) = 0

                    Me.xmbh_3(j) = 0

                    Me.xmbs_3(j) = "0"

                    Me.xmtbssx_3(j) = 0
                    Me.intxmzs(j) = 1
                End If
                ' Runs for every position. A name that yielded no characters matches no branch
                ' above and is stored with the reset values: empty characters and zero counts.
                Dim sql_update_xm As String = "update xmbiao set xmzs=?, xmhfh_1=?,xmhfh_2=?,xmhfh_3=?,xmbihua_1=?,xmbihua_2=?,xmbihua_3=?,xmbishun_1=?,xmbishun_2=?,xmbishun_3=?,tongbishun_sx_1=?,tongbishun_sx_2=?,tongbishun_sx_3=? where xmid=?"
                Dim cmd4 As New OleDb.OleDbCommand(sql_update_xm, mydb_conn3)
                cmd4.Parameters.AddWithValue("?", Me.intxmzs(j))
                cmd4.Parameters.AddWithValue("?", Me.xm_1(j))
                cmd4.Parameters.AddWithValue("?", Me.xm_2(j))
                cmd4.Parameters.AddWithValue("?", Me.xm_3(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbh_1(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbh_2(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbh_3(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbs_1(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbs_2(j))
                cmd4.Parameters.AddWithValue("?", Me.xmbs_3(j))
                cmd4.Parameters.AddWithValue("?", Me.xmtbssx_1(j))
                cmd4.Parameters.AddWithValue("?", Me.xmtbssx_2(j))
                cmd4.Parameters.AddWithValue("?", Me.xmtbssx_3(j))
                cmd4.Parameters.AddWithValue("?", j)
                cmd4.ExecuteNonQuery()
                Me.ProgressBar1.Value = j
            Next
            mydb_conn3.Close()
            mydb_conn3.Dispose()
            ' Step three becomes available only after every row has its stroke data.
            Me.btnzhh3.Enabled = True
            Me.btnzhh2.BackColor = old_color
            Me.btnzhh3.BackColor = Drawing.Color.Lime
            MsgBox("姓名提取操作完毕，提取后的姓名共有 " & Me.TextBoxtiquhou.Lines.Length.ToString & " 个！", MsgBoxStyle.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Step three: reads xmbiao back in the configured order, shows the sorted extracted names and
    ''' fills the detail grid.
    ''' </summary>
    Private Sub btnzhh3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnzhh3.Click
        Try
            Me.TextBoxpaixuhou.Clear()
            ds.Tables.Clear()
            Dim mydb_conn As New OleDb.OleDbConnection
            mydb_conn.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\xmbiao.mdb"
            mydb_conn.Open()
            Dim sql As String
            ' Rule 1 orders by all three stroke counts before any stroke order. Rule 0 and any
            ' other value break a tie on the first count by the first character's stroke order and
            ' then the character itself. If X has first-character order "11234" and second count
            ' 9, and Y has "31234" and 2, rule 0 puts X first and rule 1 puts Y first.
            Select Case getpxgz()
                Case 0
                    ' The inner query orders rows by their characters, but the outer ORDER BY
                    ' decides the final order. The select list fixes the column indexes that the
                    ' grid setup below relies on.
                    sql = "select xmzzhengli,xmtiqu,xmbihua_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3 from (select * from xmbiao order by xmhfh_1,xmhfh_2,xmhfh_3) order by xmbihua_1,xmbishun_1,xmhfh_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3"
                Case 1
                    sql = "select xmzzhengli,xmtiqu,xmbihua_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3 from (select * from xmbiao order by xmhfh_1,xmhfh_2,xmhfh_3) order by xmbihua_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3"
                Case Else
                    sql = "select xmzzhengli,xmtiqu,xmbihua_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3 from (select * from xmbiao order by xmhfh_1,xmhfh_2,xmhfh_3) order by xmbihua_1,xmbishun_1,xmhfh_1,xmbihua_2,xmbihua_3,xmbishun_1,xmbishun_2,xmbishun_3,tongbishun_sx_1,tongbishun_sx_2,tongbishun_sx_3"
            End Select

            Dim da As New OleDb.OleDbDataAdapter(sql, mydb_conn)
            da.Fill(Me.ds, "biao")

            da.Dispose()
            mydb_conn.Close()
            Me.ProgressBar1.Maximum = (Me.ds.Tables(0).Rows.Count - 1)
            For i = 0 To (Me.ds.Tables(0).Rows.Count - 1)
                If i = Me.ds.Tables(0).Rows.Count - 1 Then
                    ' The sorted extracted names are joined with CrLf, with no break after the
                    ' last one.
                    Me.TextBoxpaixuhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmtiqu"))
                Else
                    Me.TextBoxpaixuhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmtiqu") & vbCrLf)
                End If
                Me.ProgressBar1.Value = i
            Next

            ' Grid columns follow the select list: 0 is the full name (hidden), 1 the extracted
            ' name, 2–4 stroke counts, 5–7 stroke orders and 8–10 same-order ranks. Header sorting
            ' is turned off so the grid keeps the query's order.
            Me.DataGridView_xminfo.DataSource = Me.ds.Tables(0).DefaultView

            Me.DataGridView_xminfo.Columns(0).Visible = False
            Me.DataGridView_xminfo.Columns(0).Width = 15
            Me.DataGridView_xminfo.Columns(1).Width = 60
            Me.DataGridView_xminfo.Columns(1).HeaderText = "姓名"
            Me.DataGridView_xminfo.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(2).Width = 50
            Me.DataGridView_xminfo.Columns(2).HeaderText = "笔画_1"
            Me.DataGridView_xminfo.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(3).Width = 50
            Me.DataGridView_xminfo.Columns(3).HeaderText = "笔画_2"
            Me.DataGridView_xminfo.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(3).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(4).Width = 50
            Me.DataGridView_xminfo.Columns(4).HeaderText = "笔画_3"
            Me.DataGridView_xminfo.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(5).Width = 110
            Me.DataGridView_xminfo.Columns(5).HeaderText = "笔顺_1"
            Me.DataGridView_xminfo.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(5).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(6).Width = 110
            Me.DataGridView_xminfo.Columns(6).HeaderText = "笔顺_2"
            Me.DataGridView_xminfo.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(6).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(7).Width = 110
            Me.DataGridView_xminfo.Columns(7).HeaderText = "笔顺_3"
            Me.DataGridView_xminfo.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(7).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(8).Width = 50
            Me.DataGridView_xminfo.Columns(8).HeaderText = "同笔顺排序_1"
            Me.DataGridView_xminfo.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(9).Width = 50
            Me.DataGridView_xminfo.Columns(9).HeaderText = "同笔顺排序_2"
            Me.DataGridView_xminfo.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            Me.DataGridView_xminfo.Columns(10).Width = 50
            Me.DataGridView_xminfo.Columns(10).HeaderText = "同笔顺排序_3"
            Me.DataGridView_xminfo.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
            Me.DataGridView_xminfo.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' Display, checkbox and export controls become usable only here, because ChBox_2 and
            ' ChBox_3 read ds.Tables(0).
            Me.btnzhh4.Enabled = True
            Me.btnzhh3.BackColor = old_color
            Me.btnzhh4.BackColor = Drawing.Color.Lime
            Me.Btnzh1.BackColor = Drawing.Color.Lime
            Me.ChBox_2.Enabled = True
            Me.ChBox_3.Enabled = True

            Me.Btn_copy_2.Enabled = True

            Me.Btn_copy_3.Enabled = True

            Me.Btn_copy_4.Enabled = True


            Me.Btn_copy_2.BackColor = Drawing.Color.Lime

            Me.Btn_copy_3.BackColor = Drawing.Color.Lime

            Me.Btn_copy_4.BackColor = Drawing.Color.Lime

            Me.ChBox_2.BackColor = Drawing.Color.Lime

            Me.ChBox_3.BackColor = Drawing.Color.Lime
            MsgBox("姓名排序操作完毕，排序后的姓名共有 " & Me.TextBoxpaixuhou.Lines.Length.ToString & " 个！", MsgBoxStyle.Information)


        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides the detail grid and resizes the form to match.
    ''' </summary>
    Private Sub btnzhh4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnzhh4.Click
        Try
            Me.DataGridView_xminfo.Visible = Not Me.DataGridView_xminfo.Visible

            If Me.DataGridView_xminfo.Visible Then
                ' Width 1024 is above Form2_Resize's 1022 threshold, so the layout is recomputed.
                ' The 647 width is below it, so Resize leaves the controls where they are.
                Me.Width = 1024
            Else
                Me.Width = 647
            End If
            Me.btnzhh4.BackColor = old_color
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Exports the lines of TextBoxhuafenhou as one line in a desktop text file and opens it.
    ''' </summary>
    Private Sub Btn_copy_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_copy_2.Click
        Me.Btn_copy_2.BackColor = Me.old_color
        Try

            Dim daochufuhao As String = getdaochufuhao()
            Dim strfh As String
            strfh = ""
            ' The stored setting is a label naming a separator. Known labels map to space, CrLf,
            ' half- or full-width semicolon or the enumeration comma, and any other stored text is
            ' used literally as the separator.
            Select Case daochufuhao
                Case "空格"
                    strfh = " "
                Case "回车符"
                    strfh = vbCrLf
                Case "分号半角"
                    strfh = ";"
                Case "分号全角"
                    strfh = "；"
                Case "顿号"
                    strfh = "、"
                Case Else
                    strfh = daochufuhao
            End Select


            Dim strzf As String = ""
            Dim i As Integer
            ' Each line is trimmed and followed by the separator. "甲" and "乙" with ";" give "甲;乙;"
            ' before the last separator is cut below.
            For i = 0 To Me.TextBoxhuafenhou.Lines.Length - 1
                strzf = strzf + Me.TextBoxhuafenhou.Lines(i).Trim() & strfh
            Next
            ' This drops the trailing separator. A result of one character is left as is.
            If strzf.Length > 1 Then
                strzf = strzf.Substring(0, strzf.Length - strfh.Length)
            End If

            Dim export_file As String
            ' Date and time fields are concatenated without zero padding, so the name depends on
            ' the second of the export.
            export_file = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\兴远姓名笔画排序系统_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".txt"

            ' The writer opens in append mode, so a second export in the same second adds a line
            ' to the same file. Process.Start then opens the file with its associated program.
            Dim sw As New StreamWriter(export_file, True)
            sw.WriteLine(strzf)
            sw.Close()
            Diagnostics.Process.Start(export_file)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Switches TextBoxhuafenhou between full names in sorted order (checked) and the split raw
    ''' text in input order (unchecked).
    ''' </summary>
    Private Sub ChBox_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChBox_2.CheckedChanged
        Try
            If Me.ChBox_2.Checked Then
                ' This reads ds.Tables(0), which exists only after a sort. The checkbox is enabled
                ' only at the end of btnzhh3_Click.
                If Me.ds.Tables(0).Rows.Count > 0 Then
                    Me.TextBoxhuafenhou.Clear()
                    Me.ProgressBar1.Maximum = (Me.ds.Tables(0).Rows.Count - 1)
                    For i = 0 To (Me.ds.Tables(0).Rows.Count - 1)


                        If i = Me.ds.Tables(0).Rows.Count - 1 Then
                            ' Trim removes the trailing space added when the name was stored in
                            ' xmbiao.
                            Me.TextBoxhuafenhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmzzhengli").ToString().Trim)
                        Else
                            Me.TextBoxhuafenhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmzzhengli").ToString().Trim & vbCrLf)
                        End If
                        Me.ProgressBar1.Value = i
                    Next
                End If
            Else
                Me.TextBoxhuafenhou.Clear()

                ' Repeats Btnzh1_Click's splitting, so the unchecked view reflects the raw box as
                ' it is now, not as it was when step one ran.
                Dim orgtext As String = String.Join(vbCrLf, Me.TxtBoxchushi.Lines).Trim
                For i = 0 To (gethuanhangfuhao.Length - 1)
                    orgtext = orgtext.Replace(gethuanhangfuhao.Substring(i, 1), vbCrLf)
                Next

                Dim k As Integer
                Me.ProgressBar1.Maximum = 100
                For k = 0 To 100
                    orgtext = orgtext.Replace(vbCrLf & vbCrLf, vbCrLf)
                    Me.ProgressBar1.Value = k
                Next
                Me.TextBoxhuafenhou.AppendText(orgtext.Trim)

            End If
            Me.ChBox_2.BackColor = Color.Empty

        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Switches TextBoxtiquhou between extracted names in sorted order (checked) and the extraction
    ''' order held in xmtq (unchecked).
    ''' </summary>
    Private Sub ChBox_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChBox_3.CheckedChanged
        Try
            If Me.ChBox_3.Checked Then
                If Me.ds.Tables(0).Rows.Count > 0 Then
                    Me.TextBoxtiquhou.Clear()
                    Me.ProgressBar1.Maximum = (Me.ds.Tables(0).Rows.Count - 1)
                    For i = 0 To (Me.ds.Tables(0).Rows.Count - 1)

                        If i = Me.ds.Tables(0).Rows.Count - 1 Then
                            Me.TextBoxtiquhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmtiqu"))
                        Else
                            Me.TextBoxtiquhou.AppendText(Me.ds.Tables(0).Rows(i).Item("xmtiqu") & vbCrLf)
                        End If
                        Me.ProgressBar1.Value = i
                    Next
                End If
            Else
                ' Restores step two's output from xmtq, which holds names in input order up to
                ' indexxm.
                Me.TextBoxtiquhou.Clear()

                Me.ProgressBar1.Maximum = Me.indexxm
                Dim k As Integer
                For k = 0 To Me.indexxm
                    If k = Me.indexxm Then
                        Me.TextBoxtiquhou.AppendText(xmtq(k))
                    Else
                        Me.TextBoxtiquhou.AppendText(xmtq(k) & vbCrLf)
                    End If
                    Me.ProgressBar1.Value = k
                Next
            End If

            Me.ChBox_3.BackColor = Color.Empty
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Same export as Btn_copy_2_Click, applied to the extracted names in TextBoxtiquhou.
    ''' </summary>
    Private Sub Btn_copy_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_copy_3.Click
        Me.Btn_copy_3.BackColor = Me.old_color
        Try

            Dim daochufuhao As String = getdaochufuhao()
            Dim strfh As String
            strfh = ""
            Select Case daochufuhao
                Case "空格"
                    strfh = " "
                Case "回车符"
                    strfh = vbCrLf
                Case "分号半角"
                    strfh = ";"
                Case "分号全角"
                    strfh = "；"
                Case "顿号"
                    strfh = "、"
                Case Else
                    strfh = daochufuhao
            End Select


            Dim strzf As String = ""
            Dim i As Integer
            For i = 0 To Me.TextBoxtiquhou.Lines.Length - 1
                strzf = strzf + Me.TextBoxtiquhou.Lines(i).Trim() & strfh
            Next
            If strzf.Length > 1 Then
                strzf = strzf.Substring(0, strzf.Length - strfh.Length)
            End If
            Dim export_file As String
            export_file = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\兴远姓名笔画排序系统_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".txt"

            Dim sw As New StreamWriter(export_file, True)
            sw.WriteLine(strzf)
            sw.Close()
            Diagnostics.Process.Start(export_file)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same export as Btn_copy_2_Click, applied to the sorted names in TextBoxpaixuhou.
    ''' </summary>
    Private Sub Btn_copy_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_copy_4.Click
        Me.Btn_copy_4.BackColor = Me.old_color
        Try

            Dim daochufuhao As String = getdaochufuhao()
            Dim strfh As String
            strfh = ""
            Select Case daochufuhao
                Case "空格"
                    strfh = " "
                Case "回车符"
                    strfh = vbCrLf
                Case "分号半角"
                    strfh = ";"
                Case "分号全角"
                    strfh = "；"
                Case "顿号"
                    strfh = "、"
                Case Else
                    strfh = daochufuhao
            End Select


            Dim strzf As String = ""
            Dim i As Integer
            For i = 0 To Me.TextBoxpaixuhou.Lines.Length - 1
                strzf = strzf + Me.TextBoxpaixuhou.Lines(i).Trim() & strfh
            Next
            If strzf.Length > 1 Then
                strzf = strzf.Substring(0, strzf.Length - strfh.Length)
            End If
            Dim export_file As String
            export_file = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\兴远姓名笔画排序系统_" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".txt"

            Dim sw As New StreamWriter(export_file, True)
            sw.WriteLine(strzf)
            sw.Close()
            Diagnostics.Process.Start(export_file)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Opens the settings window modally. The get functions read the parameter database on each
    ''' call, so changed settings take effect at the next step.
    ''' </summary>
    Private Sub Btnpata_set_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnpata_set.Click
        Form_paraset.ShowDialog()
    End Sub
    ''' <summary>
    ''' Reads daochufuhao from the first row of dcfuhaobiao. The export handlers map it to a
    ''' separator, and "" on error or an empty table joins the lines with nothing between them.
    ''' </summary>
    Private Function getdaochufuhao() As String
        Try

            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb;"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select daochufuhao from dcfuhaobiao"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            myreader = mycmd.ExecuteReader
            Dim dcfuhaostr As String = ""
            If myreader.Read Then
                dcfuhaostr = myreader.GetValue(0)
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()

            Return dcfuhaostr
        Catch ex As Exception
            Return ""

        End Try
    End Function

    ''' <summary>
    ''' Returns the stroke count, stroke order and same-order rank of one character through the
    ''' ByRef arguments. If the character is not in hanzibiao, the user is asked for the values. On
    ''' an exception, the arguments the code had not yet assigned are 0, "" and 0.
    ''' </summary>
    Sub getbihuanandbishun(ByVal strhz As String, ByRef intbihua As Integer, ByRef strbishun As String, ByRef inttongbishun_sx As Integer)
        ' The ByRef outputs are cleared first, so a failure before any later assignment leaves 0,
        ' "" and 0 in the caller's variables.
        intbihua = 0
        strbishun = ""
        inttongbishun_sx = 0
        Dim mydb_conn As New OleDb.OleDbConnection
        Try
            mydb_conn.ConnectionString = "Provider=Microsoft.jet.oledb.4.0;Data source=" & strsjwj & ";"
            mydb_conn.Open()
            Dim strsql As String = "select bihua_z ,bishun,tongbishun_sx from hanzibiao where hanzi=?"
            Dim cmd As New OleDb.OleDbCommand(strsql, mydb_conn)
            ' Nothing is replaced by an empty string so the positional parameter always carries a
            ' value.
            cmd.Parameters.AddWithValue("?", If(strhz, ""))
            Dim dr As OleDb.OleDbDataReader = cmd.ExecuteReader()
            If dr.Read() Then
                intbihua = dr.GetValue(0)
                strbishun = dr.GetString(1)
                ' A null rank column is read as 0, the same rank given to characters typed in by
                ' hand.
                If IsDBNull(dr.GetValue(2)) Then
                    inttongbishun_sx = 0
                Else
                    inttongbishun_sx = dr.GetValue(2)
                End If

            Else
                ' InputBox returns text that is converted to Integer. Non-numeric input or Cancel
                ' (which returns "") fails the conversion and lands in the Catch with code 211003.
                intbihua = InputBox("没有找到汉字 " & strhz & " 的笔画，请手工输入(默认为 0)：", "汉字笔画信息手工输入", 0)
                ' Keeps asking until the count is from 0 to 60 inclusive. 0, the default, is
                ' accepted.
                Do While intbihua < 0 Or intbihua > 60
                    MsgBox("汉字笔画应在 0 到 60 之间，请重新输入！", MsgBoxStyle.Exclamation)
                    intbihua = InputBox("没有找到汉字 " & strhz & " 的笔画，请手工输入(默认为 0)：", "汉字笔画信息手工输入", 0)
                Loop
                strbishun = InputBox("没有找到汉字 " & strhz & " 的笔顺，请手工输入(默认为空，笔顺规定：横1 竖2 撇3 挎4 折5)：", "汉字笔顺信息手工输入", "")
                ' Blank input is accepted without checking, so the character is stored with an
                ' empty stroke order.
                If strbishun.Trim.Length > 0 Then
                    Dim invalid_digit As Boolean = False
                    Do
                        invalid_digit = False
                        For Count2 = 0 To strbishun.Length - 1
                            ' Codes 49 to 53 are the characters '1' to '5'. Any other character,
                            ' including a space, forces another prompt.
                            If Asc(strbishun.Substring(Count2, 1)) > 53 Or Asc(strbishun.Substring(Count2, 1)) < 49 Then
                                invalid_digit = True
                            End If
                        Next
                        If Not invalid_digit Then Exit Do
                        MsgBox("汉字笔顺应该由 1 2 3 4 5 中的数字组成，请重新输入！", MsgBoxStyle.Exclamation)
                        ' Cancel on a retry returns "", which has no characters to reject, so the
                        ' loop then ends with an empty stroke order.
                        strbishun = InputBox("没有找到汉字 " & strhz & " 的笔顺，请手工输入(默认为空，笔顺规定：横1 竖2 撇3 挎4 折5)：", "汉字笔顺信息手工输入", "")
                    Loop
                End If
                inttongbishun_sx = 0
            End If

            cmd.Dispose()
            mydb_conn.Close()
            mydb_conn.Dispose()
        Catch ex As Exception
            ' The connection is closed here as well, because the Catch skips the disposal steps
            ' inside the Try.
            MessageBox.Show("出错了，错误代码为211003，请与售后服务联系！", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mydb_conn.Close()
            mydb_conn.Dispose()

        End Try

    End Sub
    ''' <summary>
    ''' Returns paixuguize from pxgzbiao: 0 for an empty table. On error it shows the message and
    ''' returns 0, so btnzhh3_Click then uses the rule-0 order.
    ''' </summary>
    Private Function getpxgz() As Integer
        Try
            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select paixuguize from pxgzbiao"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            myreader = mycmd.ExecuteReader
            Dim returngz As Integer = 0
            If myreader.Read Then
                returngz = myreader.GetValue(0)
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()
            Return returngz
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Returns danmingchuli from dmclbiao: 0 for an empty table or after an error, which puts the
    ''' second character of two-character names in slot 3.
    ''' </summary>
    Private Function getdmcl() As Integer
        Try
            Dim mydb_con As New OleDb.OleDbConnection
            mydb_con.ConnectionString = "Provider=Microsoft.jet.oledb.4.0; Data source=" & Environment.CurrentDirectory & "\data\parainfobiao.mdb"
            mydb_con.Open()
            Dim mycmd As OleDb.OleDbCommand
            Dim myreader As OleDb.OleDbDataReader
            Dim mysqlstr As String = "select danmingchuli from dmclbiao"
            mycmd = New OleDb.OleDbCommand(mysqlstr, mydb_con)
            myreader = mycmd.ExecuteReader
            Dim returndmcl As Integer = 0
            If myreader.Read Then
                returndmcl = myreader.GetValue(0)
            End If

            mycmd.Dispose()
            mydb_con.Close()
            mydb_con.Dispose()
            Return returndmcl
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Function
        End Try

    End Function
    Private Sub Button_systemabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_systemabout.Click
        Form_about.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks the attached device in three stages: find it, compare a stored text, then compare an
    ''' encrypted random challenge with a local encryption. Each failed stage shows a message, and
    ''' all but one then end the application with End.
    ''' </summary>
    Sub jcinit()


        Dim passwd As String = ""
        Dim key1 As String
        Dim Readpass As String
        Dim CmpKey, sRndString As String
        Dim nRead, nObtain, nCmpKey, nRet As Integer

        ' A nonzero result from FindPort is treated as not found, and passwd carries the port the
        ' later calls use.
        If SoftKey.FindPort(0, passwd) Then   '寻找加密锁
            MsgBox("未找到加密锁,请插入加密锁后再进行操作！", MsgBoxStyle.Exclamation)
            End
        End If


        ' Reads 31 characters from offset 0 into Readpass using the two key strings. A nonzero
        ' result or a mismatch with the expected text ends the application.
        nRead = 31
        Readpass = ""
        If SoftKey.YReadString(Readpass, 0, nRead, "ffffffff",
            "ffffffff", passwd) Then
            MsgBox("请插入系统附带的加密锁！", MsgBoxStyle.Exclamation)
            End
        Else
            If Readpass <> "owner@mail.example_10000000000" Then
                MsgBox("请插入系统附带的加密锁！", MsgBoxStyle.Exclamation)
                End
            End If
        End If

        ' A 30-character random string is encrypted both by the device and by StrEnc with a fixed
        ' key. Only matching results let execution continue.
        key1 = SoftKey.RndString(30)
        nCmpKey = SoftKey.lstrlenA(key1) + 1
        If nCmpKey < 8 Then
            nCmpKey = 8
        End If
        CmpKey = ""
        nRet = SoftKey.EncString(key1, CmpKey, passwd)
        ' A nonzero result from the device means the encryption failed. This branch returns from
        ' the method instead of ending the application.
        If nRet Then
            MsgBox("加密锁存在问题，请联系开发商！", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            sRndString = "<DONGLE_KEY>"
            Readpass = SoftKey.StrEnc(key1, sRndString)
            If CmpKey <> Readpass Then
                MsgBox("请插入系统附带的加密锁！", MsgBoxStyle.Exclamation)
                End
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the raw input box only after a Yes answer. The later boxes and arrays keep their
    ''' contents.
    ''' </summary>
    Private Sub Buttonclr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonclr.Click
        Dim myResult As MsgBoxResult
        myResult = MsgBox("确认对原始数据文本框中的姓名进行清空吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "原始数据清空提示")
        If myResult = MsgBoxResult.Yes Then
            Me.TxtBoxchushi.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Lays out controls as fractions of the form size, but only when the form is at least 1022 by
    ''' 658. Smaller sizes, such as the 647 width set when the grid is hidden, keep the previous
    ''' layout.
    ''' </summary>
    Private Sub Form2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize


        If Me.Width < 1022 Or Me.Height < 658 Then
            Exit Sub
        End If

        ' Fractions convert to Integer with rounding. At width 1024, the raw box is 174 wide (1024
        ' × 0.17 = 174.08) and starts at 10.
        Me.TxtBoxchushi.Width = Me.Width * 0.17
        Me.TxtBoxchushi.Left = Me.Width * 0.01

        ' Button pairs are centred under their text box, and the 0.995, 1.01 and 1.08 factors
        ' nudge them to leave a small gap.
        Me.Button_systemabout.Left = ((Me.TxtBoxchushi.Width - Me.Button_systemabout.Width - Me.Btnpata_set.Width) / 2) * 0.995
        Me.Btnpata_set.Left = (Me.Button_systemabout.Left + Me.Button_systemabout.Width) * 1.08
        Me.Buttonclr.Left = ((Me.TxtBoxchushi.Width - Me.Buttonclr.Width - Me.Btnzh1.Width) / 2) + Me.TxtBoxchushi.Left
        Me.Btnzh1.Left = (Me.Buttonclr.Left + Me.Buttonclr.Width) * 0.995

        ' Buttons sit at 85.5% of the form height, just below the text boxes, which take 78.5% of
        ' the height.
        Me.Buttonclr.Top = Me.Height * 0.855
        Me.Btnzh1.Top = Me.Buttonclr.Top

        Me.TxtBoxchushi.Height = Me.Height * 0.785

        Me.TextBoxhuafenhou.Width = Me.Width * 0.17
        Me.TextBoxhuafenhou.Left = Me.Width * 0.187
        Me.ChBox_2.Left = (Me.TextBoxhuafenhou.Left + (Me.TextBoxhuafenhou.Width - Me.ChBox_2.Width - Me.Btn_copy_2.Width) / 2) * 0.995
        Me.Btn_copy_2.Left = (Me.ChBox_2.Left + Me.ChBox_2.Width) * 1.01
        Me.btnzhh2.Left = (Me.TextBoxhuafenhou.Left + (Me.TextBoxhuafenhou.Width - Me.btnzhh2.Width) / 2) * 0.995
        Me.btnzhh2.Top = Me.Buttonclr.Top

        Me.TextBoxhuafenhou.Height = Me.TxtBoxchushi.Height

        Me.TextBoxtiquhou.Width = Me.Width * 0.14
        Me.TextBoxtiquhou.Left = Me.Width * 0.364
        Me.ChBox_3.Left = (Me.TextBoxtiquhou.Left + (Me.TextBoxtiquhou.Width - Me.ChBox_3.Width - Me.Btn_copy_3.Width) / 2) * 0.995
        Me.Btn_copy_3.Left = (Me.ChBox_3.Left + Me.ChBox_3.Width) * 1.01
        Me.btnzhh3.Left = (Me.TextBoxtiquhou.Left + (Me.TextBoxtiquhou.Width - Me.btnzhh3.Width) / 2) * 0.995
        Me.btnzhh3.Top = Me.Buttonclr.Top

        Me.TextBoxtiquhou.Height = Me.TxtBoxchushi.Height

        Me.TextBoxpaixuhou.Width = Me.Width * 0.11
        Me.TextBoxpaixuhou.Left = Me.Width * 0.513

        Me.Btn_copy_4.Left = (Me.TextBoxpaixuhou.Left + (Me.TextBoxpaixuhou.Width - Me.Btn_copy_4.Width) / 2) * 0.995
        Me.btnzhh4.Left = (Me.TextBoxpaixuhou.Left + (Me.TextBoxpaixuhou.Width - Me.btnzhh4.Width) / 2) * 0.995
        Me.btnzhh4.Top = Me.Buttonclr.Top

        Me.TextBoxpaixuhou.Height = Me.TxtBoxchushi.Height
        Me.DataGridView_xminfo.Width = Me.Width * 0.345
        Me.DataGridView_xminfo.Left = Me.Width * 0.633

        Me.DataGridView_xminfo.Height = Me.Height * 0.912

        Me.ProgressBar1.Left = Me.TxtBoxchushi.Left
        ' The bar spans from the raw box's left edge to the right edge of the sorted box. At width
        ' 1024 this is 525 + 113 − 10 = 628 pixels.
        Me.ProgressBar1.Width = Me.TextBoxpaixuhou.Left + Me.TextBoxpaixuhou.Width - Me.TxtBoxchushi.Left
        Me.ProgressBar1.Top = Me.Height * 0.9

    End Sub
End Class
