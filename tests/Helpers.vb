Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite
Imports toho_arrange_circle_database.My

''' <summary>
''' Starts the program's forms on one UI thread, over a database file and a working folder of
''' their own, and answers the dialogs they open.
''' </summary>
Module Helpers
    Private ReadOnly work As New BlockingCollection(Of Action)()
    Private ReadOnly uiThread As Thread = StartUiThread()
    Public Folder As String

    ' Sample rows: pin, サークル名, ふりがな, URL, ジャンル, Vocal, 主な頒布CD, 原曲アレンジの程度, 一言, memo.
    Public ReadOnly Alpha As String() = {"True", "O'Brien [x]", "おぶらいえん", "http://a.example/", "ロック", "女", "CD赤", "維持", "一言A", "赤 青"}
    Public ReadOnly Beta As String() = {"False", "Beta Star", "べーた", "http://b.example/", "ジャズ", Nothing, "CD青", "重視", "青い空", "赤"}
    Public ReadOnly Gamma As String() = {Nothing, "ガンマ", "がんま", "http://c.example/", "ロック メタル", "男", Nothing, Nothing, Nothing, Nothing}

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each a In work.GetConsumingEnumerable()
                                    a()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    ''' <summary>Runs the body on the UI thread and rethrows what it threw.</summary>
    Public Sub OnUi(body As Action)
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim()
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("UI thread")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>
    ''' A new working folder and database file holding the given rows (pin, サークル名, ふりがな, URL,
    ''' ジャンル, Vocal, 主な頒布CD, 原曲アレンジの程度, 一言, memo), fresh settings and no open form.
    ''' </summary>
    Public Sub Fresh(ParamArray rows()() As String)
        CloseForms()
        Folder = Path.Combine(Path.GetTempPath(), "toho-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Environment.CurrentDirectory = Folder
        AppDomain.CurrentDomain.SetData("DataDirectory", Folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "toho_arrange_circle_database.db"), Path.Combine(Folder, "toho_arrange_circle_database.db"))
        For Each row In rows
            Execute("INSERT INTO アレンジサークルリスト (pin, サークル名, ふりがな, URL, ジャンル, Vocal, 主な頒布CD, 原曲アレンジの程度, 一言, memo) VALUES (@0, @1, @2, @3, @4, @5, @6, @7, @8, @9)", row)
        Next
        MySettings.Default.Reset()
    End Sub

    ''' <summary>Disposes the default instances; the next use makes new ones.</summary>
    Public Sub CloseForms()
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form2 = Nothing
        MyProject.Forms.Form3 = Nothing
        MyProject.Forms.Form5 = Nothing
        MyProject.Forms.Form6 = Nothing
    End Sub

    ''' <summary>Fresh, then the main form shown with the rows loaded.</summary>
    Public Function Main(ParamArray rows()() As String) As Form1
        Fresh(rows)
        MyProject.Forms.Form1.Show()
        Application.DoEvents()
        Return MyProject.Forms.Form1
    End Function

    Public Sub Execute(sql As String, ParamArray values() As String)
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, "toho_arrange_circle_database.db"))
            connection.Open()
            Using command As New SqliteCommand(sql, connection)
                For i = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@" & i, If(values(i), CObj(DBNull.Value)))
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The file's rows as "ID|サークル名|…|memo", in ID order.</summary>
    Public Function FileRows() As List(Of String)
        Dim table As New DataTable()
        Using adapter As New SqliteDataAdapter("SELECT * FROM アレンジサークルリスト ORDER BY ID", "Data Source=" & Path.Combine(Folder, "toho_arrange_circle_database.db"))
            adapter.Fill(table)
        End Using
        Return table.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToList()
    End Function

    ''' <summary>The grid's rows as "サークル名" texts, in the order shown.</summary>
    Public Function Names(f As Form1) As List(Of String)
        Return f.アレンジサークルリストDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToList()
    End Function

    ''' <summary>A copy of stubs/browser in the working folder; it notes each URL in opened.txt.</summary>
    Public Function BrowserStandIn() As String
        Dim copy = Path.Combine(Folder, "browser")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "browser"), copy)
        Process.Start("chmod", "+x " & copy).WaitForExit()
        Return copy
    End Function

    ''' <summary>What the browser stand-in was handed, once it has run.</summary>
    Public Function Opened() As String
        Dim noted = Path.Combine(Folder, "opened.txt")
        For i = 1 To 100
            If File.Exists(noted) Then Exit For
            Thread.Sleep(50)
        Next
        Return File.ReadAllText(noted).Trim()
    End Function

    ''' <summary>Raises a protected On… event method, as the user's key or focus would.</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    ''' <summary>A left click in the middle of a grid cell, as the mouse makes it.</summary>
    Public Sub ClickCell(g As DataGridView, column As Integer, row As Integer)
        Dim bounds = g.GetCellDisplayRectangle(column, row, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, bounds.X + bounds.Width \ 2, bounds.Y + bounds.Height \ 2, 0)
        For Each method In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            Raise(g, method, e)
        Next
    End Sub

    Public Sub PressEnter(c As Control)
        Raise(c, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Runs the action and hands the modal form it opens (a dialog or a message box) to the
    ''' handler, which must close it. Fails when no modal form opens.
    ''' </summary>
    Public Sub WithDialog(action As Action, handler As Action(Of Form))
        Dim before = Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
        Dim handled As Boolean = False
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not before.Contains(f))
                                   If dialog IsNot Nothing AndAlso Not handled Then
                                       handled = True
                                       timer.Stop()
                                       handler(dialog)
                                   End If
                               End Sub
        timer.Start()
        action()
        timer.Dispose()
        Assert.True(handled, "no dialog opened")
    End Sub

    ''' <summary>The text of a message box.</summary>
    Public Function MessageText(box As Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
    End Function

    ''' <summary>Runs the action and returns the text of the message box it shows, closing it.</summary>
    Public Function Message(action As Action) As String
        Dim text As String = Nothing
        WithDialog(action, Sub(box)
                               text = MessageText(box)
                               box.Close()
                           End Sub)
        Return text
    End Function
End Module


''' <summary>All tests share one collection: they run one at a time, and the forms are closed at the end.</summary>
<CollectionDefinition("program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

Public Class ProgramFixture
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Sub() CloseForms())
    End Sub
End Class
