''' <summary>
''' Draws a 3D plot into PictureBox1: an optional grid, center line and axes drawn by carln, cenln
''' and zahyokei, then the records read from File10 in Curdr. View buttons fill the ia/angL
''' sequence, call rot3dp and redraw with reset 1, which recomputes area and scale and drops any
''' zoom. Toggle buttons set the icl/ictr/ixyz/icir flags and redraw with reset 0, keeping the zoom.
''' Every redraw goes through CirclePlot on the shared grp, which each handler first sets to the
''' Paint event's Graphics or a new one from CreateGraphics. A left-button drag draws a screen frame
''' and, on release, changes Scal, xp and yp so the boxed area fills the picture.
''' </summary>
Public Class FormGraphCircle
    ''' <summary>
    ''' Display flags mirroring the four toggle buttons; icir also decides whether records numbered
    ''' 1014 are drawn.
    ''' </summary>
    Dim icl, ictr, ixyz, icir As Boolean
    ''' <summary>
    ''' Paired entries from index 1: ia(k) is an axis code and angL(k) its angle; each view handler
    ''' writes 0 into ia after the last entry it uses, and angL values past that are left as they
    ''' were.
    ''' </summary>
    Dim ia(6) As Integer
    Dim angL(6) As Double
    ''' <summary>
    ''' Plane code 1, 2 or 3 passed to carln; the oblique views keep 1.
    ''' </summary>
    Dim type As Integer
    ''' <summary>
    ''' One pen shared by the guide drawings, recolored and resized before each of them.
    ''' </summary>
    Dim nxtPen As New Pen(Color.Silver, 1)
    Dim Pwidth, Pheight As Integer
    Private isDrag As Boolean = False     '現在ドラッグ中かどうか
    ''' <summary>
    ''' Held in screen coordinates, because ControlPaint.DrawReversibleFrame works on the screen.
    ''' </summary>
    Private theRectangle As New Rectangle(New Point(0, 0), New Size(0, 0))    '   be drawn Rectangle object 
    Private startPoint As Point  ' be drawn Rectangle first point
    Private endPoint As Point    ' be drawn Rectangle end point 
    Dim Pos1, Pos2 As System.Drawing.Point
    Dim plotErr As Boolean       ' the plot file could not be drawn and that has been shown

    Private Sub FormGraphCircle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        icl = True
        ictr = True
        ixyz = True
        icir = True

        ToolBtnCarline.Checked = True         'カーライン
        ToolBtnCentLine.Checked = True                'センターライン
        ToolBtnAxis.Checked = True                   '座標系
        ToolBtnCir.Checked = True                  '円の描画

        ' Same setup as the XY button, without a redraw; the first Paint event draws.
        type = 1                        ' XY plane
        ia(1) = 0                       '視点ベクトル
        rot3dp(ia, angL)                '座標系計算
        MaxMinArea(Area1)               'カーライン領域

        Pwidth = PictureBox1.Width
        Pheight = PictureBox1.Height
        setscale(Pwidth, Pheight, 0.9)
        If English Then
            Text = "Circle Sycle Draw ( grid interval 50mm )"
            ToolDisplay.Text = "ReDraw"
            ToolBtnCarline.Text = " Grid "
            ToolBtnCentLine.Text = "Center Line"
            ToolBtnAxis.Text = "  Axis  "
            ToolBtnCir.Text = "Circle"
            ToolEnd.Text = "Close"
        End If


    End Sub

    Private Sub ToolDisplay_click(sender As Object, e As EventArgs) Handles ToolDisplay.Click
        grp = PictureBox1.CreateGraphics()
        CirclePlot(0)
    End Sub
    ''' <summary>
    ''' Order matters: the clear comes first and the file records come last, so they lie over the
    ''' grid, center line and axes.
    ''' </summary>
    Private Sub CirclePlot(reset As Integer)
        Try
            grp.Clear(Color.Black)
            ' Only 1 rebuilds the area and scale from the current picture size; 0 keeps whatever
            ' zoom the drag set.
            If reset = 1 Then
                MaxMinArea(Area1)           'カーライン領域
                Pwidth = PictureBox1.Width
                Pheight = PictureBox1.Height
                setscale(Pwidth, Pheight, 0.9)
            End If
            Dim pitch As Double = 10.0
            'カーライン
            If icl Then
                nxtPen.Color = Color.MediumBlue
                nxtPen.Width = 1
                carln(type, pitch, nxtPen)
            End If
            'センターライン
            If ictr Then
                nxtPen.Color = Color.GreenYellow
                nxtPen.Width = 2
                cenln(nxtPen)
            End If
            '座標系
            If ixyz Then
                nxtPen.Color = Color.Red
                nxtPen.Width = 3
                zahyokei(nxtPen)
            End If

            ncplot20()

        Catch ex As Exception
            ' Ssr is a form-level reader, so a read error inside ncplot20 still gets its file
            ' closed here.
            If Ssr IsNot Nothing Then Ssr.Close()
            ' Told once: closing the box repaints the picture, which would fail and tell it again.
            If Not plotErr Then plotErr = True : MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Reads records in pairs: a line holding the record number, then a line of numbers separated
    ''' by single spaces that fill P from index 1. A doubled space gives an empty field that CDbl
    ''' rejects, and more than 10 numbers overrun P. Either error reaches the Catch in CirclePlot,
    ''' which closes the file.
    ''' </summary>
    Private Sub ncplot20()
        Dim rdline As String           'line data from file #10x
        Dim num As Integer                   'line or Arc No
        Dim K As Integer
        Dim ncdt As String
        ' Filled from index 1, so index 0 stays unused.
        Dim P(10) As Double    'wark array
        Dim P2(3) As Double    'LINE start end data  
        '    &&&&&  Default   &&&&
        Ssr = New IO.StreamReader(Curdr & "\File10")       'Open Sequetial file
        myPen.Color = Color.Cyan
        myPen.Width = 1
        myPenD.Color = Color.Yellow
        myPenD.Width = 1
        Do                                              'ファイルからの出力
            rdline = Ssr.ReadLine()
            ' End of file stops the loop just as the -9999 record number does.
            If rdline Is Nothing Then Exit Do
            num = CInt(rdline)                      'line No.
            If num = -9999 Then
                Exit Do
            End If
            ' If the file ends after a record number, this gives Nothing and Split throws, which
            ' lands in CirclePlot's Catch.
            rdline = Ssr.ReadLine()
            Dim st() As String = rdline.Split(" ")
            ' P is not cleared between records: the line "3.5 0 12" sets P(1)=3.5, P(2)=0,
            ' P(3)=12, while P(4) onward keep the previous record's values.
            K = 0
            For Each ncdt In st                    'Get Line point data
                K = K + 1
                P(K) = CDbl(ncdt)
            Next
            ' Both line kinds build P2 with movf2 first; only the drawing call differs.
            If num = 1011 Or num = 1012 Then                        'MOVE LINE GO LINE 
                movf2(3, P, 4, P2, 1)        'Call make Matlix (3dimention 4x4)()
                If num = 1011 Then
                    GoLine(P, P2)                   'just draw line
                Else
                    GoLineD(P, P2)              'draw line for drilling
                End If
            ElseIf num = 1013 Then
                pltArr(P)
            ElseIf num = 1014 And icir Then
                myPenD.Color = Color.Yellow
                dspCir(P)
            ElseIf num = 1015 Then
                ' myPenC is set to magenta only for this draw and put back to yellow afterwards.
                myPenC.Color = Color.Magenta
                dspCir(P)
                myPenC.Color = Color.Yellow
            ElseIf num = -9988 Then
                ' Record numbers not matched here are read and ignored.
                dspArc(P)
            End If
        Loop While rdline IsNot Nothing
        Ssr.Close()
    End Sub
    Private Sub ToolXY_Click(sender As Object, e As EventArgs) Handles ToolXY.Click
        ' ia(1) = 0 leaves no angle entry before the terminator.
        type = 1                        ' XY plane
        ia(1) = 0                       '視点ベクトル
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolXZ_Click(sender As Object, e As EventArgs) Handles ToolXZ.Click
        ' One rotation of -90 about axis code 3, then the terminator in ia(2).
        type = 2                       'XZ plane
        ia(1) = 3                       '視点ベクトル
        angL(1) = -90.0
        ia(2) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolYZ_Click(sender As Object, e As EventArgs) Handles ToolYZ.Click
        ' Two rotations of -90, about axis code 1 and then axis code 3.
        type = 3                        'YZ plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = -90.0
        ia(2) = 3
        angL(2) = -90.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolView1_Click(sender As Object, e As EventArgs) Handles ToolView1.Click
        ' The oblique views all rotate about axis code 1 and then axis code 3; they differ only in
        ' the angle pair, here 30 and -60.
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = 30.0
        ia(2) = 3
        angL(2) = -60.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolView1a_Click(sender As Object, e As EventArgs) Handles ToolView1a.Click
        ' Same first angle as View1 but -30 for the second.
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = 30.0
        ia(2) = 3
        angL(2) = -30.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolView2_Click(sender As Object, e As EventArgs) Handles ToolView2.Click
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = -30.0
        ia(2) = 3
        angL(2) = -60.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolView3_Click(sender As Object, e As EventArgs) Handles ToolView3.Click
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = -150.0
        ia(2) = 3
        angL(2) = -60.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub
    Private Sub ToolView3a_Click(sender As Object, e As EventArgs) Handles ToolView3a.Click
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = -150.0
        ia(2) = 3
        angL(2) = -30.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolView4_Click(sender As Object, e As EventArgs) Handles ToolView4.Click
        type = 1                        ' XY plane
        ia(1) = 1                       '視点ベクトル
        angL(1) = 150.0
        ia(2) = 3
        angL(2) = -60.0
        ia(3) = 0
        rot3dp(ia, angL)                '座標系計算
        grp = PictureBox1.CreateGraphics()
        CirclePlot(1)
    End Sub

    Private Sub ToolBtnCarline_Click(sender As Object, e As EventArgs) Handles ToolBtnCarline.Click
        ' The flag copies the button's Checked state, and the redraw keeps the current zoom.
        If ToolBtnCarline.Checked Then
            icl = True
        Else
            icl = False
        End If
        grp = PictureBox1.CreateGraphics()
        CirclePlot(0)
    End Sub

    Private Sub ToolBtnCentLine_Click(sender As Object, e As EventArgs) Handles ToolBtnCentLine.Click
        If ToolBtnCentLine.Checked Then
            ictr = True
        Else
            ictr = False
        End If
        grp = PictureBox1.CreateGraphics()
        CirclePlot(0)
    End Sub

    Private Sub ToolBtnAxis_Click(sender As Object, e As EventArgs) Handles ToolBtnAxis.Click
        If ToolBtnAxis.Checked Then
            ixyz = True
        Else
            ixyz = False
        End If
        grp = PictureBox1.CreateGraphics()
        CirclePlot(0)
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' e.Graphics is valid only during this event, which is why the other handlers make their
        ' own Graphics.
        grp = e.Graphics
        CirclePlot(0)
    End Sub

    Private Sub ToolEnd_Click(sender As Object, e As EventArgs) Handles ToolEnd.Click
        Me.Close()
    End Sub

    Private Sub ToolBtnCir_Click(sender As Object, e As EventArgs) Handles ToolBtnCir.Click
        If ToolBtnCir.Checked Then
            icir = True
        Else
            icir = False
        End If
        grp = PictureBox1.CreateGraphics()
        CirclePlot(0)
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Only the left button starts a frame, but the start point below is recorded for any
        ' button.
        If e.Button = MouseButtons.Left Then
            '左ボタンが押されていた時
            '拡大表示画面の取得
            isDrag = True
        End If
        Dim p1 As Control = CType(sender, Control)
        ' Converted to screen coordinates to match the reversible frame.
        startPoint = p1.PointToScreen(New Point(e.X, e.Y))
        ' The end of an earlier drag that did not zoom is forgotten.
        endPoint = New Point(0, 0)
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If isDrag Then
            ' Frameを消す
            ControlPaint.DrawReversibleFrame(Me.theRectangle, Me.BackColor, FrameStyle.Dashed)
            Me.endPoint = CType(sender, Control).PointToScreen(New Point(e.X, e.Y))
            ' Negative when dragging left or up.
            Dim rectWidth = Me.endPoint.X - Me.startPoint.X
            Dim rectHeight = Me.endPoint.Y - Me.startPoint.Y
            '新しい四角を作成する
            Me.theRectangle = New Rectangle(Me.startPoint.X, Me.startPoint.Y, rectWidth, rectHeight)
            '新しい四角を描く
            ControlPaint.DrawReversibleFrame(Me.theRectangle, Me.BackColor, FrameStyle.Dashed)
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        Try
            isDrag = False
            Dim i As Integer
            ' Frameを消す
            ControlPaint.DrawReversibleFrame(Me.theRectangle, Me.BackColor, FrameStyle.Dashed)
            'Frame内にあるコントロールの色を変える
            For i = 0 To Me.Controls.Count - 1
                ' Each control on the form whose screen area meets the frame gets a BurlyWood back
                ' color.
                Dim cRect As Rectangle = Me.Controls(i).RectangleToScreen(Me.Controls(i).ClientRectangle)
                If cRect.IntersectsWith(Me.theRectangle) Then
                    Me.Controls(i).BackColor = Color.BurlyWood
                End If
            Next
            Me.theRectangle = New Rectangle(0, 0, 0, 0)

            ' A (0, 0) start or end means no drag was recorded, so there is nothing to zoom.
            If startPoint.X = 0 And startPoint.Y = 0 Then Exit Sub

            If endPoint.X = 0 And endPoint.Y = 0 Then Exit Sub

            ' Boxes under 10 pixels in either direction are treated as clicks.
            If Math.Abs(startPoint.X - endPoint.X) < 10 Or Math.Abs(startPoint.Y - endPoint.Y) < 10 Then
                Exit Sub
            End If
            Pos1 = PictureBox1.PointToClient(startPoint)
            Pos2 = PictureBox1.PointToClient(endPoint)


            ' The same test again in picture coordinates.
            If Math.Abs(Pos1.X - Pos2.X) < 10 Or Math.Abs(Pos1.Y - Pos2.Y) < 10 Then
                Exit Sub
            End If
            Pwidth = PictureBox1.Width
            Pheight = PictureBox1.Height
            Dim Pcenx As Integer = Pwidth / 2
            Dim PcenY As Integer = Pheight / 2
            ' A box may be dragged in any direction, so the fractions are taken as sizes.
            Dim ox = Math.Abs(Pos2.X - Pos1.X) / Pwidth
            Dim oy = Math.Abs(Pos2.Y - Pos1.Y) / Pheight
            Dim oxy As Double
            If ox > oy Then
                oxy = ox
            Else
                oxy = oy
            End If
            ' Turns the box center into model units by inverting pixel = xp + x * Scal, and y by
            ' pixel = yp - y * Scal; with Scal 2, xp 400 and a center at pixel 500, xmid = 50.
            Dim xmid As Double = (CInt((Pos1.X + Pos2.X) / 2) - xp) / Scal
            Dim ymid2 As Integer = CInt((Pos1.Y + Pos2.Y) / 2)
            Dim ymid As Double = (yp - ymid2) / Scal
            Scal = Scal / oxy
            ' Moves the origin so the box center lands in the middle: with the new Scal 8 and
            ' Pcenx 400, xp = 400 - 50 * 8 = 0, and 0 + 50 * 8 puts that point at pixel 400.
            xp = Pcenx - xmid * Scal
            yp = PcenY + ymid * Scal
            grp = PictureBox1.CreateGraphics()
            CirclePlot(0)
            ' Reset to (0, 0) so a later click without a drag cannot zoom again; MouseDown also
            ' clears the end point when a drag ended without a zoom.
            startPoint = New Point(0, 0)
            endPoint = New Point(0, 0)

        Catch ex As Exception
            ' Shown on every failed release; there is no once-only flag as in CirclePlot.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
