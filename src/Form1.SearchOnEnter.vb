' Handles Enter in the four search inputs: it records a new name or genre at the top of its
' drop-down history, mirrors that history to settings and to Shift-JIS files under search_log,
' then turns all four inputs into a row filter on the bound data source. History runs first,
' updating last_circle or last_genre, the combo box items and the .dat file in that order, with
' the saved list capped at list_max. The filter step escapes the two texts and splits them on
' half- or full-width spaces into Like terms held in the shared fields circle_esc, genre_esc and
' ruby_esc. One long branch chain then joins those fragments with extra Vocal and original
' conditions chosen by the two combo selections.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bound to the KeyDown of all four inputs, so Enter in any one of them reruns the whole search
    ''' with the current values of every box; other keys do nothing.
    ''' </summary>
    Public Sub SearchText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles original.KeyDown, Vocal.KeyDown, genre.KeyDown, circle.KeyDown
        If e.KeyCode = Keys.Enter Then


            ' The three filter fragments are shared fields; they are cleared here and rebuilt
            ' below from the current texts, so nothing from an earlier search carries over.
            circle_esc = ""
            genre_esc = ""
            ruby_esc = ""


            ' The paths are relative, so search_log is resolved against the process's current
            ' directory, which need not be the program's folder.
            If System.IO.Directory.Exists(".\search_log") Then
            Else
                Dim di As New System.IO.DirectoryInfo(".\search_log")
                di.Create()
            End If

            ' An empty Shift-JIS file is created when missing, so circle.dat exists after any
            ' Enter even if no new name is recorded.
            If System.IO.File.Exists(".\search_log/circle.dat") Then
            Else
                System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))

            End If


            If System.IO.Directory.Exists(".\search_log") Then

            Else
                Dim di As New System.IO.DirectoryInfo(".\search_log")
                di.Create()
            End If

            ' genre.dat gets the same treatment, created empty in Shift-JIS when missing.
            If System.IO.File.Exists(".\search_log/genre.dat") Then
            Else
                System.IO.File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))

            End If


            ' last_circle holds the last name recorded, so pressing Enter again on the same text, or on
            ' empty text, leaves the history and settings untouched.
            If circle.Text <> "" AndAlso circle.Text <> last_circle Then
                ' last_circle is set first so the check above skips this text on the next Enter;
                ' the settings entry is saved at once, so the latest name survives a restart.
                last_circle = circle.Text
                My.Settings.circle__search_log = circle.Text
                My.Settings.Save()
                ' When the list is full the entry at list_max - 1 is dropped before the new text
                ' goes to the top, so the count does not grow. Example: list_max 10 with 10 items
                ' removes index 9, inserts at 0, and leaves 10 items. An older copy of the same
                ' text is not removed.
                If circle.Items.Count >= list_max Then
                    circle.Items.RemoveAt(list_max - 1)
                    circle.Items.Insert(0, circle.Text)
                Else
                    circle.Items.Insert(0, circle.Text)
                End If
                ' The file is truncated first and the writer then opens it in append mode, so the
                ' result holds exactly the lines written below, newest first.
                System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
                Dim sw As New System.IO.StreamWriter(".\search_log/circle.dat", True, System.Text.Encoding.GetEncoding("Shift-JIS"))
                ' At most list_max lines are written, each ending in CRLF; if the box holds more
                ' items than list_max, only the first list_max reach the file.
                If circle.Items.Count >= list_max Then
                    Dim k As Integer
                    For k = 0 To list_max - 1
                        sw.Write(circle.Items(k) & vbCrLf)
                    Next k
                    ' Closing flushes the buffered text to the file and releases it.
                    sw.Close()
                Else
                    Dim k As Integer
                    For k = 0 To circle.Items.Count - 1
                        sw.Write(circle.Items(k) & vbCrLf)
                    Next k
                    sw.Close()
                End If
            End If

            ' The genre history is handled the same way as the name history, using last_genre, the genre
            ' settings entry and genre.dat.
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
                ' The genre file is capped at list_max lines, the same as the name file.
                If genre.Items.Count >= list_max Then
                    Dim k As Integer
                    For k = 0 To list_max - 1
                        sw.Write(genre.Items(k) & vbCrLf)
                    Next k
                    sw.Close()
                Else
                    Dim k As Integer
                    For k = 0 To genre.Items.Count - 1
                        sw.Write(genre.Items(k) & vbCrLf)
                    Next k
                    sw.Close()
                End If
            End If

            ' Escape the raw text for a DataView row filter. A single quote is doubled so it
            ' cannot end the literal, and "[" becomes "[[]" so Like takes it as a plain character;
            ' "*" and "%" become "[*]" and "[%]" likewise.
            ' Example: "a'b[c" becomes "a''b[[]c". Escaping runs before splitting, so every term
            ' is already escaped.
            circle_esc = circle.Text
            ' Quotes are doubled first. "[" must be escaped before "*" and "%", otherwise the "["
            ' of each added "[*]" or "[%]" would itself turn into "[[]".
            circle_esc = Replace(circle_esc, "'", "''")
            circle_esc = Replace(circle_esc, "[", "[[]")
            circle_esc = Replace(Replace(circle_esc, "*", "[*]"), "%", "[%]")
            genre_esc = genre.Text
            genre_esc = Replace(genre_esc, "'", "''")
            genre_esc = Replace(genre_esc, "[", "[[]")
            genre_esc = Replace(Replace(genre_esc, "*", "[*]"), "%", "[%]")
            ' ruby_esc takes the escaped name text before circle_esc is rebuilt, so the same terms
            ' are later matched against the ふりがな column.
            ruby_esc = circle_esc
            If circle.Text <> "" Then
                Dim circle_replace As String
                circle_replace = circle_esc
                ' Set to Nothing so the loop starts from an empty string; the & operator treats
                ' Nothing as empty.
                circle_esc = Nothing
                circle_replace = Replace(circle_replace, "　", " ")
                Dim spl() As String = circle_replace.Split(" "c)

                'スペースで区切られた文字列の要素数
                Dim cnt As Integer = spl.Length
                Dim tr As String
                tr = spl(0)
                ' The first term has no leading "and", and each later term is added as " and サークル名
                ' Like'*term*'", so every term must occur somewhere in the name. Example: "ab cd"
                ' gives "サークル名 Like'*ab*' and サークル名 Like'*cd*'".
                circle_esc = circle_esc & "サークル名 Like'*" & tr & "*'"
                Dim i As Integer
                For i = 1 To cnt - 1
                    Dim v As String = spl(i)
                    circle_esc = circle_esc & " and サークル名 Like'*" & v & "*'"
                Next i
            End If
            If genre.Text <> "" Then
                Dim start As Integer
                start = 0
                Dim genre_replace As String
                genre_replace = genre_esc
                genre_esc = Nothing
                genre_replace = Replace(genre_replace, "　", " ")
                Dim spl_genre() As String = genre_replace.Split(" "c)

                'スペースで区切られた文字列の要素数
                Dim cnt_genre As Integer = spl_genre.Length
                Dim tr_genre As String
                ' When a name is also given, genre_esc is appended after circle_esc, so every
                ' genre term, the first included, gets a leading " and " and start stays 0. With
                ' no name, the first term opens the expression and start moves to 1. Example with
                ' a name and "g1 g2": " and ジャンル Like'*g1*' and ジャンル Like'*g2*'".
                If circle.Text = "" Then
                    tr_genre = spl_genre(0)
                    genre_esc = genre_esc & "ジャンル Like'*" & tr_genre & "*'"
                    start = start + 1
                End If
                Dim i_genre As Integer
                For i_genre = start To cnt_genre - 1
                    Dim v_genre As String = spl_genre(i_genre)
                    genre_esc = genre_esc & " and ジャンル Like'*" & v_genre & "*'"
                Next i_genre
            End If

            ' In a row filter And binds tighter than Or, so "A and B or C and D" means (A and B)
            ' or (C and D). That is why the branches below repeat genre_esc and the Vocal and
            ' original conditions after ruby_esc: each side of the Or must carry them. Example:
            ' name "ab", genre "rock" and no combo choice give "サークル名 Like'*ab*' and ジャンル
            ' Like'*rock*' or ふりがな Like'*ab*' and ジャンル Like'*rock*'".
            If circle.Text <> "" Then
                Dim ruby_replace As String
                ruby_replace = ruby_esc
                ruby_esc = Nothing
                ruby_replace = Replace(ruby_replace, "　", " ")
                Dim spl_ruby() As String = ruby_replace.Split(" "c)
                Dim cnt_ruby As Integer = spl_ruby.Length
                Dim tr_ruby As String
                tr_ruby = spl_ruby(0)
                ' The ふりがな part starts with " or " so it can follow circle_esc directly, and its
                ' later terms are joined by " and ".
                ruby_esc = ruby_esc & " or ふりがな Like'*" & tr_ruby & "*'"
                Dim i_ruby As Integer
                For i_ruby = 1 To cnt_ruby - 1
                    Dim v_ruby As String = spl_ruby(i_ruby)
                    ruby_esc = ruby_esc & " and ふりがな Like'*" & v_ruby & "*'"
                Next i_ruby
            End If
            ' For both Vocal and original, SelectedIndex -1 (nothing chosen) and 0 (the first
            ' item) add no condition, 1 adds IS NULL on that column, and any higher index adds a
            ' Like on the box text. Vocal must match the whole value, while the original text may
            ' occur anywhere. Branch order matters: earlier branches take the cases where a text
            ' box or combo adds nothing, and later ones rely on those cases being gone. When both
            ' texts are empty and neither combo is set, this first branch assigns the empty string
            ' made from the two empty fragments.
            If genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & ruby_esc

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso original.SelectedIndex = -1 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL"
            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso original.SelectedIndex = 0 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 LIKE'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = "原曲アレンジの程度 LIKE'*" & original.Text & "*'"

            ElseIf Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc

            ElseIf Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc

            ElseIf Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc

            ElseIf Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & ruby_esc & genre_esc

            ElseIf genre.Text = "" AndAlso original.SelectedIndex = -1 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL" & ruby_esc & " and Vocal IS NULL"

            ElseIf genre.Text = "" AndAlso original.SelectedIndex = 0 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL" & ruby_esc & " and Vocal IS NULL"

            ElseIf genre.Text = "" AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf genre.Text = "" AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 IS NULL" & ruby_esc & " and 原曲アレンジの程度 IS NULL"

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 IS NULL" & ruby_esc & " and 原曲アレンジの程度 IS NULL"

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso original.SelectedIndex = -1 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL"

            ElseIf circle.Text = "" AndAlso original.SelectedIndex = 0 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL"

            ElseIf circle.Text = "" AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf circle.Text = "" AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and 原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and 原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" AndAlso genre.Text = "" Then
                アレンジサークルリストBindingSource.Filter = "Vocal LIKE'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf original.SelectedIndex = -1 AndAlso Vocal.SelectedIndex = 1 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL" & ruby_esc & genre_esc & "and Vocal IS NULL"
            ElseIf original.SelectedIndex = 0 AndAlso Vocal.SelectedIndex = 1 AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and Vocal IS NULL" & ruby_esc & genre_esc & "and Vocal IS NULL"

            ElseIf original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'" & ruby_esc & genre_esc & " and Vocal Like'" & Vocal.Text & "'"

            ElseIf Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & "and 原曲アレンジの程度 IS NULL"

            ElseIf Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & "and 原曲アレンジの程度 IS NULL" & ruby_esc & genre_esc & "and 原曲アレンジの程度 IS NULL"

            ElseIf Vocal.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf Vocal.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & genre_esc & " and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL" & ruby_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL"
            ElseIf genre.Text = "" AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf genre.Text = "" AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL" & ruby_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"

            ElseIf genre.Text = "" Then
                アレンジサークルリストBindingSource.Filter = circle_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'" & ruby_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 1 AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 IS NULL"
            ElseIf circle.Text = "" AndAlso Vocal.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & "and Vocal IS NULL and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso original.SelectedIndex = 1 Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "'and 原曲アレンジの程度 IS NULL"

            ElseIf circle.Text = "" Then
                アレンジサークルリストBindingSource.Filter = genre_esc & " and Vocal Like'" & Vocal.Text & "' and 原曲アレンジの程度 Like'*" & original.Text & "*'"

            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.RemoveFilter()
            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = -1 Then
                アレンジサークルリストBindingSource.RemoveFilter()
            ElseIf circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = -1 AndAlso original.SelectedIndex = 0 Then
                アレンジサークルリストBindingSource.RemoveFilter()
            Else

                ' Reached when both texts are filled and both combos have an index above 0. Index
                ' 1 on either combo becomes IS NULL for that column; otherwise Vocal gets a
                ' whole-value Like and original a '*text*' Like. The combined conditions are
                ' repeated on each side of the Or.
                If circle.Text = "" AndAlso genre.Text = "" AndAlso Vocal.SelectedIndex = 0 AndAlso original.SelectedIndex = 0 Then

                ElseIf Vocal.SelectedIndex = 1 AndAlso original.SelectedIndex = 1 Then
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
