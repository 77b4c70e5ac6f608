' Manages the main circle grid: showing and freezing its columns, opening modal dialogs for a
' row's details, for sorting and for a new record, writing a CSV file, and pasting clipboard text
' into selected cells. The hide checkboxes do two jobs here. Four of them hide columns 7 to 10 at
' once, and all eleven decide which columns the CSV export writes, so the grid and the file follow
' one set of controls. The detail and new-record dialogs are narrowed to one record by a filter on
' ID set on their own binding sources. The pin toggle, the sort dialog and new-record creation
' read or change the form-level fields extraction, term1 to term6 and new_row_ct.
Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Imports System.Globalization

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'status記録
    'extraction...trueで抽出中

    'フォーム

    ''★表示を隠す
    Private Sub CD_hide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CD_hide.CheckedChanged
        ' Column indexes are fixed positions, and the CSV export uses the same indexes. Reordering
        ' or inserting grid columns changes which column each checkbox hides.
        If CD_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(7).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(7).Visible = True
        End If

    End Sub

    Private Sub arrange_hide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles arrange_hide.CheckedChanged
        If arrange_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(8).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(8).Visible = True
        End If
    End Sub

    Private Sub term_hide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles term_hide.CheckedChanged
        If term_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(9).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(9).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Column 10 is the highest index that any handler here or the export reads.
    ''' </summary>
    Private Sub memo_hide_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles memo_hide.CheckedChanged
        If memo_hide.Checked = True Then
            アレンジサークルリストDataGridView.Columns(10).Visible = False
        Else
            アレンジサークルリストDataGridView.Columns(10).Visible = True
        End If
    End Sub

    ''★列の固定

    Private Sub freeze_check_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles freeze_check.SelectedIndexChanged
        ' col_num is a local set to 0 on every call, so each branch first unfreezes column 0 and
        ' then freezes the chosen index.
        Dim col_num As Integer = 0

        ' The list text is matched against fixed labels that map in order to indexes 0 to 10. For
        ' example, choosing "URL" unfreezes column 0 and then freezes column 4. Any other text,
        ' including an empty one, only unfreezes column 0.
        If freeze_check.Text = "ID" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(0).Frozen = True
            col_num = 0

        ElseIf freeze_check.Text = "pin" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(1).Frozen = True
            col_num = 1

        ElseIf freeze_check.Text = "サークル名" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(2).Frozen = True
            col_num = 2

        ElseIf freeze_check.Text = "ふりがな" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(3).Frozen = True
            col_num = 3

        ElseIf freeze_check.Text = "URL" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(4).Frozen = True
            col_num = 4

        ElseIf freeze_check.Text = "ジャンル" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(5).Frozen = True
            col_num = 5

        ElseIf freeze_check.Text = "Vocal" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(6).Frozen = True
            col_num = 6

        ElseIf freeze_check.Text = "主な頒布CD" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(7).Frozen = True
            col_num = 7

        ElseIf freeze_check.Text = "原曲アレンジの程度" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(8).Frozen = True
            col_num = 8

        ElseIf freeze_check.Text = "一言" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(9).Frozen = True
            col_num = 9

        ElseIf freeze_check.Text = "memo" Then
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
            アレンジサークルリストDataGridView.Columns(10).Frozen = True
            col_num = 10

        Else
            アレンジサークルリストDataGridView.Columns(col_num).Frozen = False
        End If

    End Sub

    Public Sub アレンジサークルリストDataGridView_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) _
         Handles アレンジサークルリストDataGridView.CellDoubleClick
        ' RowIndex is -1 for the column header row, so double-clicking a header opens nothing.
        If e.RowIndex <> -1 Then 'データが表示されているなら
            Dim ID As Integer

            ' The ID is taken from column 0 of the row that holds the current cell.
            ID = アレンジサークルリストDataGridView(0, アレンジサークルリストDataGridView.CurrentCell.RowIndex).Value

            ' Narrows Form3 to the record with this ID, written in quotes, e.g. ID ='42'. The
            ' filter stays set after the dialog closes.
            Form3.アレンジサークルリストBindingSource.Filter = "ID ='" & ID & "'"

            ' Mono's grid begins editing the cell on the double click's second click; the edit ends
            ' here, or it would write the cell's old text over what the details save.
            アレンジサークルリストDataGridView.EndEdit()
            Form3.StartPosition = FormStartPosition.CenterParent
            ' ShowDialog blocks until Form3 closes, so the grid cannot be used while the details
            ' are open.
            Form3.ShowDialog()

        End If
    End Sub

    Private Sub pin_extraction_Click(sender As Object, e As EventArgs) Handles pin_extraction.Click
        ' extraction flips on each click, so the button toggles. The first click keeps only rows
        ' whose pin text contains "true". The next click removes the binding source's filter,
        ' whatever set it.
        If extraction = False Then
            アレンジサークルリストBindingSource.Filter = "pin Like'*true*'"
            extraction = True
        Else
            アレンジサークルリストBindingSource.RemoveFilter()
            extraction = False
        End If
    End Sub

    Private Sub sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sort.Click
        'Form5の値をセットしてからフォームを開く
        Form5.ComboBox1.Text = term1
        Form5.ComboBox2.Text = term2
        Form5.ComboBox3.Text = term3
        Form5.ComboBox4.Text = term4
        Form5.ComboBox5.Text = term5
        Form5.ComboBox6.Text = term6

        Form5.StartPosition = FormStartPosition.CenterParent
        Form5.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds a row both to this grid's binding source and to Form6's binding source.
    ''' </summary>
    Private Sub new_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_record.Click
        アレンジサークルリストBindingSource.AddNew()
        ' Mono's BindingSource.AddNew leaves Position where it was; the new row must be current so
        ' that EndEdit commits it.
        アレンジサークルリストBindingSource.MoveLast()
        Form6.アレンジサークルリストBindingSource.AddNew()
        ' Form6 shows only rows whose ID equals new_row_ct, unquoted here unlike Form3's filter.
        ' The counter then drops by one, so each call filters on a value one lower than the last.
        Form6.アレンジサークルリストBindingSource.Filter = "ID =" & new_row_ct
        new_row_ct -= 1
        Form6.StartPosition = FormStartPosition.CenterParent
        Form6.ShowDialog()
    End Sub

    ''★CSV書き出し
    Private Sub csv出力ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csv出力ToolStripMenuItem.Click


        Dim file_path As String
        Dim WriteText As String

        ' Suggests default.csv and lists .csv files first.
        SaveFileDialog1.FileName = "default.csv"
        SaveFileDialog1.Filter =
            "CSVファイル(*.csv;)|*.csv|すべてのファイル(*.*)|*.*"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.Title = "保存先のファイルを選択してください"

        'OKボタンがクリックされたとき
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            file_path = SaveFileDialog1.FileName

        Else
            ' Cancelling the dialog leaves the file system untouched.
            Exit Sub
        End If

        '新規ファイルでCSV書き込み用オブジェクトを作成
        File.WriteAllText(file_path, "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' The WriteAllText call before this line creates or empties the file. This writer opens in
        ' append mode and so still starts from an empty file. Both use Shift-JIS, so characters it
        ' cannot encode are replaced.
        Dim sw As New StreamWriter(file_path, True, System.Text.Encoding.GetEncoding("Shift-JIS"))

        'データベース内の行・列数を取得し保持
        Dim rowCount As Integer = アレンジサークルリストDataGridView.Rows.Count
        ' The count comes from the grid's rows, so only rows the current filter shows are
        ' exported, in the grid's order.
        Dim columnCount As Integer = アレンジサークルリストDataGridView.ColumnCount

        '文字列変数
        WriteText = ""

        'controlの隠し状態をチェックし、表示状態に応じてデータベースの列名と、データのカンマ区切りを作成
        'データの行ごとに区切って変換する
        'CSVに書き込み

        '列名
        If ID_hide.Checked = True Then

        Else
            ' Header text is written without csv_esc, and each exported header is followed by a
            ' comma, so every line ends with a trailing comma. The leading space appears only when
            ' the ID column is exported. For example, with every box checked except pin and memo,
            ' the line is the pin header, a comma, the memo header and a comma.
            WriteText = WriteText & " " & アレンジサークルリストDataGridView.Columns(0).HeaderCell.Value & ","
        End If

        If pin_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(1).HeaderCell.Value & ","
        End If

        If circle_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(2).HeaderCell.Value & ","
        End If

        If ruby_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(3).HeaderCell.Value & ","
        End If

        If URL_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(4).HeaderCell.Value & ","
        End If

        If genre_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(5).HeaderCell.Value & ","
        End If

        If Vocal_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(6).HeaderCell.Value & ","
        End If

        If CD_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(7).HeaderCell.Value & ","
        End If

        If arrange_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(8).HeaderCell.Value & ","
        End If

        If term_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(9).HeaderCell.Value & ","
        End If

        If memo_hide.Checked = True Then

        Else
            WriteText = WriteText & アレンジサークルリストDataGridView.Columns(10).HeaderCell.Value & ","
        End If


        sw.Write(WriteText + ControlChars.CrLf)

        'データ
        WriteText = ""

        For i As Integer = 0 To rowCount - 1
            ' Each hide checkbox drops its column from both the header and every row, so fields
            ' stay under their headers. Hiding a column in the grid does not by itself drop it
            ' here; only the checkbox state counts.
            If ID_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(0, i).Value) & ","
            End If

            If pin_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(1, i).Value) & ","
            End If

            If circle_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(2, i).Value) & ","
            End If

            If ruby_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(3, i).Value) & ","
            End If

            If URL_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(4, i).Value) & ","
            End If

            If genre_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(5, i).Value) & ","
            End If

            If Vocal_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(6, i).Value) & ","
            End If

            If CD_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(7, i).Value) & ","
            End If

            If arrange_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(8, i).Value) & ","
            End If

            If term_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(9, i).Value) & ","
            End If

            If memo_hide.Checked = True Then

            Else
                WriteText = WriteText & csv_esc(アレンジサークルリストDataGridView(10, i).Value) & ","
            End If


            ' Each row is written as soon as it is built and WriteText is reset, so only one row
            ' is held at a time.
            sw.Write(WriteText + ControlChars.CrLf)
            WriteText = ""

        Next


        '後始末
        sw.Close()

    End Sub

    ' A field holding a comma, a double quote or a line break is put in double quotes, each
    ' double quote doubled, so that it stays one field of one row.
    Private Function csv_esc(ByVal value As Object) As String
        ' Concatenating with "" turns Nothing into an empty string and other values into their
        ' string form. For example, a boolean pin becomes "True".
        Dim text As String = value & ""
        ' For example, the value a "b", c becomes "a ""b"", c" in the file, while abc is written
        ' unquoted.
        If text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
            Return """" & Replace(text, """", """""") & """"
        End If
        Return text
    End Function

    Private Sub 貼り付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼り付けToolStripMenuItem.Click

        'また、既に字数が255文字を超えている場合、貼り付けた後で255字を超過している旨を警告を発し、上書きするか取り消し
        'クリップボードに文字列があるかチェック
        Dim str_clip As String = Clipboard.GetText()
        ' A Nothing or empty clipboard stops the paste before any cell changes.
        If String.IsNullOrEmpty(str_clip) Then
            Exit Sub
        End If

        '文字数計算
        Dim len As Integer
        Dim si As New System.Globalization.StringInfo(str_clip)
        ' Counts text elements, so a surrogate pair or a letter with combining marks counts as
        ' one. The limit is 255, so 256 or more triggers the prompt.
        len = si.LengthInTextElements

        Dim ans As DialogResult


        If len >= 256 Then
            ' The default button is No, so pressing Enter cancels the paste.
            ans = MessageBox.Show("上書きしますか？　", _
                                      "字数制限を超えてます。",
                                      MessageBoxButtons.YesNo,
                                      MessageBoxIcon.None,
                                      MessageBoxDefaultButton.Button2)
            If ans = System.Windows.Forms.DialogResult.Yes Then
                '255字に制限
                str_clip = Microsoft.VisualBasic.Left(str_clip, 255)
            ElseIf ans = System.Windows.Forms.DialogResult.No Then
                ' No cancels the whole paste, so no selected cell is changed.
                Exit Sub
            End If
        End If


        '複数箇所に貼り付け
        ' Mono's grid begins editing a cell clicked again; the edit ends first, or it would write
        ' its old text to a row that moved. Each cell's record is taken before the first write: a
        ' write can move a record in a sorted grid, and the grid then makes its rows anew.
        アレンジサークルリストDataGridView.EndEdit()
        ' The grid column index is used as the field index on the row's DataRowView. The grid's
        ' columns must therefore stay in the same order as the table's columns.
        Dim targets = アレンジサークルリストDataGridView.SelectedCells.Cast(Of DataGridViewCell).Select(Function(myCell) (Record:=CType(myCell.OwningRow.DataBoundItem, DataRowView), myCell.ColumnIndex)).ToList()

        For Each target In targets
            ' Every selected cell gets the same text, including several cells in one row. Each
            ' field is first set to DBNull and then to the text.
            target.Record(target.ColumnIndex) = DBNull.Value
            target.Record(target.ColumnIndex) = str_clip
        Next

    End Sub


End Class
