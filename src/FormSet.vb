Imports System.ComponentModel
''' <summary>
''' Settings dialog that copies shared values (editor path, rapid speed per axis, G00/G01 time
''' corrections and the X0Y0 flag) into its controls on Load and relabels them in English when
''' English is set. SET writes the five numbers and the flag back only when every numeric field
''' passes IsNumeric; otherwise it shows an error and leaves the form open. Cancel closes without
''' storing numbers, while the closing handler stores the editor path on any close.
''' </summary>
Public Class FormSet
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        ' Seeding the dialog with the current text makes it start at the existing editor; the text
        ' box changes only when the user confirms with OK.
        OpenFileDialog1.FileName = txtEditor.Text
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtEditor.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        ' Nothing is stored unless every number can be converted; the form then stays open.
        If Not IsNumeric(txtFastX.Text) Or Not IsNumeric(txtFastY.Text) Or Not IsNumeric(txtFastZ.Text) Or
            Not IsNumeric(txtG00.Text) Or Not IsNumeric(txtG01.Text) Then
            If English = True Then
                MsgBox("Rapid Move Speed or time revision is not a number.", , "Error!")
            Else
                MsgBox("早送り速度または補正時間が数値ではありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ' CInt rounds fractional input to the nearest even integer, so "2.5" stores 2 and "3.5"
        ' stores 4, while the time corrections keep their fractions through CDbl.
        FastX = CInt(txtFastX.Text)
        FastY = CInt(txtFastY.Text)
        FastZ = CInt(txtFastZ.Text)
        G00Hosei = CDbl(txtG00.Text)
        G01Hosei = CDbl(txtG01.Text)

        ' The flag is stored as 1 or 0, matching the Load check, where any value other than 1
        ' selects the "NO" button.
        If rbnX0Y0.Checked = True Then
            X0Y0 = 1
        Else
            X0Y0 = 0
        End If

        ' Closing here still runs FormSet_FormClosing, so the editor path is checked and saved
        ' after the numbers.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, including Cancel and the title-bar button, so the editor path is always
    ''' saved here rather than in btnEnd_Click. A path that is not an existing file warns and clears
    ''' UseEditor.
    ''' </summary>
    Private Sub FormSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If System.IO.File.Exists(txtEditor.Text) Then
            UseEditor = txtEditor.Text
        Else
            If English = True Then
                MsgBox("There is No Editor.", , "warning!")
            Else
                MsgBox("使用エディターが存在しません。", , "警告！")
            End If
            UseEditor = ""
        End If
    End Sub

    Private Sub FormSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtEditor.Text = UseEditor
        txtFastX.Text = CStr(FastX)
        txtFastY.Text = CStr(FastY)
        txtFastZ.Text = CStr(FastZ)
        txtG00.Text = G00Hosei.ToString()
        txtG01.Text = G01Hosei.ToString()

        ' Any value other than 1 selects "none".
        If X0Y0 = 1 Then
            rbnX0Y0.Checked = True
        Else
            rbnNoX0Y0.Checked = True
        End If

        ' Without English, the labels keep their designer text.
        If English Then
            Me.Text = "Parameter Set"
            Label1.Text = "Editor for Use:"
            Label3.Text = "Rapid Move Speed of NC Machine"

            Label4.Text = "X axis"
            Label5.Text = "Y axis"
            Label6.Text = "Z axis"

            Label10.Text = "G00 time revision"
            Label11.Text = "    G01 time revision"
            Label12.Text = "sec"
            Label13.Text = "sec"

            GroupNC.Text = "NC Format"
            rbnX0Y0.Text = "G00X0Y0"
            rbnNoX0Y0.Text = "NO"

            btnSelect.Text = "SELECT"
            btnEnd.Text = "SET"
            btnCancel.Text = "CANCEL"

        End If
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
