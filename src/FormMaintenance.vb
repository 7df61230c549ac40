Imports System.IO

Public Class FormMaintenance

    ''' <summary>
    ''' Cancel only closes the form.
    ''' </summary>
    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click

        Me.Close()

    End Sub

    Private Sub FormMaintenance_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim ReadFromFileDESC As String = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData & "\CCfile.log"
        Dim ReadFileATX As String = System.Windows.Forms.Application.StartupPath & "\\Circle2.atx"
        ' Index 0 stays empty; the loop fills indexes 1 to 5, so index n holds the nth decrypted
        ' line of its file.
        Dim Ary(5) As String    'ファイルから読み出した値を入れる
        Dim Ary2(5) As String    'ファイルから読み出した値を入れる

        Dim sr As StreamReader
        Dim sr2 As StreamReader

        Dim qAtx As String                'ATXフアイルから読み込んだ行
        Dim qLog As String                'ログファイルから読み込んだ行

        Dim Key = "YOUR_ENCRYPTION_KEY"
        ' One Simple3Des instance decrypts both files, so their lines can be compared as plain
        ' text.
        Dim AA As New Simple3Des(Key)

        If English = True Then
            Me.Text = "Maintenance"
            Label1.Text = "Maintenance"
            btnNo.Text = "Cancel"
        End If

        ' Everything below runs only when the log file exists; otherwise the list box keeps its
        ' designer contents.
        If System.IO.File.Exists(ReadFromFileDESC) = True Then

            ListBox1.Items.Clear()

            ListBox1.Items.Add("-----------------------------------------")
            If English = True Then
                ListBox1.Items.Add("  Program renewal date  :   " & ProgDate.ToLongDateString)
            Else
                ListBox1.Items.Add("　　プログラム更新日　：　　" & ProgDate.ToLongDateString)
            End If

            ListBox1.Items.Add("-----------------------------------------")
            If English = True Then
                ListBox1.Items.Add("The use end date : " & RightCheck.MaxLimit.ToLongDateString)
            Else
                ListBox1.Items.Add("使用終了日 : " & RightCheck.MaxLimit.ToLongDateString)
            End If
            ListBox1.Items.Add("  ")

            Dim rw As Integer

            'ファイルポインタ設定
            sr = New StreamReader(ReadFileATX)
            sr2 = New StreamReader(ReadFromFileDESC)

            ' Both readers advance together, so Ary and Ary2 entries with the same index come from
            ' the same line number in each file.
            For rw = 1 To 5
                qAtx = sr.ReadLine
                qLog = sr2.ReadLine

                Ary(rw) = AA.DecryptData(qAtx)
                Ary2(rw) = AA.DecryptData(qLog)
            Next
            ' Closing both readers releases the file handles once all five lines are read.
            sr.Close()
            sr2.Close()

            If English = True Then
                ListBox1.Items.Add("Version             : " & Ary(2))               'バージョン
                ListBox1.Items.Add("Start day          : " & Ary(3))                'スタート
                ListBox1.Items.Add("Last Used day    : " & Ary(4))                  '最後の使用日
                ListBox1.Items.Add("Management day : " & Ary(5))              '管理日付
                ListBox1.Items.Add(" ------------------------------------ ")
                If Ary(2) <> Ary2(2) Then
                    ListBox1.Items.Add("Version             : " & Ary2(2))               'バージョン
                End If

                If Ary(3) <> Ary2(3) Then
                    ListBox1.Items.Add("Start day          : " & Ary2(3))                'スタート
                End If

                If Ary(4) <> Ary2(4) Then
                    ListBox1.Items.Add("Last Used day    : " & Ary2(4))                  '最後の使用日
                End If

                If Ary(5) <> Ary2(5) Then
                    ListBox1.Items.Add("Management day : " & Ary2(5))              '管理日付
                End If
            Else
                ' The Japanese branch uses the same indexes and comparisons as the English one;
                ' only the labels differ.
                ListBox1.Items.Add("バージョン　　　 : " & Ary(2))               'バージョン
                ListBox1.Items.Add("使用開始日　　: " & Ary(3))                'スタート
                ListBox1.Items.Add("最終起動日　　: " & Ary(4))                  '最後の使用日
                ListBox1.Items.Add("ソフト管理日　　: " & Ary(5))              '管理日付
                ListBox1.Items.Add(" ------------------------------------ ")
                If Ary(2) <> Ary2(2) Then
                    ListBox1.Items.Add("バージョン　　 　: " & Ary2(2))               'バージョン
                End If

                If Ary(3) <> Ary2(3) Then
                    ListBox1.Items.Add("使用開始日　　: " & Ary2(3))                'スタート
                End If

                If Ary(4) <> Ary2(4) Then
                    ListBox1.Items.Add("最終起動日　　: " & Ary2(4))                  '最後の使用日
                End If

                If Ary(5) <> Ary2(5) Then
                    ListBox1.Items.Add("ソフト管理日　　: " & Ary2(5))              '管理日付
                End If
            End If

        End If


    End Sub


End Class
