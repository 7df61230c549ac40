Public Class StartTests
    ''' <summary>
    ''' FormMain reads Language.ini and Parameter.ini from the start folder, switches
    ''' the language, and saves Parameter.ini on close in the order it reads it.
    ''' </summary>
    <Fact>
    Public Sub FormMain_LoadsSwitchesAndSaves()
        Boxes.Start()
        File.WriteAllLines(Curdr & "\Language.ini", {"ENGLISH", "ON"})
        File.WriteAllLines(Curdr & "\Parameter.ini", {"/usr/bin/touch", "8000", "7000", "3000", "0.5", "0.25", "1"})
        Dim f As New FormMain
        Boxes.Show(f)
        Assert.True(English)
        Assert.True(f.btnEnglish.Visible)
        Assert.Equal("Herical Z is Down", f.btnExeUe.Text)
        Dim c As New FormCirUp
        Boxes.Show(c)
        Assert.Equal("Cut Deep Z is Down  ( Offset G41 )", c.Text)
        c.Close()
        Assert.Equal(7000, FastY)
        Assert.Equal(0.25, G01Hosei)
        f.btnEnglish.PerformClick()
        Assert.False(English)
        Assert.Equal("ヘリカル　Ｚ下面", f.btnExeUe.Text)
        FastZ = 2500
        ' A second copy, while another holds the "Circle" mutex, is refused.
        Dim other As New Threading.Thread(Sub()
                                              Dim g As New FormMain
                                              Boxes.Run(Sub() g.Show())
                                          End Sub)
        other.Start()
        other.Join()
        Assert.Contains(": すでにアプリケーションが起動しています。", Boxes.Shown)
        f.Close()
        Assert.Equal({"/usr/bin/touch", "8000", "7000", "2500", "0.5", "0.25", "1"}, File.ReadAllLines(Curdr & "\Parameter.ini"))
    End Sub

    ''' <summary>
    ''' The first check writes both management files, and today the check refuses with its
    ''' message, as every machining button of FormMain does.
    ''' </summary>
    <Fact>
    Public Sub CheckRight_WritesFilesAndRefuses()
        Boxes.Start()
        Dim log = FileIO.SpecialDirectories.AllUsersApplicationData & "\CCfile.log"
        File.Delete(Curdr & "\Circle2.atx")
        File.Delete(log)
        Dim ok As Boolean = True
        Boxes.Run(Sub() ok = RightCheck.CheckRight())
        Assert.False(ok)
        Assert.True(File.Exists(Curdr & "\Circle2.atx"))
        Assert.True(File.Exists(log))
        Assert.Contains("Circle: ソフトの有効期限を過ぎました。", Boxes.Shown)

        Dim m As New FormMain
        Boxes.Show(m)
        Boxes.Run(Sub() m.btnExeUe.PerformClick())
        Assert.Equal(2, Boxes.Shown.Where(Function(s) s.Contains("有効期限")).Count())
        Assert.DoesNotContain("FormCirUp", Boxes.Shown)
        m.Close()

        ' Maintenance lists the dates and the management files' contents.
        Dim mt As New FormMaintenance
        Boxes.Show(mt)
        Assert.Contains("使用終了日 : " & RightCheck.MaxLimit.ToLongDateString, mt.ListBox1.Items.Cast(Of String)())
        Assert.Contains("バージョン　　　 : Ver2", mt.ListBox1.Items.Cast(Of String)())
        mt.Close()
    End Sub

    ''' <summary>
    ''' FormSet shows the parameters and SET stores them.
    ''' </summary>
    <Fact>
    Public Sub FormSet_StoresParameters()
        Boxes.Start()
        UseEditor = "/usr/bin/touch"
        Dim f As New FormSet
        Boxes.Show(f)
        Assert.Equal("6000", f.txtFastX.Text)
        f.txtFastX.Text = "9000"
        f.txtG00.Text = "1.5"
        f.rbnX0Y0.Checked = True
        ' A later field that is not a number stores nothing, and the window stays open.
        f.txtG01.Text = "x"
        Boxes.Run(Sub() f.btnEnd.PerformClick())
        Assert.Equal({"エラー！: 早送り速度または補正時間が数値ではありません。"}, Boxes.Shown)
        Assert.Equal(6000, FastX)
        Assert.True(f.Visible)
        f.txtG01.Text = "0"
        Boxes.Run(Sub() f.btnEnd.PerformClick())
        Assert.Equal(9000, FastX)
        Assert.Equal(1.5, G00Hosei)
        Assert.Equal(1, X0Y0)
        Assert.Equal("/usr/bin/touch", UseEditor)
    End Sub

    ''' <summary>
    ''' The link opens FormWeb on the link's address.
    ''' </summary>
    <Fact>
    Public Sub Link_OpensFormWeb()
        Boxes.Start()
        Dim m As New FormMain
        Boxes.Show(m)
        Dim click = GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        click.Invoke(m.LinkLabel1, {New LinkLabelLinkClickedEventArgs(m.LinkLabel1.Links(0))})
        Dim w = Application.OpenForms.OfType(Of FormWeb)().Single()
        Assert.Equal("最新情報", w.Text)
        w.Close()
        m.Close()
    End Sub
End Class
