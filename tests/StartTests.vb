Imports toho_arrange_circle_database.My

<Collection("program")>
Public Class StartTests
    <Fact>
    Public Sub MainFormOpensWithTheRowsOfTheDatabaseFile()
        OnUi(Sub()
                 Fresh(Alpha, Beta)
                 Dim app = MyProject.Application
                 ' The startup method is called through reflection the way the application would
                 ' call it, but without a message loop, and the main form it sets is then read
                 ' from the non-public property.
                 app.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
                 Dim main = CType(app.GetType().GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app), Form)
                 Assert.Same(MyProject.Forms.Form1, main)
                 main.Show()
                 Application.DoEvents()
                 Assert.Equal({"O'Brien [x]", "Beta Star"}, Names(MyProject.Forms.Form1))
                 ' Grid column 10 holds memo; row 0 is Alpha, the first row by ID.
                 Assert.Equal("赤 青", MyProject.Forms.Form1.アレンジサークルリストDataGridView(10, 0).Value)
             End Sub)
    End Sub

    <Fact>
    Public Sub QuitClosesTheMainForm()
        OnUi(Sub()
                 Dim f = Main(Alpha)
                 ' The quit menu item closes the main form, and closing it disposes it.
                 f.終了ToolStripMenuItem.PerformClick()
                 Assert.True(f.IsDisposed)
             End Sub)
    End Sub
End Class
