''' <summary>
''' Dialog for the deep cut cycle settings: on load it copies the shared flags, depth per pass, Z
''' return point and stored insert lines into its controls, and END writes them back only when both
''' number fields are numeric. CANCEL closes without touching the shared values.
''' </summary>
Public Class FormDeepSet
    Private Sub btnEnd_Click(sender As Object, e As EventArgs) Handles btnEnd.Click
        ' Nothing is stored unless both numbers can be converted.
        If Not IsNumeric(TxtDepthPich.Text) Or Not IsNumeric(TxtZUp.Text) Then
            If English Then
                MsgBox("Depth at 1 time or Z up point is not a number.", , "Error!")
            Else
                MsgBox("一回当たり切削深さまたは戻り点が数値ではありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ' Radio choices are stored as 1 or 0, the same values the load handler tests.
        If RbnZ.Checked Then ZUpFlag = 1 Else ZUpFlag = 0
        If RbnDwellYes.Checked Then DwellFlag = 1 Else DwellFlag = 0
        DepthPich = CDbl(TxtDepthPich.Text)
        Zup = CDbl(TxtZUp.Text)
        ' Empty lines are skipped, so "A", "", "B" stores two entries. Storage starts at index 1
        ' to match the load loop.
        Dim a() As String = Split(TextBox1.Text, vbCrLf)
        ListCount = 0
        For Each str As String In a
            ncLen = str.Length
            If ncLen > 0 Then
                ListCount += 1
                DwellStr(ListCount) = str
            End If
        Next
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        'It is done without doing anything
        Me.Close()
    End Sub

    Private Sub FormDeepSet_Load(sender As Object, e As EventArgs) Handles Me.Load
        If ZUpFlag = 1 Then
            RbnZ.Checked = True
        Else
            RbnRapidZ.Checked = True
        End If
        If DwellFlag = 1 Then
            RbnDwellYes.Checked = True
        Else
            RbnDwellNo.Checked = True
        End If
        TxtDepthPich.Text = CStr(DepthPich)
        TxtZUp.Text = CStr(Zup)
        TextBox1.Text = ""
        ' Each line gets a trailing CrLf. The empty string this leaves after Split is dropped when
        ' saving.
        For i As Integer = 1 To ListCount
            TextBox1.Text = TextBox1.Text & DwellStr(i) & vbCrLf
        Next
        If English Then
            Me.Text = "Cut Deep Cycle Set"
            Label1.Text = "Cut Deep Cycle Set"
            Label2.Text = "Depth at 1 time"
            Label4.Text = "Z up point"
            RbnRapidZ.Text = "Rapid Z height"
            RbnZ.Text = "From Cut start point"
            Label5.Text = "mm Up"
            Label6.Text = "Insert lines"
            RbnDwellNo.Text = "No"
            RbnDwellYes.Text = "Yes"
            btnEnd.Text = "END"
            btnCancel.Text = "CANCEL"
        End If
    End Sub
End Class
