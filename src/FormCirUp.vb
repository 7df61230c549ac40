' Designer-side part of a form that declares its controls and keeps the selected file paths,
' current row numbers, current row values and starting colors for the rest of the class to use.
' The constructor builds the controls, and Dispose releases them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FormCirUp
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls are declared WithEvents so that handlers can attach to their events with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents txtZFchange As TextBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents btnZadd As Button
    Friend WithEvents TxtZadd As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents btnInsert As Button
    Friend WithEvents btnEditC As Button
    Friend WithEvents btnEditF As Button
    Friend WithEvents BtnTimeA As Button
    Friend WithEvents btnWrite As Button
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Panel8 As Panel
    Friend WithEvents BtnSet As Button
    Friend WithEvents RbnDeepNo As RadioButton
    Friend WithEvents RbnDeepYes As RadioButton
    Friend WithEvents Label26 As Label
    Friend WithEvents btnYmirr As Button
    Friend WithEvents btnXmirr As Button
    Friend WithEvents Label27 As Label
    Friend WithEvents txtUp3 As TextBox
    Friend WithEvents btnEditC2 As Button
    Friend WithEvents txtFile3 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents btnKakunin2 As Button
    Friend WithEvents X As DataGridViewTextBoxColumn
    Friend WithEvents Y As DataGridViewTextBoxColumn
    Friend WithEvents Z As DataGridViewTextBoxColumn
    Friend WithEvents D As DataGridViewTextBoxColumn
    Friend WithEvents H As DataGridViewTextBoxColumn

    '選択されたファイル
    Private FilePath As String
    Private FilePath2 As String
    Private FilePath3 As String
    '現在のデータ　 行番号
    Private Num As Integer
    Private Num2 As Integer
    Private NumUp As Double
    '現在のデータ 各値
    Private Xv As Double
    Private Yv As Double
    Private Zv As Double
    Private Dv As Double
    Private Hv As Double
    Private Rv As Double
    '初期カラー
    Private OrgColorF As System.Drawing.Color
    Private OrgColorB As System.Drawing.Color

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because each one stays
    ''' Nothing until it is created there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is only disposed on an explicit dispose and only if it exists,
        ' since it can be Nothing when no component was added to it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's Dispose is called on every path, including finalization, so the form's
        ' own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

End Class
