' Keeps search history for the circle and genre combo boxes in .dat files under a search_log
' folder, relative to the working directory. On each Enter, a box makes sure the folder and its
' file exist, then fills its Items from the file's lines once, tracked by circle_log_loaded or
' genre_log_loaded. The clear handlers empty the file, the Items list, the matching last_ field
' and the saved setting, so the history stays gone across restarts.
Imports System.Data.OleDb
Imports System
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub SearchText_DropDown(sender As System.Object, e As System.EventArgs) Handles circle.Enter
        If System.IO.Directory.Exists(".\search_log") Then
        Else
            Dim testDirInfo As DirectoryInfo = New DirectoryInfo(".\search_log")
            testDirInfo.Create()
        End If
        ' A missing file means no stored history, so last_circle is reset and an empty file is
        ' written for the reader below to open.
        If System.IO.File.Exists(".\search_log/circle.dat") Then
        Else
            last_circle = ""
            System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        ' Entries are read from the file only on the first Enter. circle_log_loaded stays True afterwards, so
        ' entering again does not add duplicate items.
        If circle_log_loaded = True Then
        Else
            Dim reader As New StreamReader(".\search_log/circle.dat", System.Text.Encoding.GetEncoding(932))
            ' Peek returns -1 only at end of stream, so every line, blank ones included, becomes
            ' an item; an empty file adds none.
            Do While reader.Peek > -1
                circle.Items.Add(reader.ReadLine)
            Loop
            reader.Close()
            circle_log_loaded = True
        End If
    End Sub

    ''' <summary>
    ''' circle_log_loaded is left True, so the next Enter does not reload the emptied file.
    ''' </summary>
    Private Sub circle_clear_Click(sender As System.Object, e As System.EventArgs) Handles circle_clear.Click
        System.IO.File.WriteAllText(".\search_log/circle.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        circle.Items.Clear()
        last_circle = ""
        My.Settings.circle__search_log = ""
        My.Settings.Save()
    End Sub

    Public Sub SearchText_DropDown2(sender As System.Object, e As System.EventArgs) Handles genre.Enter
        If System.IO.Directory.Exists(".\search_log") Then
        Else
            Dim testDirInfo As DirectoryInfo = New DirectoryInfo(".\search_log")
            testDirInfo.Create()
        End If
        If System.IO.File.Exists(".\search_log/genre.dat") Then
        Else
            last_genre = ""
            System.IO.File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        End If
        ' Same one-time load as the circle box, guarded by genre_log_loaded.
        If genre_log_loaded = True Then
        Else
            Dim reader As New StreamReader(".\search_log/genre.dat", System.Text.Encoding.GetEncoding(932))
            Do While reader.Peek > -1
                genre.Items.Add(reader.ReadLine)
            Loop
            reader.Close()
            genre_log_loaded = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors circle_clear_Click; genre_log_loaded stays True, so the emptied file is not reloaded
    ''' on the next Enter.
    ''' </summary>
    Private Sub genre_clear_Click(sender As System.Object, e As System.EventArgs) Handles genre_clear.Click
        System.IO.File.WriteAllText(".\search_log/genre.dat", "", System.Text.Encoding.GetEncoding("Shift-JIS"))
        genre.Items.Clear()
        last_genre = ""
        My.Settings.genre__search_log = ""
        My.Settings.Save()
    End Sub

End Class
