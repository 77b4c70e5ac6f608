Public Class Form5

    ''' <summary>
    ''' OK: keeps the six choices in Form1.term1 to term6 and sorts Form1's grid by the chosen
    ''' columns in order, for example "サークル名 ASC, ジャンル DESC". With no column chosen the sort
    ''' is removed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.term1 = ComboBox1.Text
        Form1.term2 = ComboBox2.Text
        Form1.term3 = ComboBox3.Text
        Form1.term4 = ComboBox4.Text
        Form1.term5 = ComboBox5.Text
        Form1.term6 = ComboBox6.Text

        Dim sort_str As String = ""
        sort_str = sort_add(sort_str, ComboBox1, ComboBox2)
        sort_str = sort_add(sort_str, ComboBox3, ComboBox4)
        sort_str = sort_add(sort_str, ComboBox5, ComboBox6)
        If sort_str = "" Then
            Form1.アレンジサークルリストBindingSource.RemoveSort()
        Else
            Form1.アレンジサークルリストBindingSource.Sort = sort_str
        End If

        Close()
    End Sub

    '列が選ばれていれば「列名 ASC」(降順なら DESC) を付け足す。空の順序は昇順
    Private Function sort_add(ByVal sort_str As String, ByVal column As ComboBox, ByVal order As ComboBox) As String
        If column.Text = "" Then
            Return sort_str
        End If
        If sort_str <> "" Then
            sort_str = sort_str & ", "
        End If
        If order.Text = "降順" Then
            Return sort_str & column.Text & " DESC"
        End If
        Return sort_str & column.Text & " ASC"
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

End Class
