Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    Private Sub アレンジサークルリストBindingNavigatorSaveItem_Click(sender As System.Object, e As System.EventArgs) Handles アレンジサークルリストBindingNavigatorSaveItem.Click
        ' Validate commits the cell being edited and EndEdit commits the current row. Without
        ' both, the last edit would miss the save.
        Me.Validate()
        ' Mono's Validate does nothing, so the grid commits the cell being edited itself.
        Me.アレンジサークルリストDataGridView.EndEdit()
        Me.アレンジサークルリストBindingSource.EndEdit()
        ' UpdateAll writes all added, changed and deleted rows in one call.
        Me.TableAdapterManager.UpdateAll(Me.Toho_arrange_circle_databaseDataSet)

    End Sub

    ' Mono's BindingNavigator does not read its position box, so Enter there moves to the typed row.
    Private Sub BindingNavigatorPositionItem_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles BindingNavigatorPositionItem.KeyDown
        If e.KeyCode = Keys.Enter AndAlso IsNumeric(BindingNavigatorPositionItem.Text) Then
            Me.アレンジサークルリストBindingSource.Position = CInt(BindingNavigatorPositionItem.Text) - 1
        End If
    End Sub

    ' Mono's grid keeps a deleted last row's cell current while it is being edited, and the next
    ' click then ends the program; the edit ends before the navigator removes the row.
    Private Sub BindingNavigatorDeleteItem_Click(sender As System.Object, e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        Me.アレンジサークルリストDataGridView.EndEdit()
    End Sub

    ' Mono's grid makes its rows anew when a commit moves the record in a sorted list, while it
    ' still holds the old cell: it commits the edit again to each row that comes under that cell,
    ' or ends the program on the next click. The grid hears no list change from the commit until
    ' the record's edit has ended, and then paints the rows again.
    Private Sub アレンジサークルリストDataGridView_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles アレンジサークルリストDataGridView.CellValidated
        Me.アレンジサークルリストBindingSource.RaiseListChangedEvents = Not Me.アレンジサークルリストDataGridView.IsCurrentCellInEditMode
    End Sub

    Private Sub アレンジサークルリストDataGridView_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles アレンジサークルリストDataGridView.CellEndEdit
        Me.アレンジサークルリストBindingSource.EndEdit()
        Me.アレンジサークルリストBindingSource.RaiseListChangedEvents = True
        Me.アレンジサークルリストDataGridView.Invalidate()
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.アレンジサークルリストTableAdapter.Fill(Me.Toho_arrange_circle_databaseDataSet.アレンジサークルリスト)


    End Sub

    Public Sub アレンジサークルリストDataGridView_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles アレンジサークルリストDataGridView.CellContentClick

        Dim senderGrid As DataGridView = DirectCast(sender, System.Windows.Forms.DataGridView)


        ' The check uses the link column's Name, not its header text. A header click (row -1) and
        ' an empty or null link open nothing.
        If senderGrid.Columns(e.ColumnIndex).Name = "DataGridViewLinkColumn5" AndAlso e.RowIndex <> -1 AndAlso senderGrid(e.ColumnIndex, e.RowIndex).Value & "" <> "" Then
            ' In VB a Nothing string compares equal to "", so an unset browser path also falls
            ' through to the system default.
            If Open_browser <> "" Then
                ' The chosen browser runs with the cell value as its argument. This relies on the
                ' click having made the clicked cell current.
                Process.Start(Open_browser, アレンジサークルリストDataGridView.CurrentCell.Value)
            Else
                ' With no program given, the shell opens the value with its default handler.
                Process.Start(アレンジサークルリストDataGridView.CurrentCell.Value)
            End If
        End If


    End Sub


End Class
