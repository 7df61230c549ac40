''' <summary>
''' Shows the machining time and path length that GetNcTime has just left in DispModule. The caller
''' sets LblFile.Text to the file name before ShowDialog.
''' </summary>
Public Class FormNcTime

    Private Sub FormNcTime_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If English Then
            Me.Text = "Machining Time"
            Label1.Text = "File Name :"
            ' Times are rounded to one decimal in the current culture, so 12.345 seconds shows as
            ' "12.3 sec", with the rapid and cutting parts on their own lines under the total.
            LblTime.Text = "Machining Time : " & Format(NcTime, "0.0") & " sec" & vbCrLf &
                "  Rapid (G00) : " & Format(NcTime0, "0.0") & " sec" & vbCrLf &
                "  Cutting (G01-G03) : " & Format(NcTime1, "0.0") & " sec"
            ' Lengths keep three decimals, so 5.25 shows as "5.250 mm".
            LblLeng.Text = "Total Length : " & Format(NcLeng, "0.000") & " mm" & vbCrLf &
                "  Rapid (G00) : " & Format(NcLeng0, "0.000") & " mm" & vbCrLf &
                "  Cutting (G01-G03) : " & Format(NcLeng1, "0.000") & " mm"
            btnClose.Text = "Close"
        Else
            ' The Japanese branch rebuilds only the two value labels; the title, Label1 and
            ' btnClose keep their designer text.
            LblTime.Text = "加工時間 ： " & Format(NcTime, "0.0") & " 秒" & vbCrLf &
                "  早送り（Ｇ００） ： " & Format(NcTime0, "0.0") & " 秒" & vbCrLf &
                "  切削送り（Ｇ０１～Ｇ０３） ： " & Format(NcTime1, "0.0") & " 秒"
            LblLeng.Text = "総移動距離 ： " & Format(NcLeng, "0.000") & " mm" & vbCrLf &
                "  早送り（Ｇ００） ： " & Format(NcLeng0, "0.000") & " mm" & vbCrLf &
                "  切削送り（Ｇ０１～Ｇ０３） ： " & Format(NcLeng1, "0.000") & " mm"
        End If
    End Sub

    ''' <summary>
    ''' Closing ends the ShowDialog call in BtnTimeA_Click.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
