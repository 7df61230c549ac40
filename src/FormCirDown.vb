' Declares the fields and lifetime members of a Windows Forms dialog: the control references, a
' set of working values kept per form instance, the constructor and the Dispose override. The
' controls are declared WithEvents, so methods elsewhere in this partial class can attach to their
' events with Handles clauses. The constructor must run InitializeComponent before any control
' field is used, because every control field starts as Nothing. Dispose releases the components
' container only on an explicit dispose, then always hands off to the base Form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCirDown
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents ties any Handles clause to whatever object this field currently holds, so
    ''' assigning a new control to the field moves the handlers onto the new object.
    ''' </summary>
    Friend WithEvents txtFile As TextBox
    Friend WithEvents txtDir As TextBox
    Friend WithEvents btnSelect As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents txtZrapid As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtFeed As TextBox
    Friend WithEvents txtDia As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents btnExe As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents BtnDisp As Button
    Friend WithEvents Panel9 As Panel
    Friend WithEvents RdoBtnNo As RadioButton
    Friend WithEvents RdoBtnYes As RadioButton
    Friend WithEvents Label10 As Label
    Friend WithEvents txtSpeed As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtD As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtZFeed As TextBox
    Friend WithEvents txtPitch As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents rbnG01 As RadioButton
    Friend WithEvents rbnG00 As RadioButton
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRr As TextBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents btnRead As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents rbnUnit1000 As RadioButton
    Friend WithEvents rbnUnit1 As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents rbnUnit100 As RadioButton
    Friend WithEvents btnInputZ As Button
    Friend WithEvents btnInputD As Button
    Friend WithEvents TextZ As TextBox
    Friend WithEvents TextD As TextBox
    Friend WithEvents txtFile2 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents btnKakunin As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Panel4 As Panel
    Friend WithEvents rbnNoNC As RadioButton
    Friend WithEvents rbnNC As RadioButton
    Friend WithEvents btnClear As Button
    Friend WithEvents TextH As TextBox
    Friend WithEvents btnInputH As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents rbnHerical As RadioButton
    Friend WithEvents rbnPitch As RadioButton
    Friend WithEvents Label11 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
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
    Friend WithEvents btnLowWrite As Button
    Friend WithEvents btnXmirr As Button
    Friend WithEvents btnYmirr As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents btnEditC2 As Button
    Friend WithEvents txtFile3 As TextBox
    Friend WithEvents txtUp3 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents btnKakunin2 As Button
    Friend WithEvents Panel6 As Panel
    ''' <summary>
    ''' Declaring the grid columns as named fields lets code reach a column by its field rather than
    ''' by index or by header string.
    ''' </summary>
    Friend WithEvents X As DataGridViewTextBoxColumn
    Friend WithEvents Y As DataGridViewTextBoxColumn
    Friend WithEvents Z As DataGridViewTextBoxColumn
    Friend WithEvents D As DataGridViewTextBoxColumn
    Friend WithEvents H As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These values are shared by every method of the form instance. Strings start as Nothing and
    ''' numbers start as 0 until some method assigns them. Num and Num2 are Integer while the other
    ''' numeric fields are Double, so fractional values assigned to Num or Num2 are rounded.
    ''' </summary>
    Dim FilePath As String, FilePath2 As String, FilePath3 As String, Num As Integer, Num2 As Integer, NumUp As Double, Xv As Double, Yv As Double, Zv As Double, Dv As Double, Hv As Double, Rv As Double '手入力
    ''' <summary>
    ''' Color is a structure, so these fields hold copies of colour values rather than references.
    ''' Later changes to a control's colours do not alter what is stored here. Both fields are
    ''' Color.Empty until they are assigned.
    ''' </summary>
    Dim OrgColorF As Color, OrgColorB As Color

    ''' <summary>
    ''' InitializeComponent creates and lays out the declared controls, so it must come first in the
    ''' constructor.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The finalizer path passes disposing as False, and managed objects must not be touched
        ' then. The Nothing check covers a form on which no container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether or not disposing is True, so the form's own window handle and
        ' child controls are still released.
        MyBase.Dispose(disposing)
    End Sub
End Class
