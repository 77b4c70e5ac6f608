' Partial Windows Forms class that declares the form's designer-created controls and a set of
' public and private state fields, several of which take their starting values from My.Settings.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses on these menu items, buttons, dialogs and grid columns bind
    ''' to their events.
    ''' </summary>
    Friend WithEvents 赤ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 黄ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 緑ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents その他の色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents new_record As System.Windows.Forms.ToolStripButton
    Friend WithEvents sort As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents csv出力ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewLinkColumn5 As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' These four flags start False on each new form instance.
    ''' </summary>
    Public circle_log_loaded As Boolean = False
    Public genre_log_loaded As Boolean = False
    Public all_search_log_loaded As Boolean = False
    Public memo_log_loaded As Boolean = False
    ''' <summary>
    ''' Field initializers run when the form is constructed, before the constructor body, so these
    ''' values are read from My.Settings once per instance and later changes to the settings are not
    ''' picked up by these fields.
    ''' </summary>
    Public last_circle As String = My.Settings.circle__search_log
    Public last_genre As String = My.Settings.genre__search_log
    Public last_all_search As String = My.Settings.all_search__search_log
    Public last_memo As String = My.Settings.memo__search_log
    Public list_max As Integer = My.Settings.search_log
    Public Open_browser As String = My.Settings.Open_URL
    ''' <summary>
    ''' These private strings have no initializer, so they are Nothing until assigned.
    ''' </summary>
    Private circle_esc As String
    Private genre_esc As String
    Private ruby_esc As String
    Private memo_esc As String
    Private term_esc As String
    Private cd_esc As String
    ''' <summary>
    ''' Dim at class level makes this field Private.
    ''' </summary>
    Dim extraction As Boolean = False
    ''' <summary>
    ''' These six strings start as Nothing.
    ''' </summary>
    Public term1 As String
    Public term2 As String
    Public term3 As String
    Public term4 As String
    Public term5 As String
    Public term6 As String
    ''' <summary>
    ''' Starts at -1, while mode_dl starts at 0.
    ''' </summary>
    Public new_row_ct As Integer = -1
    Public mode_dl As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run here so the declared controls exist before any code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs; a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
