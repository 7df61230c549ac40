' Declares a Windows Forms dialog's controls and working state: text boxes, radio-button groups,
' buttons, a data grid, a picture box, and file and folder dialogs, plus file paths, counters,
' Double values and two saved colours. Because the class is Partial, these declarations merge with
' every other declaration of the same class into one form. The constructor builds the controls
' before anything else can use them, and Dispose releases the component container when the form is
' disposed explicitly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormCirDownC
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets any method of this class that has a Handles clause naming one of these
    ''' fields receive that control's events, and Friend also exposes the controls to other code in
    ''' the same assembly.
    ''' </summary>
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDir As System.Windows.Forms.TextBox
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtZrapid As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFeed As System.Windows.Forms.TextBox
    Friend WithEvents txtDia As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnExe As System.Windows.Forms.Button
    ''' <summary>
    ''' The folder and file dialogs are components rather than controls, so they are held as fields
    ''' like the controls but cannot be placed in the form's control collection.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnDisp As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents RdoBtnNo As System.Windows.Forms.RadioButton
    Friend WithEvents RdoBtnYes As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSpeed As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtD As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtZFeed As System.Windows.Forms.TextBox
    Friend WithEvents txtPitch As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbnG01 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnG00 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRr As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents rbnUnit1000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbnUnit1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbnUnit100 As System.Windows.Forms.RadioButton
    Friend WithEvents btnInputZ As System.Windows.Forms.Button
    Friend WithEvents btnInputD As System.Windows.Forms.Button
    Friend WithEvents TextZ As System.Windows.Forms.TextBox
    Friend WithEvents TextD As System.Windows.Forms.TextBox
    Friend WithEvents txtFile2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnKakunin As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents rbnNoNC As System.Windows.Forms.RadioButton
    Friend WithEvents rbnNC As System.Windows.Forms.RadioButton
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents TextH As System.Windows.Forms.TextBox
    Friend WithEvents btnInputH As System.Windows.Forms.Button
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rbnHerical As System.Windows.Forms.RadioButton
    Friend WithEvents rbnPitch As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim at class level declares Private fields, so these paths, counters and values are state
    ''' shared only among this class's own members, across all of its partial declarations.
    ''' </summary>
    Dim FilePath As String
    Dim FilePath2 As String
    Dim FilePath3 As String

    Dim Num As Integer
    Dim Num2 As Integer
    Dim NumUp As Double

    ''' <summary>
    ''' These Double fields start at 0 when the form is created, so any method that reads one before
    ''' it is assigned gets zero.
    ''' </summary>
    Dim Xv As Double
    Dim Yv As Double
    Dim Zv As Double
    Dim Dv As Double
    Dim Hv As Double
    Dim Rv As Double

    ''' <summary>
    ''' Color is a value type, so both fields hold Color.Empty until they are assigned.
    ''' </summary>
    Dim OrgColorF As Color
    Dim OrgColorB As Color

    ''' <summary>
    ''' InitializeComponent must run before any other member touches the WithEvents fields, because
    ''' until then they are Nothing and Handles clauses have nothing to attach to.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Resources owned by the container are released only on an explicit Dispose; during
        ' finalization disposing is False, so the container is left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs last, so the Form releases its own handle and child controls after
        ' the container is cleaned up, and it runs whether or not components was ever created.
        MyBase.Dispose(disposing)
    End Sub
End Class
