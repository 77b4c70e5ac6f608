Imports System.IO
Imports System.Text
Imports toho_arrange_circle_database.My

''' <summary>
''' Both test classes join the xUnit collection "program", so xUnit runs their tests one after
''' another rather than in parallel; they share the clipboard, MySettings.Default and files such as
''' search_log/memo.dat.
''' </summary>
<Collection("program")>
Public Class DialogTests
    ''' <summary>
    ''' Fills Form5's six boxes pairwise in order (column, order, column, order, ...) and presses
    ''' OK, so at most six terms fit. Boxes past terms.Length are left as the dialog showed them.
    ''' </summary>
    Private Shared Sub Sort(f As Form1, ParamArray terms() As String)
        WithDialog(Sub() f.sort.PerformClick(), Sub(d)
                                                    Dim f5 = CType(d, Form5)
                                                    Dim boxes = {f5.ComboBox1, f5.ComboBox2, f5.ComboBox3, f5.ComboBox4, f5.ComboBox5, f5.ComboBox6}
                                                    For i = 0 To terms.Length - 1
                                                        ' SelectedItem is set instead of Text, so a term
                                                        ' takes effect only if the box lists it as an item.
                                                        ' Sort(f, "", "", "") depends on "" being listed to
                                                        ' clear a box.
                                                        boxes(i).SelectedItem = terms(i)
                                                    Next
                                                    ' Button1 copies the six texts into Form1.term1 to
                                                    ' term6 and joins each chosen column with ASC or
                                                    ' DESC into the BindingSource's Sort string.
                                                    f5.Button1.PerformClick()
                                                End Sub)
    End Sub

    <Fact>
    Public Sub SortOrdersTheGridAndShowsTheChoiceAgain()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' sort_add gets column "サークル名" and order "降順", so the Sort string is "サークル名
                 ' DESC". Descending puts the katakana name first, then "O'Brien [x]" before "Beta
                 ' Star".
                 Sort(f, "サークル名", "降順")
                 Assert.Equal({"ガンマ", "O'Brien [x]", "Beta Star"}, Names(f))
                 ' Reopening must show the earlier choice, which Form1 keeps in term1 and term2.
                 ' Button2 only closes, so the Sort string asserted next is still the one OK
                 ' built.
                 WithDialog(Sub() f.sort.PerformClick(), Sub(d)
                                                             Dim f5 = CType(d, Form5)
                                                             Assert.Equal({"サークル名", "降順"}, {f5.ComboBox1.Text, f5.ComboBox2.Text})
                                                             f5.Button2.PerformClick()
                                                         End Sub)
                 ' Only the first pair is filled, so sort_add never adds the ", " separator.
                 Assert.Equal("サークル名 DESC", f.アレンジサークルリストBindingSource.Sort)
             End Sub)
    End Sub

    <Fact>
    Public Sub SecondSortKeyBreaksTiesAndNoKeyRestoresTheFileOrder()
        OnUi(Sub()
                 ' In this record the ten values start at pin, so "Delta" is the name and "ジャズ"
                 ' the genre. That genre ties with Beta's and gives the second key a tie to break.
                 Dim f = Main(Alpha, Beta, Gamma, {Nothing, "Delta", "でるた", Nothing, "ジャズ", Nothing, Nothing, Nothing, Nothing, Nothing})
                 ' The empty order box counts as ascending, so the string is "ジャンル ASC, サークル名
                 ' DESC". The two ジャズ rows come first, Delta before Beta Star, then the ロック rows.
                 Sort(f, "ジャンル", "", "サークル名", "降順")
                 Assert.Equal({"Delta", "Beta Star", "O'Brien [x]", "ガンマ"}, Names(f))
                 ' Clearing the column boxes makes every sort_add call return its input unchanged.
                 ' The string stays "", so Form5 calls RemoveSort and the rows fall back to file
                 ' order with Delta last.
                 Sort(f, "", "", "")
                 Assert.Equal({"O'Brien [x]", "Beta Star", "ガンマ", "Delta"}, Names(f))
             End Sub)
    End Sub

    ''' <summary>
    ''' Opens Form6 from the new_record button and lets fill type into it and press its buttons
    ''' while it is shown.
    ''' </summary>
    Private Shared Sub NewRecord(f As Form1, fill As Action(Of Form6))
        WithDialog(Sub() f.new_record.PerformClick(), Sub(d) fill(CType(d, Form6)))
    End Sub

    <Fact>
    Public Sub NewRecordIsSavedOnceAndCanBeOpenedAndChanged()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 NewRecord(f, Sub(f6)
                                  f6.サークル名TextBox.Text = "新サークル"
                                  f6.ジャンルTextBox.Text = "テクノ"
                                  f6.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                              End Sub)
                 ' Form6's save puts the new row into Form1's grid before Form1 itself saves.
                 Assert.Equal({"O'Brien [x]", "新サークル"}, Names(f))
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 ' The new record takes ID 2 and fills only name and genre; the other nine of the
                 ' eleven |-separated fields stay empty, pin included.
                 Assert.Equal("2||新サークル|||テクノ|||||", FileRows().Last())
                 ' Form6's save followed by Form1's save must still leave exactly two rows, so the
                 ' new record is not written twice.
                 Assert.Equal(2, FileRows().Count)
                 Dim g = f.アレンジサークルリストDataGridView
                 ' Column 2 of row 1 is the new record's name cell. It is made current and then
                 ' gets the raised double click, which opens Form3 on that record.
                 g.CurrentCell = g(2, 1)
                 WithDialog(Sub() Raise(g, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, 1)),
                            Sub(d)
                                Dim f3 = CType(d, Form3)
                                Assert.Equal("新サークル", f3.サークル名TextBox.Text)
                                f3.サークル名TextBox.Text = "改名"
                                ' Form3's save writes the file on its own; the next check runs
                                ' without pressing Form1's save.
                                f3.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                            End Sub)
                 Assert.Equal("2||改名|||テクノ|||||", FileRows().Last())
             End Sub)
    End Sub

    <Fact>
    Public Sub NewRecordWantsANameAndAtMost255CharactersAndCancelDropsTheRow()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 NewRecord(f, Sub(f6)
                                  ' Message returns the text of the message box the action shows.
                                  ' With the name empty, saving is refused with this text.
                                  Assert.Equal("サークル名を入力してください", Message(Sub() f6.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()))
                                  f6.サークル名TextBox.Text = "名"
                                  f6.MemoTextBox.Text = New String("x"c, 256)
                                  f6.URLTextBox.Text = New String("x"c, 256)
                                  ' Both fields exceed the limit by one character, and a single
                                  ' message names them, URL before memo.
                                  Assert.Equal("「URL」「memo」が255文字を超過しています", Message(Sub() f6.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()))
                                  ' ToolStripButton1 cancels. The half-made row must leave both
                                  ' the grid and, after Form1's save, the file.
                                  f6.ToolStripButton1.PerformClick()
                              End Sub)
                 Assert.Equal({"O'Brien [x]"}, Names(f))
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 Assert.Equal(1, FileRows().Count)
             End Sub)
    End Sub

    ''' <summary>
    ''' Clicking the ふりがな cell twice puts it into edit mode, so Form3 is opened while that cell is
    ''' being edited.
    ''' </summary>
    Private Shared Sub Details(f As Form1, row As Integer, use As Action(Of Form3))
        Dim g = f.アレンジサークルリストDataGridView
        ClickCell(g, 3, row)
        ClickCell(g, 3, row)
        WithDialog(Sub() Raise(g, "OnCellDoubleClick", New DataGridViewCellEventArgs(3, row)), Sub(d) use(CType(d, Form3)))
    End Sub

    <Fact>
    Public Sub DetailsSaveTheClickedRecordToTheFileAndTheGrid()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta)
                 Details(f, 1, Sub(f3)
                                   ' Row 1 is Beta, the second record, so its ID is 2.
                                   Assert.Equal("2", f3.IDTextBox.Text)
                                   f3.一言TextBox.Text = "変えた"
                                   f3.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                               End Sub)
                 ' Form3's save writes column 9 (一言) to the file and to the grid at once. Form1's
                 ' later save leaves the row as it is.
                 Assert.Equal("2|False|Beta Star|べーた|http://b.example/|ジャズ||CD青|重視|変えた|赤", FileRows()(1))
                 Assert.Equal("変えた", f.アレンジサークルリストDataGridView(9, 1).Value)
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 Assert.Equal("2|False|Beta Star|べーた|http://b.example/|ジャズ||CD青|重視|変えた|赤", FileRows()(1))
                 ' Sorted by サークル名, the last row's new name moves it to the top.
                 Dim g = f.アレンジサークルリストDataGridView
                 ' In ascending name order "Beta Star" comes before "O'Brien [x]", so after this
                 ' sort row 1 is the first record. The save must change that record and not Beta.
                 g.Sort(g.Columns(2), ComponentModel.ListSortDirection.Ascending)
                 Details(f, 1, Sub(f3)
                                   f3.サークル名TextBox.Text = "Alpha"
                                   f3.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                               End Sub)
                 Assert.Equal({"Alpha", "Beta Star"}, Names(f))
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 ' The file keeps ID order whatever order the grid shows.
                 Assert.Equal({"1|True|Alpha|おぶらいえん|http://a.example/|ロック|女|CD赤|維持|一言A|赤 青",
                               "2|False|Beta Star|べーた|http://b.example/|ジャズ||CD青|重視|変えた|赤"}, FileRows())
             End Sub)
    End Sub

    <Fact>
    Public Sub DetailsRefuseAnEmptyNameAndLongFieldsAndOpenTheUrlInTheBrowserOfTheSettings()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta)
                 ' With the URL emptied, Button1 is pressed and then ToolStripButton1 cancels.
                 ' This must not fail, and no change is kept.
                 Details(f, 1, Sub(f3)
                                   f3.URLTextBox.Text = ""
                                   f3.Button1.PerformClick()
                                   f3.ToolStripButton1.PerformClick()
                               End Sub)
                 ' Form2's TextBox1 holds the browser path and Button2 applies it, so Button1 in
                 ' Form3 launches BrowserStandIn() with the record's URL.
                 WithDialog(Sub() f.設定ToolStripMenuItem.PerformClick(), Sub(d)
                                                                            CType(d, Form2).TextBox1.Text = BrowserStandIn()
                                                                            CType(d, Form2).Button2.PerformClick()
                                                                        End Sub)
                 Details(f, 0, Sub(f3)
                                   f3.Button1.PerformClick()
                                   f3.サークル名TextBox.Text = ""
                                   Assert.Equal("サークル名を入力してください", Message(Sub() f3.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()))
                                   ' 256 characters of 名 are one over the limit, and the message
                                   ' names サークル名.
                                   f3.サークル名TextBox.Text = New String("名"c, 256)
                                   Assert.Equal("「サークル名」が255文字を超過しています", Message(Sub() f3.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()))
                                   f3.ToolStripButton1.PerformClick()
                               End Sub)
                 Assert.Equal("http://a.example/", Opened())
                 ' After the refusals and the cancel, the first record's name field (Alpha(1), its
                 ' second value) is unchanged in the file.
                 Assert.Equal(Alpha(1), FileRows()(0).Split("|"c)(2))
             End Sub)
    End Sub

    <Fact>
    Public Sub SettingsKeepBrowserAndCountAndCutEveryHistory()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 ' Each pass searches once by circle and once by memo, so each history holds c, b,
                 ' a newest first.
                 For Each word In {"a", "b", "c"}
                     f.circle.Text = word
                     f.search.PerformClick()
                     f.memo.Text = word
                     f.memo_search.PerformClick()
                 Next
                 WithDialog(Sub() f.設定ToolStripMenuItem.PerformClick(), Sub(d)
                                                                            Dim f2 = CType(d, Form2)
                                                                            ' The history count shows "10" before any change.
                                                                            Assert.Equal("10", f2.ComboBox1.Text)
                                                                            f2.ComboBox1.SelectedItem = "2"
                                                                            f2.TextBox1.Text = "/usr/bin/browser"
                                                                            f2.Button2.PerformClick()
                                                                        End Sub)
                 ' Setting the count to 2 trims the circle box's items to the two newest.
                 Assert.Equal({"c", "b"}, f.circle.Items.Cast(Of String))
                 ' The memo history file is cut the same way: one entry per line with CRLF
                 ' endings, in Shift_JIS (code page 932).
                 Assert.Equal("c" & vbCrLf & "b" & vbCrLf, File.ReadAllText("search_log/memo.dat", Encoding.GetEncoding(932)))
                 Assert.Equal("/usr/bin/browser", f.Open_browser)
                 ' Reload re-reads the stored settings, so the next check proves OK saved them and
                 ' did not just keep them in memory.
                 MySettings.Default.Reload()
                 Assert.Equal({"2", "/usr/bin/browser"}, {CStr(MySettings.Default.search_log), MySettings.Default.Open_URL})
                 WithDialog(Sub() f.設定ToolStripMenuItem.PerformClick(), Sub(d)
                                                                            Dim f2 = CType(d, Form2)
                                                                            f2.TextBox1.Text = "/other"
                                                                            ' Button3 closes without saving, so the typed
                                                                            ' "/other" is dropped.
                                                                            f2.Button3.PerformClick()
                                                                        End Sub)
                 Assert.Equal("/usr/bin/browser", MySettings.Default.Open_URL)
             End Sub)
    End Sub
End Class
