Imports System.IO
Imports System.Text
Imports System.Drawing
Imports toho_arrange_circle_database.My

''' <summary>
''' Shares the "program" collection with DialogTests so the two classes never run at the same time.
''' </summary>
<Collection("program")>
Public Class GridTests
    <Fact>
    Public Sub FreezeBoxFreezesTheChosenColumn()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 ' Item 0 of freeze_check is skipped; item i freezes column i - 1.
                 For i = 1 To f.freeze_check.Items.Count - 1
                     f.freeze_check.SelectedIndex = i
                     Assert.True(f.アレンジサークルリストDataGridView.Columns(i - 1).Frozen, CStr(f.freeze_check.Items(i)))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub EachHideBoxHidesAndShowsItsColumn()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 ' The eleven boxes follow the grid's column order, so box i hides column i.
                 Dim boxes = {f.ID_hide, f.pin_hide, f.circle_hide, f.ruby_hide, f.URL_hide, f.genre_hide, f.Vocal_hide, f.CD_hide, f.arrange_hide, f.term_hide, f.memo_hide}
                 For i = 0 To boxes.Length - 1
                     boxes(i).Checked = True
                     Assert.False(f.アレンジサークルリストDataGridView.Columns(i).Visible, boxes(i).Name)
                     boxes(i).Checked = False
                     Assert.True(f.アレンジサークルリストDataGridView.Columns(i).Visible, boxes(i).Name)
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub PinExtractionShowsPinnedRowsThenAllAgain()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' The pin column stores text, but PinCheckBoxCell turns "True" and "False" into
                 ' Booleans, so FormattedValue is a real True or False.
                 Assert.Equal({True, False}, {f.アレンジサークルリストDataGridView(1, 0).FormattedValue, f.アレンジサークルリストDataGridView(1, 1).FormattedValue})
                 ' pin_extraction toggles: the first press shows only pinned rows (just the first
                 ' record), the second shows all three again.
                 f.pin_extraction.PerformClick()
                 Assert.Equal({"O'Brien [x]"}, Names(f))
                 f.pin_extraction.PerformClick()
                 Assert.Equal(3, Names(f).Count)
                 ' Sorted by pin, the first record, ticked, moves when another row is clicked.
                 f = Main(Gamma, Alpha, Beta)
                 Dim g = f.アレンジサークルリストDataGridView
                 g.Sort(g.Columns(1), ComponentModel.ListSortDirection.Ascending)
                 ' Gamma, now the first record, has an empty pin, and row 0 after the ascending
                 ' sort is Gamma. This click ticks it.
                 ClickCell(g, 1, 0)
                 ' Clicking a cell in another row commits the tick, even though the sort then
                 ' moves the ticked row.
                 ClickCell(g, 5, 2)
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 ' In ID order Gamma is now True, Alpha stays True and Beta stays False.
                 Assert.Equal({"True", "True", "False"}, FileRows().Select(Function(r) r.Split("|"c)(1)))
             End Sub)
    End Sub

    <Fact>
    Public Sub GridEditsDeletionsAndThePendingCellAreSaved()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 Dim g = f.アレンジサークルリストDataGridView
                 ' A direct Value set on Beta's genre cell must reach the file.
                 g(5, 1).Value = "フュージョン"
                 g.CurrentCell = g(7, 2)
                 g.BeginEdit(True)
                 ' Row 2 (Gamma) is deleted while its CD cell is being edited; the deletion must
                 ' still be saved.
                 f.BindingNavigatorDeleteItem.PerformClick()
                 g.CurrentCell = g(9, 0)
                 g.BeginEdit(True)
                 ' The text sits uncommitted in the editing control when save is pressed, and it
                 ' must still be written.
                 g.EditingControl.Text = "書きかけ"
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 Assert.Equal({"1|True|O'Brien [x]|おぶらいえん|http://a.example/|ロック|女|CD赤|維持|書きかけ|赤 青",
                               "2|False|Beta Star|べーた|http://b.example/|フュージョン||CD青|重視|青い空|赤"}, FileRows())
                 ' Sorted by ふりがな, the edited row moves to the top when Enter commits it.
                 g.Sort(g.Columns(3), ComponentModel.ListSortDirection.Ascending)
                 ' In ascending ふりがな order "おぶらいえん" comes before "べーた", so row 1 is Beta. "あ"
                 ' moves it to the top once Enter commits it.
                 g.CurrentCell = g(3, 1)
                 g.BeginEdit(True)
                 g.EditingControl.Text = "あ"
                 PressEnter(g.EditingControl)
                 f.アレンジサークルリストBindingNavigatorSaveItem.PerformClick()
                 ' The file stays in ID order, with Beta's ふりがな now "あ".
                 Assert.Equal({"おぶらいえん", "あ"}, FileRows().Select(Function(r) r.Split("|"c)(3)))
             End Sub)
    End Sub

    <Fact>
    Public Sub NavigatorButtonsMoveTheCurrentRow()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' Position is zero-based, so with three rows MoveLast gives 2.
                 Dim position = Function() f.アレンジサークルリストBindingSource.Position
                 f.BindingNavigatorMoveLastItem.PerformClick()
                 Assert.Equal(2, position())
                 f.BindingNavigatorMovePreviousItem.PerformClick()
                 Assert.Equal(1, position())
                 f.BindingNavigatorMoveFirstItem.PerformClick()
                 Assert.Equal(0, position())
                 f.BindingNavigatorMoveNextItem.PerformClick()
                 Assert.Equal(1, position())
                 ' The position box is one-based: "3" plus Enter on its control moves to position
                 ' 2.
                 f.BindingNavigatorPositionItem.Text = "3"
                 Raise(f.BindingNavigatorPositionItem.Control, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                 Assert.Equal(2, position())
             End Sub)
    End Sub

    <Fact>
    Public Sub CsvExportWritesTheVisibleColumnsInShiftJis()
        OnUi(Sub()
                 Dim f = Main(Alpha, Gamma)
                 f.URL_hide.Checked = True
                 f.memo_hide.Checked = True
                 ' This value holds a comma, quotes and a line break, so its CSV field must be
                 ' quoted.
                 f.アレンジサークルリストDataGridView(9, 1).Value = "a,""b""" & vbCrLf & "c"
                 ' Pressing the dialog's AcceptButton accepts the proposed file name, default.csv
                 ' in Folder.
                 WithDialog(Sub() f.csv出力ToolStripMenuItem.PerformClick(), Sub(d) CType(d.AcceptButton, Button).PerformClick())
                 Assert.Equal(Path.Combine(Folder, "default.csv"), f.SaveFileDialog1.FileName)
                 ' The hidden URL and memo columns are left out, and every line ends with a comma.
                 ' Gamma's empty pin gives an empty field, and its 一言 is quoted with each quote
                 ' doubled: a,"b" then CRLF then c.
                 Assert.Equal(" ID,pin,サークル名,ふりがな,ジャンル,Vocal,主な頒布CD,原曲アレンジの程度,一言," & vbCrLf &
                              "1,True,O'Brien [x],おぶらいえん,ロック,女,CD赤,維持,一言A," & vbCrLf &
                              "2,,ガンマ,がんま,ロック メタル,男,,,""a,""""b""""" & vbCrLf & "c""," & vbCrLf,
                              File.ReadAllText(f.SaveFileDialog1.FileName, Encoding.GetEncoding(932)))
             End Sub)
    End Sub

    <Fact>
    Public Sub CellMenuCopiesPastesAndPaints()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta)
                 Dim g = f.アレンジサークルリストDataGridView
                 ' With two cells selected, copy joins their values with a tab.
                 g.ClearSelection()
                 g(2, 0).Selected = True
                 g(3, 0).Selected = True
                 f.コピーToolStripMenuItem.PerformClick()
                 Assert.Equal("O'Brien [x]" & vbTab & "おぶらいえん", Clipboard.GetText())
                 g.ClearSelection()
                 ' Copying with nothing selected leaves the clipboard holding the earlier text.
                 f.コピーToolStripMenuItem.PerformClick()
                 Assert.Equal("O'Brien [x]" & vbTab & "おぶらいえん", Clipboard.GetText())
                 g.ClearSelection()
                 g(9, 0).Selected = True
                 g(9, 1).Selected = True
                 Clipboard.SetText("貼った")
                 ' Paste writes the clipboard text into every selected cell.
                 f.貼り付けToolStripMenuItem.PerformClick()
                 Assert.Equal({"貼った", "貼った"}, {g(9, 0).Value, g(9, 1).Value})
                 For Each item In {(f.青ToolStripMenuItem, Color.DodgerBlue), (f.赤ToolStripMenuItem, Color.Red), (f.黄ToolStripMenuItem, Color.Yellow), (f.緑ToolStripMenuItem, Color.Green)}
                     item.Item1.PerformClick()
                     ' Each colour item paints the BackColor of every selected cell.
                     Assert.Equal({item.Item2, item.Item2}, {g(9, 0).Style.BackColor, g(9, 1).Style.BackColor})
                 Next
                 ' The colour dialog's OK keeps its initial colour, black. The check compares
                 ' ToArgb because Color equality also compares names.
                 WithDialog(Sub() f.その他の色ToolStripMenuItem.PerformClick(), Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick())
                 Assert.Equal({Color.Black.ToArgb(), Color.Black.ToArgb()}, {g(9, 0).Style.BackColor.ToArgb(), g(9, 1).Style.BackColor.ToArgb()})
                 ' Sorted by ふりがな, the pasted row moves away while it is written; the cell clicked
                 ' twice is being edited.
                 g.Sort(g.Columns(3), ComponentModel.ListSortDirection.Ascending)
                 ' In ascending ふりがな order row 1 is Beta, and the second click puts its cell into
                 ' edit mode.
                 ClickCell(g, 3, 1)
                 ClickCell(g, 3, 1)
                 f.貼り付けToolStripMenuItem.PerformClick()
                 Assert.Equal({"O'Brien [x]", "Beta Star"}, Names(f))
                 ' Only the clicked cell takes the clipboard text; row 0 keeps its value.
                 Assert.Equal({"おぶらいえん", "貼った"}, {g(3, 0).Value, g(3, 1).Value})
             End Sub)
    End Sub

    <Fact>
    Public Sub PastingOver255CharactersAsksFirst()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 Dim g = f.アレンジサークルリストDataGridView
                 g.ClearSelection()
                 g(9, 0).Selected = True
                 ' 256 characters are one over the 255 limit, which triggers the question before
                 ' pasting.
                 Clipboard.SetText(New String("あ"c, 256))
                 Dim question As String = Nothing
                 WithDialog(Sub() f.貼り付けToolStripMenuItem.PerformClick(), Sub(box)
                                                                               question = MessageText(box)
                                                                               ' Answering No leaves the cell as it was.
                                                                               box.DialogResult = DialogResult.No
                                                                           End Sub)
                 Assert.Equal("上書きしますか？　", question)
                 Assert.Equal("一言A", g(9, 0).Value)
                 WithDialog(Sub() f.貼り付けToolStripMenuItem.PerformClick(), Sub(box) box.DialogResult = DialogResult.Yes)
                 ' Answering Yes pastes the text cut to its first 255 characters.
                 Assert.Equal(New String("あ"c, 255), g(9, 0).Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub ClickOnAUrlHandsItToTheBrowserOfTheSettings()
        OnUi(Sub()
                 ' The third record has a name but no URL.
                 Dim f = Main(Alpha, Beta, {Nothing, "Delta", Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing})
                 f.Open_browser = BrowserStandIn()
                 Dim g = f.アレンジサークルリストDataGridView
                 g.CurrentCell = g(4, 0)
                 ' A header click, as .NET raises it (Mono raises none for headers).
                 f.アレンジサークルリストDataGridView_CellContentClick(g, New DataGridViewCellEventArgs(4, -1))
                 g.CurrentCell = g(4, 2)
                 ' Clicking Delta's empty URL cell must not throw either.
                 Raise(g, "OnCellContentClick", New DataGridViewCellEventArgs(4, 2))
                 g.CurrentCell = g(4, 1)
                 Raise(g, "OnCellContentClick", New DataGridViewCellEventArgs(4, 1))
                 ' Only the click on Beta's URL cell is checked: its address reaches the browser
                 ' set in Open_browser.
                 Assert.Equal("http://b.example/", Opened())
             End Sub)
    End Sub
End Class
