''' <summary>
''' Edit form for one arrange-circle record. On save, it checks the length of each of nine text
''' fields, then commits the record to the database through this form's own dataset. It then copies
''' the same values into the row of Form1's grid whose first cell equals Form1.new_row_ct + 1, and
''' saves Form1's dataset too. The cancel button instead drops Form1's pending row edit and closes
''' the form.
''' </summary>
Public Class Form6

    ''' <summary>
    ''' Read from the application settings when the form is constructed.
    ''' </summary>
    Public Open_browser As String = My.Settings.Open_URL

    Private Sub アレンジサークルリストBindingNavigatorSaveItem_Click(sender As Object, e As EventArgs) Handles アレンジサークルリストBindingNavigatorSaveItem.Click

        Dim error_flag As Boolean = False
        ' LengthInTextElements counts grapheme clusters, not UTF-16 units. A name of 255 emoji
        ' passes even though its String.Length is 510.
        Dim target As System.Globalization.StringInfo
        target = New System.Globalization.StringInfo(サークル名TextBox.Text)
        Dim target_length As Integer
        target_length = target.LengthInTextElements
        ' Each failing field appends its bracketed label, and every field is checked before
        ' anything is reported. For example, a too-long URL and memo give 「URL」「memo」 in front of
        ' the message.
        Dim error_str As String
        ' A length of 256 or more fails and 255 passes, which matches the "over 255 characters"
        ' message.
        If target_length >= 256 Then
            error_flag = True
            error_str += "「サークル名」"
        End If
        target = New System.Globalization.StringInfo(ふりがなTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「ふりがな」"
        End If
        target = New System.Globalization.StringInfo(URLTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「URL」"
        End If
        target = New System.Globalization.StringInfo(ジャンルTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「ジャンル」"
        End If
        target = New System.Globalization.StringInfo(VocalTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「Vocal」"
        End If
        target = New System.Globalization.StringInfo(主な頒布CDTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「主な頒布CD」"
        End If
        target = New System.Globalization.StringInfo(原曲アレンジの程度TextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「原曲アレンジの程度」"
        End If
        target = New System.Globalization.StringInfo(一言TextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「一言」"
        End If
        target = New System.Globalization.StringInfo(MemoTextBox.Text)
        target_length = target.LengthInTextElements
        If target_length >= 256 Then
            error_flag = True
            error_str += "「memo」"
        End If

        Dim row_index As Integer
        ' Saving needs both no over-long field and a non-empty circle name. Otherwise a message
        ' box appears and the form stays open with its edits.
        If error_flag = False Then
            If Not サークル名TextBox.Text = "" Then
                ' Validate pushes the focused control's value into the binding, and EndEdit
                ' commits the current row to the dataset. Without these two steps UpdateAll would
                ' not see the typed values.
                Me.Validate()
                Me.アレンジサークルリストBindingSource.EndEdit()
                Me.TableAdapterManager.UpdateAll(Me.Toho_arrange_circle_databaseDataSet)
                Dim i As Integer
                ' Looks for the first grid row whose column 0 equals Form1.new_row_ct + 1. For
                ' example, if new_row_ct is 41, the loop stops at the row holding 42.
                For i = 0 To Form1.アレンジサークルリストDataGridView.Rows.Count - 1
                    If Form1.アレンジサークルリストDataGridView.Item(0, i).Value = Form1.new_row_ct + 1 Then
                        row_index = i
                        Exit For
                    End If
                Next i

                ' Columns 2 through 10 receive the nine text boxes in the same order as the length
                ' checks above.
                Form1.アレンジサークルリストDataGridView.Item(2, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(2, row_index).Value = Me.サークル名TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(3, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(3, row_index).Value = Me.ふりがなTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(4, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(4, row_index).Value = Me.URLTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(5, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(5, row_index).Value = Me.ジャンルTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(6, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(6, row_index).Value = Me.VocalTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(7, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(7, row_index).Value = Me.主な頒布CDTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(8, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(8, row_index).Value = Me.原曲アレンジの程度TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(9, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(9, row_index).Value = Me.一言TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(10, row_index).Value = DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(10, row_index).Value = Me.MemoTextBox.Text

                ' Form1's copy of the row is committed and written with the same Validate,
                ' EndEdit, UpdateAll sequence.
                Form1.Validate()
                Form1.アレンジサークルリストBindingSource.EndEdit()
                Form1.TableAdapterManager.UpdateAll(Form1.Toho_arrange_circle_databaseDataSet)
                ' Mono's grid shows the committed new row twice until its list is reset.
                Form1.アレンジサークルリストBindingSource.ResetBindings(False)
                Form1.Refresh()

                ' Closing happens only after both datasets have been saved.
                Me.Close()
            Else
                MsgBox("サークル名を入力してください")
            End If
        Else
            MsgBox(error_str & "が255文字を超過しています")
        End If

    End Sub

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the whole table so this form's binding source has rows to edit and save.
        Me.アレンジサークルリストTableAdapter.Fill(Me.Toho_arrange_circle_databaseDataSet.アレンジサークルリスト)

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' This drops the pending new row of Form1's grid (Mono's Rows.RemoveAt would commit it).
        Form1.アレンジサークルリストBindingSource.CancelEdit()

        ' Nothing in this form's dataset is written when closing this way.
        Me.Close()
    End Sub

End Class
