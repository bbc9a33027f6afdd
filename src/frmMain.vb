' Designer-side part of the main form: it declares the form's menu items, buttons, combo boxes,
' text boxes and label as WithEvents fields, plus a monitor flag, mouse points and column and row
' indexes. The constructor builds the controls, and Dispose frees the component container before
' the base form cleans up.
Imports System
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.Common
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is freed only on explicit disposal (disposing True), and skipped when
            ' none was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtメールNo As System.Windows.Forms.TextBox
    Friend WithEvents 定型文編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txt差出人番号 As System.Windows.Forms.TextBox
    Friend WithEvents cmb差出人 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbメール送信者 As System.Windows.Forms.ComboBox
    Friend WithEvents btnクリア As System.Windows.Forms.Button
    Friend WithEvents 認証コード設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn再表示 As System.Windows.Forms.Button
    Friend WithEvents プリンタ設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Public, so code outside the form can switch it; it starts off.
    ''' </summary>
    Public Mflg As Boolean = False              'プログラム使用モニタフラグ    オン(true)とオフ(false)
    Dim mouseDownPoint As Point = Point.Empty   'クリックされた時のマウスポイント
    Dim mouseUPPoint As Point = Point.Empty     'クリックされた時のマウスポイント

    Dim strNo As String
    Dim intX As Integer     '列番号
    Dim intY As Integer     '行番号

    Dim strTextBox As  String   '引用時のテキストボックス名称

    ''' <summary>
    ''' Every WithEvents control field is Nothing until InitializeComponent runs, so nothing may
    ''' touch them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
