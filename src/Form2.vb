' Lets the user choose a browser executable and a maximum history length, then applies them to
' Form1's four search-history lists and their files. Button2 does the work in a fixed order: it
' makes sure the `search_log` folder and its four `.dat` files exist, loads any file not yet
' loaded into the matching Form1 list, and trims each list to the new maximum. It then rewrites
' each file from its list and saves the browser path to the settings, to Form1 and to Form3. Both
' forms share the `*_log_loaded` flags, the `list_max` value and the lists through Form1's default
' instance.
Imports System.IO
Public Class Form2
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '既定のブラウザを設定するダイアログ(iexploler.exe)を選択
        OpenFileDialog1.Filter = "exeファイル(*.exe)|*.exe"
        OpenFileDialog1.Title = "既定のブラウザを選択してください"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Only the text box changes here; the path reaches the settings and the other forms
            ' only when Button2 is clicked.
            TextBox1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim list_max_c As Integer '履歴の超過件数

        'もしsearch_logフォルダが存在しない場合生成する(フォルダ名：search_log)
        If Directory.Exists(".\search_log") Then
        Else
            ' Relative paths resolve against the process's current directory, so the folder and
            ' files are created wherever the program is started from.
            Dim di As New DirectoryInfo(".\search_log")
            di.Create()
        End If

        'Circle.datが存在しない場合「.\search_log」に生成
        If File.Exists(".\search_log/circle.dat") Then

        Else
            ' A newly created, empty history file means there is no previous entry, so Form1's
            ' matching last-value field is cleared to match.
            Form1.last_circle = ""
            File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If

        'Genre.datが存在しない場合「.\search_log」に生成
        If File.Exists(".\search_log/genre.dat") Then
        Else
            Form1.last_genre = ""
            File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If

        'all.datが存在しない場合「.\search_log」に生成
        If File.Exists(".\search_log/all.dat") Then
        Else
            Form1.last_all_search = ""
            File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If

        'memo.datが存在しない場合「.\search_log」に生成
        If File.Exists(".\search_log/memo.dat") Then
        Else
            Form1.last_memo = ""
            File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If

        'datファイルが読み込まれているかどうかを調べるフラグ
        If Form1.circle_log_loaded = False Then
            ' Each log is read only while its flag is False, and the flag is then set. Without the
            ' flag, every click of Button2 would append the file's lines to the list again and
            ' duplicate every entry. The reader uses code page 932, which is the same encoding as
            ' the "Shift-JIS" name the writers use.
            Dim sr1 As New System.IO.StreamReader( _
                ".\search_log/circle.dat", System.Text.Encoding.GetEncoding(932))
            Do While sr1.Peek() > -1
                Form1.circle.Items.Add(sr1.ReadLine)
            Loop
            sr1.Close()
            Form1.circle_log_loaded = True
        End If

        If Form1.genre_log_loaded = False Then
            Dim sr2 As New System.IO.StreamReader( _
                ".\search_log/genre.dat", System.Text.Encoding.GetEncoding(932))
            Do While sr2.Peek() > -1
                Form1.genre.Items.Add(sr2.ReadLine)
            Loop
            sr2.Close()
            Form1.genre_log_loaded = True
        End If

        If Form1.all_search_log_loaded = False Then
            Dim sr3 As New System.IO.StreamReader( _
                ".\search_log/all.dat", System.Text.Encoding.GetEncoding(932))
            Do While sr3.Peek() > -1
                Form1.all_search.Items.Add(sr3.ReadLine)
            Loop
            sr3.Close()
            Form1.all_search_log_loaded = True
        End If

        If Form1.memo_log_loaded = False Then
            Dim sr3 As New System.IO.StreamReader( _
                ".\search_log/memo.dat", System.Text.Encoding.GetEncoding(932))
            Do While sr3.Peek() > -1
                Form1.memo.Items.Add(sr3.ReadLine)
            Loop
            sr3.Close()
            Form1.memo_log_loaded = True
        End If

        '履歴の最大件数をSettingに書き込み(.Save())
        My.Settings.search_log = CInt(ComboBox1.Text)
        ' CInt throws if the combo box text is not numeric. That happens before any history file
        ' is rewritten, so the files are left untouched in that case.
        Form1.list_max = My.Settings.search_log
        My.Settings.Save()

        '履歴の件数を超えていれば削除
        If Form1.circle.Items.Count > Form1.list_max Then
            ' The surplus is removed from the end of the list, so the first list_max entries are
            ' kept. For example, with 12 items and a maximum of 10, list_max_c is 2, the last two
            ' items are removed, and indices 0–9 remain.
            list_max_c = Form1.circle.Items.Count - Form1.list_max
            For i_cir = 0 To list_max_c - 1
                Form1.circle.Items.RemoveAt(Form1.circle.Items.Count - 1)
            Next
        End If
        'ファイル中身リセット
        File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        'ファイル書き込み準備        
        Dim sw_ci As New StreamWriter(".\search_log/circle.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        'datへの書き込み
        For i_cir = 0 To Form1.circle.Items.Count - 1
            sw_ci.Write(Form1.circle.Items(i_cir) & vbCrLf)
        Next
        sw_ci.Close()

        '履歴の件数を超えていれば削除
        If Form1.genre.Items.Count > Form1.list_max Then
            list_max_c = Form1.genre.Items.Count - Form1.list_max
            For i_gen = 0 To list_max_c - 1
                Form1.genre.Items.RemoveAt(Form1.genre.Items.Count - 1)
            Next
        End If
        'ファイル中身リセット
        File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        'ファイル書き込み
        Dim sw_gen As New StreamWriter(".\search_log/genre.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        For i_gen = 0 To Form1.genre.Items.Count - 1
            sw_gen.Write(Form1.genre.Items(i_gen) & vbCrLf)
        Next
        sw_gen.Close()

        'ファイル中身リセット
        File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        '履歴の件数を超えていれば削除
        If Form1.all_search.Items.Count > Form1.list_max Then
            list_max_c = Form1.all_search.Items.Count - Form1.list_max
            For i_all = 0 To list_max_c - 1
                Form1.all_search.Items.RemoveAt(Form1.all_search.Items.Count - 1)
            Next
        End If
        ' The file was emptied before the trim instead of after it, but the result is the same as
        ' for the other three logs.
        Dim sw_al As New StreamWriter(".\search_log/all.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        For i_all = 0 To Form1.all_search.Items.Count - 1
            sw_al.Write(Form1.all_search.Items(i_all) & vbCrLf)
        Next
        sw_al.Close()

        '履歴の件数を超えていれば削除
        If Form1.memo.Items.Count > Form1.list_max Then
            list_max_c = Form1.memo.Items.Count - Form1.list_max
            For i_all = 0 To list_max_c - 1
                Form1.memo.Items.RemoveAt(Form1.memo.Items.Count - 1)
            Next
        End If
        'ファイル中身リセット
        File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        Dim sw_me As New StreamWriter(".\search_log/memo.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        For i_me = 0 To Form1.memo.Items.Count - 1
            sw_me.Write(Form1.memo.Items(i_me) & vbCrLf)
        Next
        sw_me.Close()

        '既定のブラウザをSettingに書き込み
        Form1.Open_browser = TextBox1.Text
        ' Both open forms get the new browser path directly, so it takes effect without reloading
        ' the settings.
        Form3.Open_browser = TextBox1.Text
        My.Settings.Open_URL = TextBox1.Text
        My.Settings.Save()

        ' The form closes only after every file and setting has been written. If any step throws,
        ' the dialog stays open.
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closes without writing anything, so changes to the path or the maximum are discarded.
        Close()
    End Sub

End Class
