Imports System.IO
Imports System.Text
Imports toho_arrange_circle_database.My

<Collection("program")>
Public Class SearchTests
    ''' <summary>
    ''' The search history files under search_log are read back as Shift_JIS (code page 932), so
    ''' these assertions also check the encoding the form writes them in.
    ''' </summary>
    Private Shared ReadOnly ShiftJis As Encoding = Encoding.GetEncoding(932)

    <Fact>
    Public Sub SearchButtonFindsNameOrReadingAndKeepsTheHistory()
        OnUi(Sub()
                 ' Main gives each test a new temporary folder as the current directory, a
                 ' database holding only these rows, and reset settings, so the relative path
                 ' search_log/circle.dat below always points inside that folder.
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' "べー" is only part of the reading べーた, so the name box must also match ふりがな and
                 ' must match partial text; adding genre ジャズ still leaves Beta.
                 f.circle.Text = "べー"
                 f.genre.Text = "ジャズ"
                 f.search.PerformClick()
                 Assert.Equal({"Beta Star"}, Names(f))
                 ' One search writes one history line per box, followed by CRLF, and also stores
                 ' the last word in the matching setting.
                 Assert.Equal("べー" & vbCrLf, File.ReadAllText("search_log/circle.dat", ShiftJis))
                 Assert.Equal("ジャズ" & vbCrLf, File.ReadAllText("search_log/genre.dat", ShiftJis))
                 Assert.Equal("べー", MySettings.Default.circle__search_log)
                 Assert.Equal("ジャズ", MySettings.Default.genre__search_log)
             End Sub)
    End Sub

    <Fact>
    Public Sub EnterSplitsWordsAtEitherSpaceAndKeepsQuotesAndBracketsLiteral()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' The gap here is a full-width space; "star" and "beta" still find "Beta Star",
                 ' so both space kinds split words and the case of letters does not matter.
                 f.circle.Text = "star　beta"
                 PressEnter(f.circle)
                 Assert.Equal({"Beta Star"}, Names(f))
                 f.circle.Text = "O'Brien [x]"
                 ' Pressing Enter in the genre box searches with the name box's text too; the
                 ' apostrophe and the brackets match as plain characters.
                 PressEnter(f.genre)
                 Assert.Equal({"O'Brien [x]"}, Names(f))
                 f.circle.Text = ""
                 ' Alpha's genre is only ロック, so every genre word must be present, and only Gamma
                 ' matches.
                 f.genre.Text = "ロック メタル"
                 f.search.PerformClick()
                 Assert.Equal({"ガンマ"}, Names(f))
                 ' "*" is taken as a literal character, not a wildcard.
                 f.genre.Text = "ロ*ク"
                 f.search.PerformClick()
                 Assert.Empty(Names(f))
                 f.genre.Text = ""
                 ' "%" is taken as a literal character as well, so "Be%ta" matches nothing.
                 f.circle.Text = "Be%ta"
                 PressEnter(f.circle)
                 Assert.Empty(Names(f))
             End Sub)
    End Sub

    <Fact>
    Public Sub VocalなしAnd空白MatchEmptyColumnsOnTheReadingSideToo()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' べーた appears only in Beta's reading, and Beta is the one row with an empty Vocal
                 ' column, which Vocal index 1 selects here.
                 f.circle.Text = "べーた"
                 f.Vocal.SelectedIndex = 1
                 f.search.PerformClick()
                 Assert.Equal({"Beta Star"}, Names(f))
                 f.circle.Text = "がんま"
                 f.Vocal.SelectedIndex = -1
                 ' Gamma is the one row with an empty 原曲アレンジの程度, which index 1 of that box
                 ' selects.
                 f.original.SelectedIndex = 1
                 PressEnter(f.circle)
                 Assert.Equal({"ガンマ"}, Names(f))
                 f.circle.Text = "べーた"
                 f.Vocal.SelectedIndex = 1
                 f.original.SelectedIndex = -1
                 PressEnter(f.circle)
                 Assert.Equal({"Beta Star"}, Names(f))
                 f.circle.Text = "がんま"
                 f.Vocal.SelectedIndex = -1
                 f.original.SelectedIndex = 1
                 f.search.PerformClick()
                 Assert.Equal({"ガンマ"}, Names(f))
                 f.circle.Text = ""
                 f.Vocal.SelectedIndex = 1
                 ' With the name box empty, Vocal index 1 and original index 2 together leave only
                 ' Beta; Enter in the original box also runs the search.
                 f.original.SelectedIndex = 2
                 PressEnter(f.original)
                 Assert.Equal({"Beta Star"}, Names(f))
             End Sub)
    End Sub

    <Fact>
    Public Sub HistoryPutsNewWordsFirstAndKeepsAtMostTheSetCount()
        OnUi(Sub()
                 ' Both the setting and the form's list_max are set to 2. The words a, b, b, c go
                 ' in: the repeated b is kept once, the newest word comes first and the oldest, a,
                 ' is dropped, which leaves c, b.
                 MySettings.Default.search_log = 2
                 Dim f = Main(Alpha)
                 f.list_max = 2
                 For Each word In {"a", "b", "b", "c"}
                     f.circle.Text = word
                     f.search.PerformClick()
                 Next
                 Assert.Equal({"c", "b"}, f.circle.Items.Cast(Of String))
                 Assert.Equal("c" & vbCrLf & "b" & vbCrLf, File.ReadAllText("search_log/circle.dat", ShiftJis))
             End Sub)
    End Sub

    <Fact>
    Public Sub EnteringABoxListsItsHistoryAndCEmptiesIt()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 ' No search has run yet, so the history folder is made here before the files are
                 ' written into it.
                 Directory.CreateDirectory("search_log")
                 Dim boxes = {(f.circle, "circle.dat", f.circle_clear, "circle__search_log"),
                              (f.genre, "genre.dat", f.genre_clear, "genre__search_log"),
                              (f.all_search, "all.dat", f.all_search_log_clear, "all_search__search_log"),
                              (f.memo, "memo.dat", f.memo_search_clear, "memo__search_log")}
                 For Each b In boxes
                     File.WriteAllText(Path.Combine("search_log", b.Item2), "東方" & vbCrLf & "アレンジ" & vbCrLf, ShiftJis)
                     ' Each tuple holds a box, its history file, its clear button and its settings
                     ' key; the setting holds the last word, as a search would leave it.
                     MySettings.Default(b.Item4) = "東方"
                     ' Entering a box fills its list from its file, newest line first.
                     Raise(b.Item1, "OnEnter", EventArgs.Empty)
                     Assert.Equal({"東方", "アレンジ"}, b.Item1.Items.Cast(Of String))
                     ' Each clear button empties the list, the file and the setting alike.
                     b.Item3.PerformClick()
                     Assert.Empty(b.Item1.Items)
                     Assert.Equal("", File.ReadAllText(Path.Combine("search_log", b.Item2)))
                     Assert.Equal("", MySettings.Default(b.Item4))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ClearButtonsRemoveTheFilterAndEmptyTheirBoxes()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 f.circle.Text = "Beta"
                 f.genre.Text = "ジャズ"
                 f.Vocal.SelectedIndex = 1
                 f.search.PerformClick()
                 ' all_clear removes the filter and shows all three rows again, and it also resets
                 ' the name box, the genre box and Vocal.
                 f.all_clear.PerformClick()
                 Assert.Equal(3, Names(f).Count)
                 Assert.Equal({"", "", -1}, {f.circle.Text, f.genre.Text, f.Vocal.SelectedIndex})
                 f.all_search.Text = "ガンマ"
                 f.all_search_button.PerformClick()
                 f.all_search_clear.PerformClick()
                 Assert.Equal(3, Names(f).Count)
                 Assert.Equal("", f.all_search.Text)
                 f.memo.Text = "赤"
                 f.memo_search.PerformClick()
                 f.memo_clear.PerformClick()
                 Assert.Equal(3, Names(f).Count)
                 Assert.Equal("", f.memo.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub FullTextSearchFindsAnyWordAndOnlyEnterLooksInCdAndWord()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' Full-text search needs any one word: メタル is in Gamma's genre and おぶら is in
                 ' Alpha's reading.
                 f.all_search.Text = "メタル　おぶら"
                 f.all_search_button.PerformClick()
                 Assert.Equal({"O'Brien [x]", "ガンマ"}, Names(f))
                 Assert.Equal("メタル　おぶら" & vbCrLf, File.ReadAllText("search_log/all.dat", ShiftJis))
                 ' 空 appears only in Beta's 一言 "青い空". The button does not look in that column;
                 ' Enter does, and Enter also saves the word.
                 f.all_search.Text = "空"
                 f.all_search_button.PerformClick()
                 Assert.Empty(Names(f))
                 PressEnter(f.all_search)
                 Assert.Equal({"Beta Star"}, Names(f))
                 Assert.Equal("空", MySettings.Default.all_search__search_log)
                 f.all_search.Text = "ガ*マ"
                 PressEnter(f.all_search)
                 Assert.Empty(Names(f))
                 f.all_search.Text = "ガ%マ"
                 f.all_search_button.PerformClick()
                 Assert.Empty(Names(f))
             End Sub)
    End Sub

    <Fact>
    Public Sub MemoSearchNeedsEveryWord()
        OnUi(Sub()
                 Dim f = Main(Alpha, Beta, Gamma)
                 ' Alpha's memo "赤 青" and Beta's memo "赤" both hold 赤.
                 f.memo.Text = "赤"
                 PressEnter(f.memo)
                 Assert.Equal({"O'Brien [x]", "Beta Star"}, Names(f))
                 ' Every word must be present, so only Alpha, which also holds 青, is left. The
                 ' history file then lists this search above the previous one.
                 f.memo.Text = "青 赤"
                 f.memo_search.PerformClick()
                 Assert.Equal({"O'Brien [x]"}, Names(f))
                 Assert.Equal("青 赤" & vbCrLf & "赤" & vbCrLf, File.ReadAllText("search_log/memo.dat", ShiftJis))
                 f.memo.Text = "赤*青"
                 PressEnter(f.memo)
                 Assert.Empty(Names(f))
                 f.memo.Text = "赤%青"
                 f.memo_search.PerformClick()
                 Assert.Empty(Names(f))
             End Sub)
    End Sub
End Class
