' Filters the circle-list grid from two search boxes, keeps a capped history of search terms for
' each box, and handles the grid's colour, copy and column-hiding controls. Each search escapes
' the typed text, splits it on half- or full-width spaces and joins one Like clause per word into
' アレンジサークルリストBindingSource.Filter. memo ANDs its words against the memo column, while all_search
' ORs them across several columns. A new term is put at the top of the box's drop-down, capped at
' list_max, written to a file under search_log and to My.Settings. The drop-down is filled from
' that file the first time the box gets focus. The form fields last_memo, last_all_search, the
' *_esc strings and the *_log_loaded flags are shared by these handlers.
Option Explicit On
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drops every filter at once and empties the circle, genre and Vocal inputs, so none of them
    ''' still shows a value that is no longer applied.
    ''' </summary>
    Private Sub all_clear_Click(sender As Object, e As EventArgs) Handles all_clear.Click
        アレンジサークルリストBindingSource.RemoveFilter()
        circle.Text = ""
        genre.Text = ""
        Vocal.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Gets a right click ready for the context menu: when at most one cell is selected, the
    ''' selection moves to the cell under the pointer, so the menu acts on that cell. A larger
    ''' selection is kept, so colour and copy apply to all of it.
    ''' </summary>
    Private Sub アレンジサークルリストDataGridView_CellMouseDown(
    ByVal sender As Object,
    ByVal e As DataGridViewCellMouseEventArgs) _
    Handles アレンジサークルリストDataGridView.CellMouseDown
        ' Counts only selected cells. If the user has already selected a block, a right click
        ' inside it must not collapse the block.
        Dim selected As Integer = アレンジサークルリストDataGridView.GetCellCount(DataGridViewElementStates.Selected)
        If e.Button = MouseButtons.Right And selected <= 1 Then
            アレンジサークルリストDataGridView.ClearSelection()
            ' On a header click, the row or column index is -1 and the indexer throws. The catch
            ' then leaves no cell selected, which is the case コピー checks for.
            Try
                アレンジサークルリストDataGridView(e.ColumnIndex, e.RowIndex).Selected = True
            Catch ex As ArgumentOutOfRangeException
            End Try
        End If

    End Sub
    Private Sub コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles コピーToolStripMenuItem.Click
        ' With no cell selected (after a right click on a header) there is nothing to copy.
        Dim content As DataObject = アレンジサークルリストDataGridView.GetClipboardContent
        ' SetDataObject without the copy flag puts the grid's own data object on the clipboard, so
        ' the content may not outlive the application.
        If content IsNot Nothing Then Clipboard.SetDataObject(content)
    End Sub

    ''' <summary>
    ''' Only the display style of each selected cell changes. The bound row values and the data
    ''' source are left as they are. The blue, yellow and green items below use the same loop with
    ''' another colour.
    ''' </summary>
    Private Sub 赤ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 赤ToolStripMenuItem.Click
        Dim tgtCell As DataGridViewCell
        ' Each selected cell is reached again through the grid indexer by its own column and row,
        ' so the style is set on the cell the grid is showing.
        For Each tgtCell In アレンジサークルリストDataGridView.SelectedCells
            アレンジサークルリストDataGridView(tgtCell.ColumnIndex, tgtCell.RowIndex).Style.BackColor = Color.Red
        Next
    End Sub

    Private Sub 青ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 青ToolStripMenuItem.Click
        Dim tgtCell As DataGridViewCell
        For Each tgtCell In アレンジサークルリストDataGridView.SelectedCells
            アレンジサークルリストDataGridView(tgtCell.ColumnIndex, tgtCell.RowIndex).Style.BackColor = Color.DodgerBlue
        Next
    End Sub

    Private Sub 黄ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 黄ToolStripMenuItem.Click
        Dim tgtCell As DataGridViewCell
        For Each tgtCell In アレンジサークルリストDataGridView.SelectedCells
            アレンジサークルリストDataGridView(tgtCell.ColumnIndex, tgtCell.RowIndex).Style.BackColor = Color.Yellow
        Next
    End Sub

    Private Sub 緑ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 緑ToolStripMenuItem.Click
        Dim tgtCell As DataGridViewCell
        For Each tgtCell In アレンジサークルリストDataGridView.SelectedCells
            アレンジサークルリストDataGridView(tgtCell.ColumnIndex, tgtCell.RowIndex).Style.BackColor = Color.Green
        Next
    End Sub

    ''' <summary>
    ''' Lets the user pick any colour for the selected cells. The new colour is applied only if the
    ''' dialog ends with OK.
    ''' </summary>
    Private Sub その他の色ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles その他の色ToolStripMenuItem.Click
        Dim cdlg As New ColorDialog
        cdlg.AllowFullOpen = True
        cdlg.SolidColorOnly = False
        ' Sixteen values, one for each custom-colour slot the dialog offers.
        cdlg.CustomColors = New Integer() {51, 102, 153, 204, &H3300, &H3333, &H3366, &H3399, &H33CC, &H6600, &H6633, &H6666, &H6699, &H66CC, &H9900, &H9933}
        ' On Cancel or close, no cell is touched.
        If cdlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim tgtCell As DataGridViewCell
            For Each tgtCell In アレンジサークルリストDataGridView.SelectedCells
                アレンジサークルリストDataGridView(tgtCell.ColumnIndex, tgtCell.RowIndex).Style.BackColor = cdlg.Color
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the settings form from the current Open_browser and list_max before showing it. The
    ''' form therefore opens with the values now in use, not with whatever it last held.
    ''' </summary>
    Private Sub 設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 設定ToolStripMenuItem.Click
        Form2.StartPosition = FormStartPosition.CenterParent
        Form2.TextBox1.Text = Open_browser
        Form2.ComboBox1.Text = list_max
        ' ShowDialog is modal, so this handler returns only after the settings form is closed.
        Form2.ShowDialog()
    End Sub

    ''' <summary>
    ''' Application.Exit closes every open form and ends the message loop.
    ''' </summary>
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' On Enter, logs the memo term and then filters the grid to rows whose memo column contains
    ''' every space-separated word. memo_search_Click runs the same steps from a button.
    ''' </summary>
    Private Sub memo_KeyDown(sender As Object, e As KeyEventArgs) Handles memo.KeyDown
        If e.KeyCode = Keys.Enter Then 'エンターキーを押した時
            Dim directoryInfo As DirectoryInfo
            ' Makes sure the log folder exists before the file is touched. The relative path is
            ' taken from the process's current directory.
            If Directory.Exists(".\search_log") Then
            Else
                directoryInfo = New DirectoryInfo(".\search_log")
                directoryInfo.Create()
            End If
            ' Creates an empty log if it is missing, so later writes and the focus-time read
            ' always find the file.
            If File.Exists(".\search_log/memo.dat") Then
            Else
                File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            End If

            Dim c As Integer
            Dim d As Integer
            ' Empty text is never logged. last_memo holds the last logged term, so pressing Enter twice
            ' on the same text writes nothing. An older duplicate further down the list is still
            ' inserted again.
            If memo.Text <> "" And memo.Text <> last_memo Then
                last_memo = memo.Text
                ' Saving at once keeps the last memo term if the application ends before the
                ' settings would otherwise be saved.
                My.Settings.memo__search_log = memo.Text
                My.Settings.Save()
                ' Keeps the list at list_max. For example, with list_max 10 and ten items, index 9
                ' (the oldest) is removed and the new term goes in at index 0, still ten items
                ' with the newest first.
                If memo.Items.Count >= list_max Then '制限のリスト幅まで、あらかじめ項目を追加
                    memo.Items.RemoveAt(list_max - 1)
                    ' DropDownList にある要素を追加
                    memo.Items.Insert(0, memo.Text)
                Else
                    memo.Items.Insert(0, memo.Text)
                End If

                ' Empties the file first, so the appending writer below in effect replaces it with
                ' the current drop-down contents.
                File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
                Dim new_file As New System.IO.StreamWriter(".\search_log/memo.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' Writes at most list_max lines, newest first, even when the drop-down holds more
                ' items than that. The focus handler reads them back in the same order.
                If memo.Items.Count >= list_max Then
                    For c = 0 To list_max - 1
                        new_file.Write(memo.Items(c) & vbNewLine)
                    Next
                    new_file.Close()
                Else
                    For d = 0 To memo.Items.Count - 1
                        new_file.Write(memo.Items(d) & vbNewLine)
                    Next
                    new_file.Close()
                End If
            End If
            memo_esc = memo.Text
            ' Quote marks are doubled because each word ends up inside a single-quoted literal in
            ' the filter. For example, a'b becomes a''b.
            memo_esc = Replace(memo_esc, "'", "''")
            ' In a DataView Like pattern a bracket starts an escape, so "[" is wrapped as "[[]" to
            ' match a literal bracket, and the wildcards "*" and "%" as "[*]" and "[%]".
            memo_esc = Replace(memo_esc, "[", "[[]")
            ' "[" is replaced before "*" and "%", so the brackets added here are not escaped a
            ' second time. For example, 50% becomes 50[%], not 50[[]%].
            memo_esc = Replace(Replace(memo_esc, "*", "[*]"), "%", "[%]")
            If memo.Text <> "" Then
                Dim word As String = memo_esc
                memo_esc = Nothing
                ' A full-width space also separates words, so Japanese and ASCII spacing give the
                ' same split.
                word = Replace(word, "　", " ")
                ' Split returns at least one element, so word2(0) is present even when the text
                ' has no space.
                Dim word2() As String = word.Split(" ")
                Dim word2_len As Integer = word2.Length
                Dim i2 As String
                i2 = word2(0)
                ' The first clause has no joiner and later words are ANDed. For example, "foo bar"
                ' gives memo Like'*foo*' and memo Like'*bar*', so a row must contain both words.
                memo_esc = memo_esc & "memo Like'*" & i2 & "*'"
                Dim j2 As Integer
                Dim S2 As String
                For j2 = 1 To word2_len - 1
                    S2 = word2(j2)
                    memo_esc = memo_esc & " and memo Like'*" & S2 & "*'"
                Next j2
                アレンジサークルリストBindingSource.Filter = memo_esc
            Else
                アレンジサークルリストBindingSource.RemoveFilter()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same logging and AND filtering as memo_KeyDown, but starts from the button instead
    ''' of the Enter key.
    ''' </summary>
    Private Sub memo_search_Click(sender As Object, e As EventArgs) Handles memo_search.Click
        Dim directoryInfo As DirectoryInfo
        If Directory.Exists(".\search_log") Then
        Else
            directoryInfo = New DirectoryInfo(".\search_log")
            directoryInfo.Create()
        End If
        If File.Exists(".\search_log/memo.dat") Then
        Else
            File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        Dim c As Integer
        Dim d As Integer
        If memo.Text <> "" And memo.Text <> last_memo Then
            last_memo = memo.Text
            My.Settings.memo__search_log = memo.Text
            My.Settings.Save()
            If memo.Items.Count >= list_max Then '制限のリスト幅まで、あらかじめ項目を追加
                memo.Items.RemoveAt(list_max - 1)
                ' DropDownList にある要素を追加
                memo.Items.Insert(0, memo.Text)
            Else
                memo.Items.Insert(0, memo.Text)
            End If

            File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim new_file As New System.IO.StreamWriter(".\search_log/memo.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
            If memo.Items.Count >= list_max Then
                For c = 0 To list_max - 1
                    new_file.Write(memo.Items(c) & vbNewLine)
                Next
                new_file.Close()
            Else
                For d = 0 To memo.Items.Count - 1
                    new_file.Write(memo.Items(d) & vbNewLine)
                Next
                new_file.Close()
            End If
        End If
        memo_esc = memo.Text
        memo_esc = Replace(memo_esc, "'", "''")
        memo_esc = Replace(memo_esc, "[", "[[]")
        memo_esc = Replace(Replace(memo_esc, "*", "[*]"), "%", "[%]")
        If memo.Text <> "" Then
            Dim word As String = memo_esc
            memo_esc = Nothing
            word = Replace(word, "　", " ")
            Dim word2() As String = word.Split(" ")
            Dim word2_len As Integer = word2.Length
            Dim i2 As String
            i2 = word2(0)
            memo_esc = memo_esc & "memo Like'*" & i2 & "*'"
            Dim j2 As Integer
            Dim S2 As String
            For j2 = 1 To word2_len - 1
                S2 = word2(j2)
                memo_esc = memo_esc & " and memo Like'*" & S2 & "*'"
            Next j2
            アレンジサークルリストBindingSource.Filter = memo_esc
        Else
            アレンジサークルリストBindingSource.RemoveFilter()
        End If

    End Sub

    ''' <summary>
    ''' Clears only the current memo search. The history file, the drop-down items and the saved
    ''' setting are kept.
    ''' </summary>
    Private Sub memo_clear_Click(sender As Object, e As EventArgs) Handles memo_clear.Click
        アレンジサークルリストBindingSource.RemoveFilter()
        memo.Text = ""

    End Sub
    ''' <summary>
    ''' Runs when the memo box gets focus. On the first run it fills the drop-down from memo.dat.
    ''' After that the flag skips the read, so items are not added twice.
    ''' </summary>
    Sub memoText_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles memo.Enter '検索候補の一覧を表示
        Dim directoryInfo As DirectoryInfo
        If Directory.Exists(".\search_log") Then
        Else
            directoryInfo = New DirectoryInfo(".\search_log")
            directoryInfo.Create()
        End If
        If File.Exists(".\search_log/memo.dat") Then
        Else
            ' With the log file gone, last_memo is reset so the next term is not skipped as a repeat of
            ' the last one.
            last_memo = ""
            File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        ' memo_log_loaded makes the log load into the drop-down only on the first focus. Later terms reach the
        ' list through the inserts in the search handlers.
        If memo_log_loaded = False Then
            ' Reads with code page 932, which matches the Shift-JIS used by the writers.
            Dim new_file2 As New System.IO.StreamReader(".\search_log/memo.dat", System.Text.Encoding.GetEncoding(932))
            Do While new_file2.Peek() > -1
                ' Each line becomes one drop-down item, in file order, which is newest first.
                Me.memo.Items.Add(new_file2.ReadLine())
            Loop
            new_file2.Close()
            memo_log_loaded = True
        End If
    End Sub


    ''' <summary>
    ''' On Enter, logs the term like the memo box does, then shows rows where any word appears in
    ''' the circle name, genre, furigana, memo, main distributed CD or comment column.
    ''' </summary>
    Private Sub all_search_KeyDown(sender As Object, e As KeyEventArgs) Handles all_search.KeyDown
        If e.KeyCode = Keys.Enter Then 'エンターキーを押した時
            Dim directoryInfo As DirectoryInfo
            If Directory.Exists(".\search_log") Then
            Else
                directoryInfo = New DirectoryInfo(".\search_log")
                directoryInfo.Create()
            End If
            If File.Exists(".\search_log/all.dat") Then
            Else
                File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            End If

            Dim c As Integer
            Dim d As Integer
            If all_search.Text <> "" And all_search.Text <> last_all_search Then
                last_all_search = all_search.Text
                My.Settings.all_search__search_log = all_search.Text
                My.Settings.Save()
                If all_search.Items.Count >= list_max Then '制限のリスト幅まで、あらかじめ項目を追加
                    all_search.Items.RemoveAt(list_max - 1)
                    ' DropDownList にある要素を追加
                    all_search.Items.Insert(0, all_search.Text)
                Else
                    all_search.Items.Insert(0, all_search.Text)
                End If
                File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
                Dim new_file As New System.IO.StreamWriter(".\search_log/all.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
                If all_search.Items.Count >= list_max Then
                    For c = 0 To list_max - 1
                        new_file.Write(all_search.Items(c) & vbNewLine)
                    Next
                    new_file.Close()
                Else
                    For d = 0 To all_search.Items.Count - 1
                        new_file.Write(all_search.Items(d) & vbNewLine)
                    Next
                    new_file.Close()
                End If
            End If
            If all_search.Text <> "" Then
                ' These are form-level fields that grow by concatenation and that the memo search
                ' also writes to. Starting them empty keeps clauses from an earlier search out of
                ' this filter.
                circle_esc = ""
                genre_esc = ""
                ruby_esc = ""
                memo_esc = ""
                Dim i As String
                i = all_search.Text
                i = Replace(i, "'", "''")
                i = Replace(i, "[", "[[]")
                i = Replace(Replace(i, "*", "[*]"), "%", "[%]")
                Dim word As String = i
                ' In VB, concatenating Nothing acts as concatenating an empty string, so the first
                ' append gives just the clause.
                circle_esc = Nothing
                word = Replace(word, "　", " ")
                Dim word2() As String = word.Split(" ")
                Dim word2_len As Integer = word2.Length
                Dim i2 As String
                Dim word4 As String
                i2 = word2(0)
                word4 = i
                ' Only this first clause has no leading " or ". Every other part starts with " or
                ' ", so joining them makes one OR chain. For example, "a b" gives サークル名 Like'*a*'
                ' or サークル名 Like'*b*' or ジャンル Like'*a*' ….
                circle_esc = circle_esc & "サークル名 Like'*" & i2 & "*'"
                Dim j2 As Integer
                Dim j3 As Integer
                Dim S2 As String
                Dim S3 As String
                'サークル名検索'''
                For j2 = 1 To word2_len - 1
                    S2 = word2(j2)
                    circle_esc = circle_esc & " or サークル名 Like'*" & S2 & "*'"
                Next j2
                'ジャンル検索'''
                Dim word5 As String = word4
                word5 = Replace(word5, "　", " ")
                Dim word3() As String = word5.Split(" ")
                Dim word3_len As Integer = word3.Length
                Dim k2 As Integer
                Dim S11 As String
                ' The genre loop starts at word 0 and prefixes " or " to each clause, which lets
                ' it follow the circle clauses directly.
                For k2 = 0 To word3_len - 1
                    S11 = word3(k2)
                    genre_esc = genre_esc & " or ジャンル Like'*" & S11 & "*'"
                Next k2
                Dim i5 As String
                Dim word10 As String = word4
                word10 = Replace(word10, "　", " ")
                Dim word11() As String = word10.Split(" ")
                Dim word11_len As Integer = word11.Length
                i5 = word11(0)
                ' The furigana part handles word 0 apart from the rest, but every clause gets the
                ' same " or " prefix, so the result matches a single loop from 0.
                ruby_esc = ruby_esc & " or ふりがな Like'*" & i5 & "*'"
                For j3 = 1 To word11_len - 1
                    S3 = word11(j3)
                    ruby_esc = ruby_esc & " or ふりがな Like'*" & S3 & "*'"

                Next j3
                Dim word12 As String = word4
                word12 = Replace(word12, "　", " ")
                Dim word13() As String = word12.Split(" ")
                Dim word13_len As Integer = word13.Length
                ' memo_esc is cleared again here, so only OR clauses for the current words are
                ' added after the circle and genre parts.
                memo_esc = ""
                Dim j4 As Integer
                Dim S4 As String
                For j4 = 0 To word13_len - 1
                    S4 = word13(j4)
                    memo_esc = memo_esc & " or memo Like'*" & S4 & "*'"
                Next j4
                'cd検索'''
                Dim word8 As String = word4
                word8 = Replace(word8, "　", " ")
                Dim word9() As String = word8.Split(" ")
                Dim word9_len As Integer = word9.Length
                Dim k6 As Integer
                Dim S9 As String
                ' The CD part and the comment part below are built only on the Enter path and are
                ' joined at the end of the filter.
                cd_esc = ""
                For k6 = 0 To word9_len - 1
                    S9 = word9(k6)
                    cd_esc = cd_esc & " or 主な頒布CD Like'*" & S9 & "*'"
                Next k6
                '一言検索'''
                Dim word6 As String = word4
                word6 = Replace(word6, "　", " ")
                Dim word7() As String = word6.Split(" ")
                Dim word7_len As Integer = word7.Length
                term_esc = ""
                Dim k4 As Integer
                Dim S8 As String
                For k4 = 0 To word7_len - 1
                    S8 = word7(k4)
                    term_esc = term_esc & " or 一言 Like'*" & S8 & "*'"
                Next k4
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & memo_esc & ruby_esc & cd_esc & term_esc
            Else
                アレンジサークルリストBindingSource.RemoveFilter()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs when all_search gets focus. It loads all.dat into the drop-down once, guarded by
    ''' all_search_log_loaded, like the memo box handler.
    ''' </summary>
    Sub all_SearchText_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles all_search.Enter '検索候補の一覧を表示
        Dim directoryInfo As DirectoryInfo
        If Directory.Exists(".\search_log") Then
        Else
            directoryInfo = New DirectoryInfo(".\search_log")
            directoryInfo.Create()
        End If
        If File.Exists(".\search_log/all.dat") Then
        Else
            ' With the log file gone, last_all_search is reset so the next term is not skipped as a repeat of
            ' the last one.
            last_all_search = ""
            File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        If all_search_log_loaded = False Then
            Dim new_file2 As New System.IO.StreamReader(".\search_log/all.dat", System.Text.Encoding.GetEncoding(932))
            Do While new_file2.Peek() > -1
                Me.all_search.Items.Add(new_file2.ReadLine())
            Loop
            new_file2.Close()
            all_search_log_loaded = True
        End If

    End Sub

    ''' <summary>
    ''' Wipes the all_search history from the file, the drop-down and the saved setting, and resets
    ''' last_all_search so the next term is logged again. The current filter stays in place.
    ''' </summary>
    Private Sub all_search_log_clear_Click(sender As Object, e As EventArgs) Handles all_search_log_clear.Click
        File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        all_search.Items.Clear()
        last_all_search = ""
        My.Settings.all_search__search_log = ""
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Logs the term like all_search_KeyDown and builds the same escaped OR chain, but from the
    ''' button.
    ''' </summary>
    Private Sub all_search_button_Click(sender As Object, e As EventArgs) Handles all_search_button.Click
        Dim directoryInfo As DirectoryInfo
        If Directory.Exists(".\search_log") Then
        Else
            directoryInfo = New DirectoryInfo(".\search_log")
            directoryInfo.Create()
        End If
        If File.Exists(".\search_log/all.dat") Then
        Else
            File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If

        Dim c As Integer
        Dim d As Integer
        If all_search.Text <> "" And all_search.Text <> last_all_search Then
            last_all_search = all_search.Text
            My.Settings.all_search__search_log = all_search.Text
            My.Settings.Save()
            If all_search.Items.Count >= list_max Then '制限のリスト幅まで、あらかじめ項目を追加
                all_search.Items.RemoveAt(list_max - 1)
                ' DropDownList にある要素を追加
                all_search.Items.Insert(0, all_search.Text)
            Else
                all_search.Items.Insert(0, all_search.Text)
            End If
            File.WriteAllText(".\search_log/all.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim new_file As New System.IO.StreamWriter(".\search_log/all.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
            If all_search.Items.Count >= list_max Then
                For c = 0 To list_max - 1
                    new_file.Write(all_search.Items(c) & vbNewLine)
                Next
                new_file.Close()
            Else
                For d = 0 To all_search.Items.Count - 1
                    new_file.Write(all_search.Items(d) & vbNewLine)
                Next
                new_file.Close()
            End If
        End If
        If all_search.Text <> "" Then
            circle_esc = ""
            genre_esc = ""
            ruby_esc = ""
            memo_esc = ""

            Dim i As String
            i = all_search.Text
            i = Replace(i, "'", "''")
            i = Replace(i, "[", "[[]")
            i = Replace(Replace(i, "*", "[*]"), "%", "[%]")
            Dim word As String = i
            circle_esc = Nothing
            word = Replace(word, "　", " ")
            Dim word2() As String = word.Split(" ")
            Dim word2_len As Integer = word2.Length
            Dim i2 As String
            Dim word4 As String
            i2 = word2(0)
            word4 = i
            circle_esc = circle_esc & "サークル名 Like'*" & i2 & "*'"
            Dim j2 As Integer
            Dim S2 As String
            'サークル名検索'''
            For j2 = 1 To word2_len - 1
                S2 = word2(j2)
                circle_esc = circle_esc & " or サークル名 Like'*" & S2 & "*'"
            Next j2
            'ジャンル検索'''
            Dim word5 As String = word4
            word5 = Replace(word5, "　", " ")
            Dim word3() As String = word5.Split(" ")
            Dim word3_len As Integer = word3.Length
            Dim k2 As Integer
            Dim S11 As String
            For k2 = 0 To word3_len - 1
                S11 = word3(k2)
                genre_esc = genre_esc & " or ジャンル Like'*" & S11 & "*'"
            Next k2
            Dim i5, S3 As String
            Dim j3 As Integer
            Dim word10 As String = word4
            word10 = Replace(word10, "　", " ")
            Dim word11() As String = word10.Split(" ")
            Dim word11_len As Integer = word11.Length
            i5 = word11(0)
            ruby_esc = ruby_esc & " or ふりがな Like'*" & i5 & "*'"
            For j3 = 1 To word11_len - 1
                S3 = word11(j3)
                ruby_esc = ruby_esc & " or ふりがな Like'*" & S3 & "*'"

            Next j3
            ' This filter joins only the circle name, genre, memo and furigana clauses. cd_esc and
            ' term_esc are not built here, so the CD and comment columns are searched only from
            ' the Enter key.
            Dim word12 As String = word4
            word12 = Replace(word12, "　", " ")
            Dim word13() As String = word12.Split(" ")
            Dim word13_len As Integer = word13.Length
            memo_esc = ""
            Dim j4 As Integer
            Dim S4 As String
            For j4 = 0 To word13_len - 1
                S4 = word13(j4)
                memo_esc = memo_esc & " or memo Like'*" & S4 & "*'"
            Next j4

            アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & memo_esc & ruby_esc

        Else
            アレンジサークルリストBindingSource.RemoveFilter()
        End If
    End Sub

    ''' <summary>
    ''' Removes the filter and empties the search text, but keeps the all_search history.
    ''' </summary>
    Private Sub all_search_clear_Click(sender As Object, e As EventArgs) Handles all_search_clear.Click
        アレンジサークルリストBindingSource.RemoveFilter()
        all_search.Text = ""
    End Sub

    ''' <summary>
    ''' Erases the memo history in the file, the drop-down and the saved setting. Clearing last_memo
    ''' lets the same term be logged again right away. The grid filter is left unchanged.
    ''' </summary>
    Private Sub memo_search_clear_Click(sender As Object, e As EventArgs) Handles memo_search_clear.Click
        File.WriteAllText(".\search_log/memo.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        memo.Items.Clear()
        last_memo = ""
        My.Settings.memo__search_log = ""
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Columns are picked by position in the grid's Columns collection, not by name. The hide
    ''' checkboxes below use indexes 1 to 6 in the same way, so each one follows the column at its
    ''' index if the columns are reordered.
    ''' </summary>
    Private Sub ID_hide_CheckedChanged(sender As Object, e As EventArgs) Handles ID_hide.CheckedChanged
        If ID_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(0).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(0).Visible = True
        End If
    End Sub

    Private Sub pin_hide_CheckedChanged(sender As Object, e As EventArgs) Handles pin_hide.CheckedChanged
        If pin_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(1).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(1).Visible = True
        End If
    End Sub

    Private Sub circle_hide_CheckedChanged(sender As Object, e As EventArgs) Handles circle_hide.CheckedChanged
        If circle_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(2).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(2).Visible = True
        End If
    End Sub

    Private Sub ruby_hide_CheckedChanged(sender As Object, e As EventArgs) Handles ruby_hide.CheckedChanged
        If ruby_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(3).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(3).Visible = True
        End If
    End Sub

    Private Sub URL_hide_CheckedChanged(sender As Object, e As EventArgs) Handles URL_hide.CheckedChanged
        If URL_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(4).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(4).Visible = True
        End If
    End Sub

    Private Sub genre_hide_CheckedChanged(sender As Object, e As EventArgs) Handles genre_hide.CheckedChanged
        If genre_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(5).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(5).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The checked state maps directly to hidden: unchecking shows column 6 again.
    ''' </summary>
    Private Sub Vocal_hide_CheckedChanged(sender As Object, e As EventArgs) Handles Vocal_hide.CheckedChanged
        If Vocal_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(6).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(6).Visible = True
        End If
    End Sub

End Class
