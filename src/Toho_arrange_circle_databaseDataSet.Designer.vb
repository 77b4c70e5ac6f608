'------------------------------------------------------------------------------
' 型指定された DataSet とテーブル アダプター (DataSet デザイナーの形、フォームが呼ぶメンバーのみ)。
' Access のデータベースの代わりに、同じテーブルを持つ SQLite のファイル
' (toho_arrange_circle_database.db) を Mono.Data.Sqlite で読み書きします。
'------------------------------------------------------------------------------

<Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class Toho_arrange_circle_databaseDataSet
    Inherits Global.System.Data.DataSet

    Private tableアレンジサークルリスト As アレンジサークルリストDataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property アレンジサークルリスト() As アレンジサークルリストDataTable
        Get
            Return Me.tableアレンジサークルリスト
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "Toho_arrange_circle_databaseDataSet"
        Me.tableアレンジサークルリスト = New アレンジサークルリストDataTable()
        MyBase.Tables.Add(Me.tableアレンジサークルリスト)
    End Sub

    Partial Public Class アレンジサークルリストDataTable
        Inherits Global.System.Data.DataTable

        Public Sub New()
            MyBase.New("アレンジサークルリスト")
            Dim columnID As New Global.System.Data.DataColumn("ID", GetType(Integer))
            '新しい行は -1, -2, ... (保存するとデータベースの ID に置き換わる)
            columnID.AutoIncrement = True
            columnID.AutoIncrementSeed = -1
            columnID.AutoIncrementStep = -1
            columnID.AllowDBNull = False
            Me.Columns.Add(columnID)
            Me.PrimaryKey = New Global.System.Data.DataColumn() {columnID}
            'pin は "True" / "False" の文字列
            For Each name As String In New String() {"pin", "サークル名", "ふりがな", "URL", "ジャンル", "Vocal", "主な頒布CD", "原曲アレンジの程度", "一言", "memo"}
                Me.Columns.Add(name, GetType(String))
            Next
        End Sub
    End Class
End Class

Namespace Toho_arrange_circle_databaseDataSetTableAdapters

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class アレンジサークルリストTableAdapter
        Inherits Global.System.ComponentModel.Component

        Private WithEvents _adapter As Global.Mono.Data.Sqlite.SqliteDataAdapter

        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = True
        End Sub

        Public Property ClearBeforeFill() As Boolean

        Private ReadOnly Property Adapter() As Global.Mono.Data.Sqlite.SqliteDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        Private Sub InitAdapter()
            Dim connection As New Global.Mono.Data.Sqlite.SqliteConnection(Global.toho_arrange_circle_database.My.MySettings.Default.Toho_arrange_circle_databaseConnectionString)
            Me._adapter = New Global.Mono.Data.Sqlite.SqliteDataAdapter("SELECT ID, pin, サークル名, ふりがな, URL, ジャンル, Vocal, 主な頒布CD, 原曲アレンジの程度, 一言, memo FROM アレンジサークルリスト", connection)
            '追加・更新・削除のコマンドはパラメーター付きで作られ、行は ID だけで照合する
            Dim builder As New Global.Mono.Data.Sqlite.SqliteCommandBuilder(Me._adapter)
            builder.ConflictOption = Global.System.Data.ConflictOption.OverwriteChanges
        End Sub

        Public Overridable Function Fill(ByVal dataTable As Toho_arrange_circle_databaseDataSet.アレンジサークルリストDataTable) As Integer
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Return Me.Adapter.Fill(dataTable)
        End Function

        Public Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function

        '追加した行に、データベースが振った ID を入れる
        Private Sub _adapter_RowUpdated(ByVal sender As Object, ByVal e As Global.System.Data.Common.RowUpdatedEventArgs) Handles _adapter.RowUpdated
            If e.StatementType = Global.System.Data.StatementType.Insert AndAlso e.Status = Global.System.Data.UpdateStatus.Continue Then
                Dim command As New Global.Mono.Data.Sqlite.SqliteCommand("SELECT last_insert_rowid()", CType(e.Command.Connection, Global.Mono.Data.Sqlite.SqliteConnection))
                e.Row("ID") = command.ExecuteScalar()
            End If
        End Sub
    End Class

    <Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class TableAdapterManager
        Inherits Global.System.ComponentModel.Component

        Public Property UpdateOrder() As UpdateOrderOption

        Public Property アレンジサークルリストTableAdapter() As アレンジサークルリストTableAdapter

        Public Property BackupDataSetBeforeUpdate() As Boolean

        '追加・変更・削除された行を UpdateOrder の順に書き込み、書き込んだ行数を返す
        Public Overridable Function UpdateAll(ByVal dataSet As Toho_arrange_circle_databaseDataSet) As Integer
            Dim table As Global.System.Data.DataTable = dataSet.アレンジサークルリスト
            Dim added() As Global.System.Data.DataRow = table.Select(Nothing, Nothing, Global.System.Data.DataViewRowState.Added)
            Dim modified() As Global.System.Data.DataRow = table.Select(Nothing, Nothing, Global.System.Data.DataViewRowState.ModifiedCurrent)
            Dim deleted() As Global.System.Data.DataRow = table.Select(Nothing, Nothing, Global.System.Data.DataViewRowState.Deleted)
            Dim result As Integer = 0
            If (Me.UpdateOrder = UpdateOrderOption.UpdateInsertDelete) Then
                result = Me.アレンジサークルリストTableAdapter.Update(modified) + Me.アレンジサークルリストTableAdapter.Update(added)
            Else
                result = Me.アレンジサークルリストTableAdapter.Update(added) + Me.アレンジサークルリストTableAdapter.Update(modified)
            End If
            Return result + Me.アレンジサークルリストTableAdapter.Update(deleted)
        End Function

        Public Enum UpdateOrderOption
            InsertUpdateDelete = 0
            UpdateInsertDelete = 1
        End Enum
    End Class
End Namespace
