''' <summary>
''' A form for editing one record of the arrange-circle list. On load it fills the table, and on
''' save it checks each field's length and writes the DataSet to the database through UpdateAll. It
''' then copies the same values into the matching row of Form1's grid, so the main list shows the
''' edit without a reload. The ID text box links the two forms: it is compared with grid column 0. A
''' button opens the record's URL, either with a program named in the settings or through the shell.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' This is read once, when the form is created, so a setting changed later is not seen by an
    ''' open instance.
    ''' </summary>
    Public Open_browser As String = My.Settings.Open_URL
    Private Sub アレンジサークルリストBindingNavigatorSaveItem_Click(sender As Object, e As EventArgs) Handles アレンジサークルリストBindingNavigatorSaveItem.Click
        ' An empty circle name stops the save before any check or write.
        If サークル名TextBox.Text <> "" Then
            Dim err As Boolean = False
            ' err_str starts as Nothing, and VB's += treats that as an empty string, so the
            ' message holds only the failing field names, in check order.
            Dim err_str As String
            Dim ti As New Globalization.StringInfo(サークル名TextBox.Text)
            ' LengthInTextElements counts grapheme clusters, not UTF-16 chars, so a surrogate pair
            ' or combining sequence counts as one. For example, 255 emoji pass even though their
            ' string length is 510, while 256 elements of any kind fail.
            If ti.LengthInTextElements >= 256 Then
                err = True
                err_str += "「サークル名」"
            End If
            Dim ti2 As New Globalization.StringInfo(ふりがなTextBox.Text)
            If ti2.LengthInTextElements >= 256 Then
                err = True
                err_str += "「ふりがな」"
            End If
            Dim ti3 As New Globalization.StringInfo(URLTextBox.Text)
            If ti3.LengthInTextElements >= 256 Then
                err = True
                err_str += "「URL」"
            End If
            Dim ti4 As New Globalization.StringInfo(ジャンルTextBox.Text)
            If ti4.LengthInTextElements >= 256 Then
                err = True
                err_str += "「ジャンル」"
            End If
            Dim ti5 As New Globalization.StringInfo(VocalTextBox.Text)
            If ti5.LengthInTextElements >= 256 Then
                err = True
                err_str += "「Vocal」"
            End If
            Dim ti6 As New Globalization.StringInfo(主な頒布CDTextBox.Text)
            If ti6.LengthInTextElements >= 256 Then
                err = True
                err_str += "「主な頒布CD」"
            End If
            Dim ti7 As New Globalization.StringInfo(原曲アレンジの程度TextBox.Text)
            If ti7.LengthInTextElements >= 256 Then
                err = True
                err_str += "「原曲アレンジの程度」"
            End If
            Dim ti8 As New Globalization.StringInfo(一言TextBox.Text)
            If ti8.LengthInTextElements >= 256 Then
                err = True
                err_str += "「一言」"
            End If
            Dim ti9 As New Globalization.StringInfo(MemoTextBox.Text)
            If ti9.LengthInTextElements >= 256 Then
                err = True
                err_str += "「memo」"
            End If
            If err <> True Then
                ' ValidateChildren and EndEdit push the pending text box values into the DataSet
                ' row (Mono's Validate does nothing). Without them, UpdateAll would not write the
                ' latest edit.
                Me.ValidateChildren()
                Me.アレンジサークルリストBindingSource.EndEdit()
                Me.TableAdapterManager.UpdateAll(Me.Toho_arrange_circle_databaseDataSet)
                Dim j As Integer
                ' This finds the first grid row whose column 0 equals the ID shown on this form,
                ' and stops there.
                For i As Integer = 0 To Form1.アレンジサークルリストDataGridView.Rows.Count - 1 Step 1
                    If Form1.アレンジサークルリストDataGridView.Item(0, i).Value = IDTextBox.Text Then
                        j = i
                        Exit For
                    End If
                Next

                ' Grid columns 2 to 10 take the fields in the same order as this form. The record is
                ' held in an edit until all are written, so that a sorted grid keeps it at row j.
                Dim record As DataRow = CType(Form1.アレンジサークルリストDataGridView.Rows(j).DataBoundItem, DataRowView).Row
                record.BeginEdit()
                Form1.アレンジサークルリストDataGridView.Item(2, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(2, j).Value = サークル名TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(3, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(3, j).Value = ふりがなTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(4, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(4, j).Value = URLTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(5, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(5, j).Value = ジャンルTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(6, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(6, j).Value = VocalTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(7, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(7, j).Value = 主な頒布CDTextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(8, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(8, j).Value = 原曲アレンジの程度TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(9, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(9, j).Value = 一言TextBox.Text
                Form1.アレンジサークルリストDataGridView.Item(10, j).Value = System.DBNull.Value
                Form1.アレンジサークルリストDataGridView.Item(10, j).Value = MemoTextBox.Text
                record.EndEdit()

                ' The form closes only after both the database and Form1's grid hold the new
                ' values.
                Me.Close()
            Else
                ' The message names every oversized field, e.g. 「URL」「memo」が255文字を超過しています when
                ' those two fail, and the form stays open for correction.
                MsgBox(err_str & "が255文字を超過しています")
            End If
        Else
            MsgBox("サークル名を入力してください")
        End If
    End Sub

    Private Sub Form3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The whole table is loaded into this form's own DataSet each time it opens. The bound
        ' text boxes show the binding source's current row.
        Me.アレンジサークルリストTableAdapter.Fill(Me.Toho_arrange_circle_databaseDataSet.アレンジサークルリスト)

    End Sub

    ''' <summary>
    ''' This closes without EndEdit or UpdateAll, so edits made here are neither written to the
    ''' database nor copied to Form1.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' When the Open_URL setting is non-empty, it names the program that opens the URL.
        ' Otherwise a non-empty URL is started through the shell's default handler.
        If Open_browser <> "" Then

            ' The URL text is passed as the program's argument even when it is empty.
            System.Diagnostics.Process.Start(Open_browser, URLTextBox.Text)
        ElseIf URLTextBox.Text <> "" Then
            System.Diagnostics.Process.Start(URLTextBox.Text)
        End If

    End Sub
End Class
