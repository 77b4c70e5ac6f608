' Handles the search button: it records each new non-blank circle and genre entry at the top of
' its combo box, in My.Settings and in a Shift-JIS text file under search_log, then turns the
' inputs into a row filter on アレンジサークルリストBindingSource. The circle text is split into words that
' must all occur in サークル名, with the same words in ふりがな as an alternative match. Genre words must
' all occur in ジャンル. The Vocal and original lists add either a null test or a text match. The word
' conditions are built in the shared fields circle_esc, genre_esc and ruby_esc, which must be
' filled before the final chain of branches joins them.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three stages: update the circle and genre histories, turn the box texts into
    ''' condition strings, then pick one filter shape from which inputs are in use. Before the Else,
    ''' branches cover the boxes alone with neither list past index 0, and one list alone with both
    ''' boxes blank. When every box is blank and neither list is past index 0, the first branch sets
    ''' the filter to an empty string. Between clicks, only last_circle, last_genre, the combo box
    ''' items, the settings and the .dat files carry over.
    ''' </summary>
    Private Sub search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles search.Click
        circle_esc = ""
        genre_esc = ""
        ruby_esc = ""
        ' Relative paths resolve against the current working directory, so the history sits
        ' wherever the program is started from. The folder is made first because File.WriteAllText
        ' does not create missing directories.
        If System.IO.Directory.Exists(".\search_log") Then
        Else
            Dim di As New System.IO.DirectoryInfo(".\search_log")
            di.Create()
        End If
        ' An empty circle.dat is written only when the file is absent, so an existing history
        ' survives a click even when the circle box is blank.
        If System.IO.File.Exists(".\search_log/circle.dat") Then
        Else
            System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        If System.IO.Directory.Exists(".\search_log") Then
        Else
            Dim di As New System.IO.DirectoryInfo(".\search_log")
            di.Create()
        End If
        If System.IO.File.Exists(".\search_log/genre.dat") Then
        Else
            System.IO.File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        ' History changes only when the text is non-blank and differs from the last recorded
        ' entry. The check is against last_circle, not the list, so text that appears further down
        ' the list is inserted again at the top as a duplicate.
        If circle.Text <> "" AndAlso circle.Text <> last_circle Then
            last_circle = circle.Text
            ' The latest text is also stored in application settings and saved at once, separately
            ' from the history file.
            My.Settings.circle__search_log = circle.Text
            My.Settings.Save()
            ' Caps the list when it is full: with list_max 10 and 10 items, index 9 is dropped and
            ' the new text goes in at index 0, leaving 10. A list already longer than list_max
            ' loses one item and gains one, so it keeps its length.
            If circle.Items.Count >= list_max Then
                circle.Items.RemoveAt(list_max - 1)
                circle.Items.Insert(0, circle.Text)
            Else
                circle.Items.Insert(0, circle.Text)
            End If
            ' The file is emptied and then reopened for appending, so the net effect is a full
            ' rewrite of the current list, one CRLF-terminated Shift-JIS line per entry.
            System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim sw As New System.IO.StreamWriter(".\search_log/circle.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim i As Integer
            ' Only the first list_max entries are written, so the file holds at most list_max
            ' lines even when the box holds more.
            If circle.Items.Count >= list_max Then
                For i = 0 To list_max - 1
                    sw.Write(circle.Items(i) & vbCrLf)
                Next
                sw.Close()
            Else
                For i = 0 To circle.Items.Count - 1
                    sw.Write(circle.Items(i) & vbCrLf)
                Next
                sw.Close()
            End If
        End If
        ' Same history rules as the circle box, tracked by last_genre and stored in genre.dat.
        If genre.Text <> "" AndAlso genre.Text <> last_genre Then
            last_genre = genre.Text
            My.Settings.genre__search_log = genre.Text
            My.Settings.Save()
            If genre.Items.Count >= list_max Then
                genre.Items.RemoveAt(list_max - 1)
                genre.Items.Insert(0, genre.Text)
            Else
                genre.Items.Insert(0, genre.Text)
            End If
            System.IO.File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim sw As New System.IO.StreamWriter(".\search_log/genre.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
            Dim i As Integer
            If genre.Items.Count >= list_max Then
                For i = 0 To list_max - 1
                    sw.Write(genre.Items(i) & vbCrLf)
                Next
                sw.Close()
            Else
                For i = 0 To genre.Items.Count - 1
                    sw.Write(genre.Items(i) & vbCrLf)
                Next
                sw.Close()
            End If
        End If
        ' Escaping for the filter expression: a single quote is doubled so it stays inside the
        ' literal, and "[", "*" and "%" are wrapped in brackets so LIKE treats them as plain
        ' characters.
        circle_esc = circle.Text
        circle_esc = Replace(circle_esc, "'", "''")
        ' This must run before the '*' and '%' replacements. If it ran after them, it would also
        ' turn the '[' of each added '[*]' or '[%]' into '[[]'.
        circle_esc = Replace(circle_esc, "[", "[[]")
        circle_esc = Replace(Replace(circle_esc, "*", "[*]"), "%", "[%]")
        genre_esc = genre.Text
        genre_esc = Replace(genre_esc, "'", "''")
        genre_esc = Replace(genre_esc, "[", "[[]")
        genre_esc = Replace(Replace(genre_esc, "*", "[*]"), "%", "[%]")
        ' ruby_esc takes a copy of the escaped circle text here because circle_esc is overwritten
        ' by its condition string below. When the circle box is blank the copy is empty, and
        ' ruby_esc adds nothing to the filter.
        ruby_esc = circle_esc

        ' Full-width spaces become ASCII spaces so either kind can separate words. Each word then
        ' becomes a substring test on サークル名, and the tests are joined with and, so all words must
        ' occur in any order. For example, 'ab cd' gives サークル名 Like'*ab*' and サークル名 Like'*cd*'.
        If circle.Text <> "" Then
            Dim temp As String
            temp = circle_esc
            circle_esc = Nothing
            temp = Replace(temp, "　", " ")
            ' Splitting on a single space means a doubled, leading or trailing space yields an
            ' empty word, whose test becomes Like'**'.
            Dim ans() As String = temp.Split(New [Char]() {" "c})
            Dim i As Integer = ans.Length
            Dim a As String
            a = ans(0)
            Dim b As String = "サークル名 Like'*" & a & "*'"
            circle_esc = circle_esc + b
            ' Starts at 1 because word 0 was added without the ' and ' joiner. With a single word
            ' the loop does not run and one test results.
            For j = 1 To i - 1
                Dim aa As String
                aa = ans(j)
                Dim bb As String = " and サークル名 Like'*" & aa & "*'"
                circle_esc = circle_esc + bb
            Next
        End If
        ' Genre words become substring tests on ジャンル joined by and. When circle text is present,
        ' every word, the first included, is prefixed with ' and ', because the filter branches
        ' then append genre_esc after circle_esc or ruby_esc. With a blank circle box the first
        ' word is bare so genre_esc can open the filter. For example, genre 'x y' with circle text
        ' gives ' and ジャンル Like'*x*' and ジャンル Like'*y*''.
        If genre.Text <> "" Then
            Dim temp As String
            ' k is the first word index that still needs the ' and ' prefix: 1 once a bare first
            ' word has been written, 0 otherwise.
            Dim k As Integer = 0
            temp = genre_esc
            genre_esc = Nothing
            temp = Replace(temp, "　", " ")
            Dim ans() As String = temp.Split(New [Char]() {" "c})
            Dim i As Integer = ans.Length
            If circle.Text = "" Then
                Dim a As String
                a = ans(0)
                Dim b As String = "ジャンル Like'*" & a & "*'"
                genre_esc = genre_esc + b
                k = k + 1
            End If
            For j = k To i - 1
                Dim aa As String
                aa = ans(j)
                Dim bb As String = " and ジャンル Like'*" & aa & "*'"
                genre_esc = genre_esc + bb
            Next
        End If
        ' The reading condition repeats the circle words as tests on ふりがな but opens with ' or ',
        ' so appending it right after circle_esc makes the name match and the reading match
        ' alternatives. For 'ab cd' it is ' or ふりがな Like'*ab*' and ふりがな Like'*cd*''. Both halves
        ' test the same words because ruby_esc is split from the same escaped text.
        If circle.Text <> "" Then
            Dim temp As String
            temp = ruby_esc
            ruby_esc = Nothing
            temp = Replace(temp, "　", " ")
            Dim ans() As String = temp.Split(New [Char]() {" "c})
            Dim i As Integer = ans.Length
            Dim a As String
            a = ans(0)
            Dim b As String = " or ふりがな Like'*" & a & "*'"
            ruby_esc = ruby_esc + b
            For j = 1 To i - 1
                Dim aa As String
                aa = ans(j)
                Dim bb As String = " and ふりがな Like'*" & aa & "*'"
                ruby_esc = ruby_esc + bb
            Next
        End If
    
        ' The filter relies on "and" binding tighter than "or". For example, "A and B or C and D"
        ' reads as (A and B) or (C and D). So circle_esc & ruby_esc means (every word in
        ' the name) or (every word in the reading). Any further condition has to be repeated after
        ' ruby_esc to apply to both halves. SelectedIndex -1 (nothing chosen) and 0 both
        ' count as "no restriction". Index 1 matches rows where the column is null, and any higher
        ' index matches the chosen text.
        If genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

        ElseIf genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

        ElseIf genre.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

        ElseIf genre.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

        ElseIf circle.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = genre_esc

        ElseIf circle.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = genre_esc

        ElseIf circle.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = genre_esc

        ElseIf circle.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = genre_esc

        ElseIf circle.Text = "" And genre.Text = "" And original.SelectedIndex = -1 And Vocal.SelectedIndex = 1 Then
            アレンジサークルリストBindingSource.Filter = "Vocal IS NULL"
        ElseIf circle.Text = "" And genre.Text = "" And original.SelectedIndex = 0 And Vocal.SelectedIndex = 1 Then
            アレンジサークルリストBindingSource.Filter = "Vocal IS NULL"
        ElseIf circle.Text = "" And genre.Text = "" And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'"
        ElseIf circle.Text = "" And genre.Text = "" And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'"

        ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 1 Then
            アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 IS NULL"
        ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = 1 Then
            アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 IS NULL"
        ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 LIKE'*" & original.Text & "*'"
        ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 LIKE'*" & original.Text & "*'"

        ElseIf Vocal.SelectedIndex = -1 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc
        ElseIf Vocal.SelectedIndex = -1 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc
        ElseIf Vocal.SelectedIndex = 0 And original.SelectedIndex = -1 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc
        ElseIf Vocal.SelectedIndex = 0 And original.SelectedIndex = 0 Then
            アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc

        Else
            ' Reached when Vocal or original is past index 0, apart from the blank-box,
            ' single-list cases handled above. The branches go by elimination: blank genre with
            ' one list unset, blank circle with one list unset, both boxes blank, both boxes
            ' filled with one list unset, then blank genre and blank circle with both lists set.
            ' So a blank-genre branch always has circle text. Vocal is matched whole, without
            ' wildcards, and original as a substring. For example, circle 'ab' with Vocal showing
            ' 'v' and original unset gives サークル名 Like'*ab*' and Vocal Like'v' or ふりがな Like'*ab*'
            ' and Vocal Like'v'.
            If genre.Text = "" And original.SelectedIndex = -1 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL" & ruby_esc & " and Vocal IS NULL"
            ElseIf genre.Text = "" And original.SelectedIndex = 0 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL" & ruby_esc & " and Vocal IS NULL"
            ElseIf genre.Text = "" And original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'"
            ElseIf genre.Text = "" And original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'"
            ElseIf genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 IS NULL" & ruby_esc & " and 原曲アレンジの程度 IS NULL"
            ElseIf genre.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 IS NULL" & ruby_esc & " and 原曲アレンジの程度 IS NULL"
            ElseIf genre.Text = "" And Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf genre.Text = "" And Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" And original.SelectedIndex = -1 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL"
            ElseIf circle.Text = "" And original.SelectedIndex = 0 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL"
            ElseIf circle.Text = "" And original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'"
            ElseIf circle.Text = "" And original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf circle.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" And Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf circle.Text = "" And Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = 1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf circle.Text = "" And genre.Text = "" And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" And genre.Text = "" Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf original.SelectedIndex = -1 And Vocal.SelectedIndex = 1 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL" & ruby_esc & genre_esc & "and Vocal IS NULL"
            ElseIf original.SelectedIndex = 0 And Vocal.SelectedIndex = 1 And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL" & ruby_esc & genre_esc & "and Vocal IS NULL"

            ElseIf original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'"
            ElseIf original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf Vocal.SelectedIndex = -1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & "and 原曲アレンジの程度 IS NULL"
            ElseIf Vocal.SelectedIndex = 0 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & "and 原曲アレンジの程度 IS NULL"

            ElseIf Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf genre.Text = "" And Vocal.SelectedIndex = 1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL" & ruby_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL"

            ElseIf genre.Text = "" And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf genre.Text = "" And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"
            ElseIf genre.Text = "" Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" And Vocal.SelectedIndex = 1 And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" And Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"
            ElseIf circle.Text = "" And original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.RemoveFilter()
            ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = 0 And original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.RemoveFilter()
            ElseIf circle.Text = "" And genre.Text = "" And Vocal.SelectedIndex = -1 And original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.RemoveFilter()


            ElseIf circle.Text <> "" Or genre.Text <> "" Or Vocal.SelectedIndex <> 0 Or original.SelectedIndex <> 0 Then
                ' By this point both boxes hold text and both lists are past index 0, so each case
                ' adds a Vocal test and an original test to each half, with genre_esc in both
                ' halves. For example, Vocal at index 1 with original showing 'p' matches the name
                ' words, genre words, Vocal IS NULL and 原曲アレンジの程度 Like'*p*', or the reading words
                ' with the same genre words and the same two tests.
                If Vocal.SelectedIndex = 1 And original.SelectedIndex = 1 Then
                    アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL"
                ElseIf original.SelectedIndex = 1 Then
                    アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"
                ElseIf Vocal.SelectedIndex = 1 Then
                    アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"
                Else
                    アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"
                End If
            End If
        End If
    End Sub
End Class
