' Main launcher form for the circle cutting cycle tools. On load it allows only one running copy
' by taking a named mutex, reads Language.ini and Parameter.ini from the startup folder into
' shared variables, then applies captions for the chosen language. Most buttons open a modal tool
' dialog only after RightCheck.CheckRight() approves. On closing, the parameters are written back
' to Parameter.ini in the same line order that load reads them, and the mutex is closed.
Imports System.IO

Public Class FormMain
    ''' <summary>
    ''' Created in FormMain_Load and closed in FormMain_FormClosing, so it lives as long as the form
    ''' does.
    ''' </summary>
    Dim objMutex As System.Threading.Mutex

    Private Sub btnEnd_Click(sender As System.Object, e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
        System.Windows.Forms.Application.Exit()
    End Sub


    ''' <summary>
    ''' The seven values go one per line in exactly the order FormMain_Load reads them back, so
    ''' adding or reordering a setting means changing both methods together. Curdr must already hold
    ''' the startup path set in FormMain_Load.
    ''' </summary>
    Private Sub FormMain_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '終了時においてParameter.iniに過去の実行状態を保存する。

        Dim sw As StreamWriter = New StreamWriter(Curdr & "\Parameter.ini")

        sw.WriteLine(UseEditor)       ' NCデータを表示する際に使用するエディタ名称
        sw.WriteLine(FastX)           ' エディタにてX軸を拡張表示する比率
        sw.WriteLine(FastY)           ' エディタにてY軸を拡張表示する比率
        sw.WriteLine(FastZ)           ' エディタにてZ軸を拡張表示する比率
        sw.WriteLine(G00Hosei)        ' G00時間補正
        sw.WriteLine(G01Hosei)        ' G01時間補正
        sw.WriteLine(X0Y0)            ' X0-Y0を中心・左下隅（0・1）
        sw.Close()

        ' Closes the mutex handle opened in FormMain_Load.
        objMutex.Close()

    End Sub


    Private Sub FormMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        '既にアプリケーションが起動されているかを調べる
        objMutex = New System.Threading.Mutex(False, "Circle")
        ' WaitOne with a zero timeout returns at once. True means this process now owns the
        ' "Circle" mutex. False means another process holds it, so a copy of the program is
        ' already running.
        If objMutex.WaitOne(0, False) = False Then
            '起動済みの場合
            If English Then
                MessageBox.Show("Already Program has started!")
            Else
                MessageBox.Show("すでにアプリケーションが起動しています。")
            End If
            Me.Close()
        End If
        Try
            'Parameter.ini　取得処理
            Curdr = System.Windows.Forms.Application.StartupPath
            'Language.ini　取得
            Dim strEng As String = ""
            Dim strBtn As String = ""
            ' If Language.ini is missing, English and LangButton keep their current values and
            ' btnEnglish keeps its designer visibility.
            If System.IO.File.Exists(Curdr & "\Language.ini") = True Then
                Dim sr As StreamReader = New StreamReader(Curdr & "\Language.ini")
                strEng = sr.ReadLine       ' English ?
                strBtn = sr.ReadLine       ' Use button ?
                sr.Close()
                ' Only a first line equal to "ENGLISH" selects English. Any other text, an empty
                ' line, or a missing line (ReadLine returns Nothing) selects Japanese.
                If strEng = "ENGLISH" Then
                    English = True
                Else
                    English = False
                End If
                ' Only the exact text "OFF" hides the language button, so a file with a single
                ' line still shows it.
                If strBtn = "OFF" Then
                    LangButton = False
                Else
                    LangButton = True
                End If

                '言語ボタン表示処理
                If LangButton Then
                    btnEnglish.Visible = True
                    ' The button caption names the language a click switches to. For example, it
                    ' shows "Japanese" while the form is in English.
                    If English Then
                        btnEnglish.Text = "Japanese"
                    Else
                        btnEnglish.Text = "English"
                    End If
                Else
                    btnEnglish.Visible = False
                End If

            End If

            'Parameter.ini  取得処理
            If System.IO.File.Exists(Curdr & "\Parameter.ini") = True Then
                Dim sr2 As StreamReader = New StreamReader(Curdr & "\Parameter.ini")
                ' The lines are read in the order FormMain_FormClosing writes them. In a shorter
                ' file, ReadLine returns Nothing for each missing trailing line.
                UseEditor = sr2.ReadLine       ' NCデータを表示する際に使用するエディタ名称
                FastX = sr2.ReadLine           ' エディタにてX軸を拡張表示する比率
                FastY = sr2.ReadLine           ' エディタにてY軸を拡張表示する比率
                FastZ = sr2.ReadLine           ' エディタにてZ軸を拡張表示する比率
                G00Hosei = sr2.ReadLine        ' G00時間補正
                G01Hosei = sr2.ReadLine        ' G01時間補正
                X0Y0 = sr2.ReadLine            ' X0-Y0を中心・左下隅　（0・1）
                sr2.Close()
            End If

            '言語により表示変更
            Call Hyoji()

        Catch ex As Exception
            ' Any exception while reading either file lands here, skipping the remaining reads and
            ' the Hyoji call, so the captions stay as designed.
            MsgBox(Curdr & "\Language.iniまたは、Parameter.iniファイルが読めません。" & vbCrLf & ex.Message)
        End Try

    End Sub

    Private Sub btnMaintenance_Click(sender As System.Object, e As System.EventArgs) Handles btnMainte.Click
        'メンテナンスボタン

        Dim f As New FormMaintenance
        f.ShowDialog()

    End Sub

    Private Sub btnExe_Click(sender As System.Object, e As System.EventArgs) Handles btnExe.Click
        ' 円切削サイクルボタン
        Dim f As New FormCircle
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If
    End Sub


    Private Sub btnExeSita_Click(sender As System.Object, e As System.EventArgs) Handles btnExeSita.Click
        '円切削サイクル●ダウンＺ
        Dim f As New FormCirDown
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If
    End Sub

    Private Sub btnExeUe_Click(sender As System.Object, e As System.EventArgs) Handles btnExeUe.Click
        '円切削サイクル●アップＺ
        Dim f As New FormCirUp
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If
    End Sub

    Private Sub btnExePos_Click(sender As System.Object, e As System.EventArgs) Handles btnExePos.Click
        ' 位置決め
        Dim f As New FormLocate
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If
    End Sub

    Private Sub btnDispNC_Click(sender As System.Object, e As System.EventArgs) Handles btnDispNC.Click
        ' ＮＣデータ表示
        Dim f As New FormNCdisp
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Flips English, relabels this button with the other language, then reapplies every caption
    ''' through Hyoji.
    ''' </summary>
    Private Sub btnEnglish_Click(sender As System.Object, e As System.EventArgs) Handles btnEnglish.Click
        ' 使用言語を切り替える

        If English Then
            English = False
            btnEnglish.Text = "English"
        Else
            English = True
            btnEnglish.Text = "Japanese"
        End If
        Call Hyoji()
    End Sub

    ''' <summary>
    ''' Sets every caption from the English flag. Panel2 is shown only in Japanese mode and Panel4
    ''' only in English mode.
    ''' </summary>
    Private Sub Hyoji()
        ' 言語を切り替える

        If English Then
            'Ｅnglishモードの時
            Me.Text = "Circle Cut Cycle"
            Label1.Text = "Circle Cut Cycle"
            Label2.Text = "( Herical Cut )"
            Label3.Text = "New Information"
            Panel2.Visible = False
            Panel4.Visible = True
            btnMainte.Text = "Maintenance"
            btnSet.Text = "Parameter"
            Label4.Text = "Offset (G41)"
            Label5.Text = "Tool Center"
            btnExe.Text = "Fixed Cycle"
            btnExeSita.Text = "Herical Z is Up"
            btnExeUe.Text = "Herical Z is Down"
            btnExeC.Text = "Fixed Cycle"
            btnExeSitaC.Text = "Herical Z is Up"
            btnExePos.Text = "Positioning"
            btnEnd.Text = "END"
            btnDispNC.Text = "Display NC data (Multi)"
        Else
            'Japanenseモードの時
            Me.Text = "円切削サイクル"
            Label1.Text = "円切削サイクル"
            Label2.Text = "（　ヘリカル切削　）"
            Label3.Text = " 　　　最新情報"
            Panel2.Visible = True
            Panel4.Visible = False
            btnMainte.Text = "メンテナンス"
            btnSet.Text = "設定"
            Label4.Text = "オフセット（Ｇ４１）"
            Label5.Text = "工具中心"
            btnExe.Text = "円固定 サイクル"
            btnExeSita.Text = "ヘリカル　Ｚ上面"
            btnExeUe.Text = "ヘリカル　Ｚ下面"
            btnExeC.Text = "円固定 サイクル"
            btnExeSitaC.Text = "ヘリカル　Ｚ上面"
            btnExePos.Text = "位置決め"
            btnDispNC.Text = "ＮＣ作図（重ね書き）"
            btnEnd.Text = "終了"
        End If

    End Sub

    ''' <summary>
    ''' FormWeb is opened with Show, not ShowDialog, so this form stays usable while it is open.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' リンク
        Dim f As New FormWeb
        f.Show()
    End Sub

    ''' <summary>
    ''' The parameter dialog, like maintenance, opens without a rights check.
    ''' </summary>
    Private Sub btnSet_Click(sender As System.Object, e As EventArgs) Handles btnSet.Click
        Dim f As New FormSet
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same rights-checked pattern as btnExe_Click, opening FormCircleC instead.
    ''' </summary>
    Private Sub btnExeC_Click(sender As Object, e As EventArgs) Handles btnExeC.Click
        Dim f As New FormCircleC
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Same rights-checked pattern as btnExeSita_Click, opening FormCirDownC instead.
    ''' </summary>
    Private Sub btnExeSitaC_Click(sender As Object, e As EventArgs) Handles btnExeSitaC.Click

        '円切削サイクル●ダウンＺ
        Dim f As New FormCirDownC
        '　操作権判定
        If RightCheck.CheckRight() Then
            f.ShowDialog()
        End If

    End Sub
End Class
