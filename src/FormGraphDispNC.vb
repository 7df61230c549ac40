''' <summary>
''' Shows the records in File30 and File40 under Curdr as drawings in a picture box, with optional
''' grid, center lines and axes, seen from plan, side or oblique views. Each view button fills ia
''' and angL, passes them to rot3dp and calls NCPlot(1), which recomputes area and scale before
''' drawing. Toggles, redraw and Paint call NCPlot(0), which keeps the current scale. NCPlot draws
''' on the shared grp: handlers set it from CreateGraphics and Paint sets it from its event, so the
''' next Paint draws the picture again. A left drag marks a box in screen coordinates, and MouseUp
''' resets xp, yp and Scal so the box fills the picture.
''' </summary>
Public Class FormGraphDispNC

    Dim icl As Boolean
    Dim ictr As Boolean
    Dim ixyz As Boolean
    ''' <summary>
    ''' Pairs with angL. Each view fills pairs from index 1 and puts a 0 in ia after the last pair
    ''' before calling rot3dp.
    ''' </summary>
    Dim ia(6) As Integer
    Dim angL(6) As Double
    ''' <summary>
    ''' Passed to carln: 1 for the XY and all oblique views, 2 for XZ, 3 for YZ.
    ''' </summary>
    Dim type As Integer
    Dim nxtPen As New Pen(Color.Silver, 1)
    Dim Pwidth As Integer          'Picture Boxの幅
    Dim Pheight As Integer         'Picture Boxの高さ
    Dim isDrag As Boolean = False
    ''' <summary>
    ''' The dashed frame last drawn, in screen coordinates; drawing it a second time erases it.
    ''' </summary>
    Dim theRectangle As New Rectangle(New Point(0, 0), New Size(0, 0))
    ''' <summary>
    ''' Screen coordinates of the drag. (0,0) in either point means no usable drag, and MouseUp
    ''' checks for that before zooming.
    ''' </summary>
    Dim startPoint As Point
    Dim endPoint As Point
    ''' <summary>
    ''' Drag corners turned into picture box client coordinates for the zoom.
    ''' </summary>
    Dim Pos1 As Point
    Dim Pos2 As Point
    Dim plotErr As Boolean         'the NC data could not be drawn and that has been shown

    Private Sub FormGraphDispNC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        icl = True
        ictr = True
        ixyz = True
        ToolBtnCarline.Checked = True
        ToolBtnCentLine.Checked = True
        ToolBtnAxis.Checked = True
        If DispNC1 = True Then ToolBNC1.Checked = True Else ToolBNC1.Checked = False
        If DispNC2 = True Then ToolBNC2.Checked = True Else ToolBNC2.Checked = False
        type = 1
        ia(1) = 0
        rot3dp(ia, angL)
        MaxMinArea(Area1)
        Pwidth = PictureBox1.Width
        Pheight = PictureBox1.Height
        ' Fits the scale to the picture size with the same 0.9 factor that NCPlot uses on a reset.
        setscale(Pwidth, Pheight, 0.9)
        If English = True Then
            Me.Text = "NC Display ( grid interval 20mm )"
            ToolDisplay.Text = "ReDraw"
            ToolBtnCarline.Text = " Grid "
            ToolBtnCentLine.Text = "Center Line"
            ToolBtnAxis.Text = "  Axis  "
            ToolBNC1.Text = "NC_Data1"
            ToolBNC2.Text = "NC_Data2"
            ToolEnd.Text = "Close"
        End If
    End Sub

    Private Sub ToolDisplay_click(sender As Object, e As EventArgs) Handles ToolDisplay.Click
        ' Drawing through CreateGraphics lasts only until the next Paint, and PictureBox1_Paint
        ' then draws it again.
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub

    ''' <summary>
    ''' Clears to black, then draws grid, center lines, axes and the two NC files, each only when
    ''' its toggle is on, so later layers cover earlier ones. reset = 1 recomputes area and scale
    ''' and so drops any zoom; 0 keeps Scal, xp and yp.
    ''' </summary>
    Private Sub NCPlot(ByVal reset As Integer)
        Try
            grp.Clear(Color.Black)
            Dim i, j As Integer
            If reset = 1 Then
                MaxMinArea(Area1)
                i = PictureBox1.Width
                j = PictureBox1.Height
                setscale(i, j, 0.9)
            End If
            ' Grid spacing in model units, matching the 20mm in the English title.
            Dim cl As Double = 20
            If icl = True Then
                ' nxtPen is shared and restyled for each layer, so each layer sets both its color
                ' and its width.
                nxtPen.Color = Color.MediumBlue
                nxtPen.Width = 1
                carln(type, cl, nxtPen)
            End If
            If ictr = True Then
                nxtPen.Color = Color.GreenYellow
                nxtPen.Width = 2
                cenln(nxtPen)
            End If
            If ixyz = True Then
                nxtPen.Color = Color.Red
                nxtPen.Width = 3
                zahyokei(nxtPen)
            End If
            If ToolBNC1.Checked = True Then
                ncplot30()
            End If
            If ToolBNC2.Checked = True Then
                ncplot40()
            End If
        Catch ex As Exception
            If Ssr IsNot Nothing Then Ssr.Close()
            ' Told once: closing the box repaints the picture, which would fail and tell it again.
            If Not plotErr Then plotErr = True : MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads File30 record by record and draws it with myPen in ColorNC1. The reader sits in the
    ''' shared Ssr so that NCPlot's Catch can close it when a record fails. Reading stops at end of
    ''' file or at code -9999.
    ''' </summary>
    Sub ncplot30()
        Dim aline As String
        Dim kod, i As Integer
        Dim word As String
        Dim fig(10) As Double
        Dim sta(3) As Double
        Ssr = New IO.StreamReader(Curdr & "\File30")
        myPen.Color = ColorNC1
        myPen.Width = 1
        myPenD.Color = Color.Yellow
        myPenD.Width = 1
        Do
            aline = Ssr.ReadLine
            If aline Is Nothing Then Exit Do
            ' Each record is a line with a code, then a line of numbers separated by single
            ' spaces. An empty field makes CDbl throw, and the Catch in NCPlot closes the file and
            ' shows it.
            kod = CInt(aline)
            If kod = -9999 Then Exit Do
            aline = Ssr.ReadLine
            ' Fields are stored from fig(1) on. A line with more than ten numbers indexes past
            ' fig, and the exception goes to NCPlot's Catch. Entries left in fig by an earlier,
            ' longer record stay as they were.
            Dim a() As String = aline.Split(" "c)
            i = 0
            For Each word In a
                i = i + 1
                fig(i) = CDbl(word)
            Next
            ' Codes 1011 and 1012 both go through movf2 into sta and differ only in drawing with
            ' GoLine or GoLineD. 1013 goes to pltArr and -9988 to dspArc; any other code is read
            ' and skipped.
            If kod = 1011 Or kod = 1012 Then
                movf2(3, fig, 4, sta, 1)
                If kod = 1011 Then
                    GoLine(fig, sta)
                Else
                    GoLineD(fig, sta)
                End If
            ElseIf kod = 1013 Then
                pltArr(fig)
            ElseIf kod = -9988 Then
                dspArc(fig)
            End If
        Loop Until aline Is Nothing
        Ssr.Close()
    End Sub
    ''' <summary>
    ''' Same record loop as ncplot30, for File40 drawn in ColorNC2.
    ''' </summary>
    Sub ncplot40()
        Dim aline As String
        Dim kod, i As Integer
        Dim word As String
        Dim fig(10) As Double
        Dim sta(3) As Double
        Ssr = New IO.StreamReader(Curdr & "\File40")
        myPen.Color = ColorNC2
        myPen.Width = 1
        myPenD.Color = Color.Yellow
        myPenD.Width = 1
        Do
            aline = Ssr.ReadLine
            If aline Is Nothing Then Exit Do
            kod = CInt(aline)
            If kod = -9999 Then Exit Do
            aline = Ssr.ReadLine
            Dim a() As String = aline.Split(" "c)
            i = 0
            For Each word In a
                i = i + 1
                fig(i) = CDbl(word)
            Next
            If kod = 1011 Or kod = 1012 Then
                movf2(3, fig, 4, sta, 1)
                If kod = 1011 Then
                    GoLine(fig, sta)
                Else
                    GoLineD(fig, sta)
                End If
            ElseIf kod = 1013 Then
                pltArr(fig)
            ElseIf kod = -9988 Then
                dspArc(fig)
            End If
        Loop Until aline Is Nothing
        Ssr.Close()
    End Sub

    ''' <summary>
    ''' Each view handler sets type and the ia/angL list, then redraws with NCPlot(1) so that area
    ''' and scale are recomputed for the new projection.
    ''' </summary>
    Private Sub ToolXY_Click(sender As Object, e As EventArgs) Handles ToolXY.Click
        type = 1
        ia(1) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)

    End Sub

    Private Sub ToolXZ_Click(sender As Object, e As EventArgs) Handles ToolXZ.Click
        type = 2
        ia(1) = 3
        angL(1) = -90
        ia(2) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub

    Private Sub ToolYZ_Click(sender As Object, e As EventArgs) Handles ToolYZ.Click
        type = 3
        ia(1) = 1
        angL(1) = -90
        ia(2) = 3
        angL(2) = -90
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)

    End Sub

    ''' <summary>
    ''' The oblique views differ only in the first angle (30, -30, -150 or 150) and the second angle
    ''' (-60, or -30 for the "a" variants).
    ''' </summary>
    Private Sub ToolView1_Click(sender As Object, e As EventArgs) Handles ToolView1.Click
        type = 1
        ia(1) = 1
        angL(1) = 30
        ia(2) = 3
        angL(2) = -60
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub
    Private Sub ToolView1a_Click(sender As Object, e As EventArgs) Handles ToolView1a.Click
        type = 1
        ia(1) = 1
        angL(1) = 30
        ia(2) = 3
        angL(2) = -30
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub

    Private Sub ToolView2_Click(sender As Object, e As EventArgs) Handles ToolView2.Click
        type = 1
        ia(1) = 1
        angL(1) = -30
        ia(2) = 3
        angL(2) = -60
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub

    Private Sub ToolView3_Click(sender As Object, e As EventArgs) Handles ToolView3.Click
        type = 1
        ia(1) = 1
        angL(1) = -150
        ia(2) = 3
        angL(2) = -60
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub
    Private Sub ToolView3a_Click(sender As Object, e As EventArgs) Handles ToolView3a.Click
        type = 1
        ia(1) = 1
        angL(1) = -150
        ia(2) = 3
        angL(2) = -30
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub

    Private Sub ToolView4_Click(sender As Object, e As EventArgs) Handles ToolView4.Click
        type = 1
        ia(1) = 1
        angL(1) = 150
        ia(2) = 3
        angL(2) = -60
        ia(3) = 0
        rot3dp(ia, angL)
        grp = PictureBox1.CreateGraphics()
        NCPlot(1)
    End Sub


    Private Sub ToolBtnCarline_Click(sender As Object, e As EventArgs) Handles ToolBtnCarline.Click
        ' The flag mirrors the button's Checked state, and NCPlot reads it only through icl.
        If ToolBtnCarline.Checked = True Then icl = True Else icl = False
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub

    Private Sub ToolBtnCentLine_Click(sender As Object, e As EventArgs) Handles ToolBtnCentLine.Click
        If ToolBtnCentLine.Checked = True Then ictr = True Else ictr = False
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub

    Private Sub ToolBtnAxis_Click(sender As Object, e As EventArgs) Handles ToolBtnAxis.Click
        If ToolBtnAxis.Checked = True Then ixyz = True Else ixyz = False
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        ' Paint draws on its own Graphics, so the picture comes back after being covered or
        ' resized, with the scale kept.
        grp = e.Graphics
        NCPlot(0)
    End Sub

    Private Sub ToolEnd_Click(sender As Object, e As EventArgs) Handles ToolEnd.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' NCPlot reads ToolBNC1.Checked directly, so a redraw is all this needs.
    ''' </summary>
    Private Sub ToolBNC1_Click(sender As Object, e As EventArgs) Handles ToolBNC1.Click
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Only the left button starts the frame, but startPoint is recorded for any button.
        If e.Button = MouseButtons.Left Then
            isDrag = True
        End If
        Dim myControl As Control = CType(sender, Control)
        startPoint = myControl.PointToScreen(New Point(e.X, e.Y))
        ' The end of an earlier drag that did not zoom is forgotten.
        endPoint = New Point(0, 0)
    End Sub

    Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
        If isDrag = True Then
            ' DrawReversibleFrame inverts the screen, so drawing the previous rectangle again
            ' erases it before the new one is drawn. A drag left or up gives a negative width or
            ' height.
            ControlPaint.DrawReversibleFrame(theRectangle, Me.BackColor, FrameStyle.Dashed)
            Dim myControl As Control = CType(sender, Control)
            endPoint = myControl.PointToScreen(New Point(e.X, e.Y))
            Dim width As Integer = endPoint.X - startPoint.X
            Dim heigh As Integer = endPoint.Y - startPoint.Y
            theRectangle = New Rectangle(startPoint.X, startPoint.Y, width, heigh)
            ControlPaint.DrawReversibleFrame(theRectangle, Me.BackColor, FrameStyle.Dashed)
        End If
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        Try
            isDrag = False
            ' Erases the last frame drawn during the drag.
            ControlPaint.DrawReversibleFrame(theRectangle, Me.BackColor, FrameStyle.Dashed)
            For i As Integer = 0 To Me.Controls.Count - 1
                Dim rect As Rectangle = Me.Controls(i).RectangleToScreen(Me.Controls(i).ClientRectangle)
                If rect.IntersectsWith(theRectangle) Then
                    Me.Controls(i).BackColor = Color.BurlyWood
                End If
            Next
            theRectangle = New Rectangle(0, 0, 0, 0)
            ' A start of (0,0) means no press was recorded since the last zoom. An end of (0,0)
            ' means the mouse did not move during the drag.
            If startPoint.X = 0 And startPoint.Y = 0 Then Exit Sub
            If endPoint.X = 0 And endPoint.Y = 0 Then Exit Sub
            ' Boxes under 10 pixels in either direction count as clicks and leave the view
            ' unchanged.
            If Math.Abs(startPoint.X - endPoint.X) < 10 Or Math.Abs(startPoint.Y - endPoint.Y) < 10 Then Exit Sub
            Pos1 = PictureBox1.PointToClient(startPoint)
            Pos2 = PictureBox1.PointToClient(endPoint)
            If Math.Abs(Pos1.X - Pos2.X) < 10 Or Math.Abs(Pos1.Y - Pos2.Y) < 10 Then Exit Sub
            Pwidth = PictureBox1.Width
            Pheight = PictureBox1.Height
            Dim cx As Integer = CInt(Pwidth / 2)
            Dim cy As Integer = CInt(Pheight / 2)
            ' d is the larger of the box's width and height fractions, so the whole box fits after
            ' zooming. Example: a 200 by 100 box in an 800 by 600 picture gives dx = 0.25 and dy ≈
            ' 0.167, so d = 0.25 and Scal grows four times.
            Dim dx As Double = Math.Abs(CDbl(Pos2.X - Pos1.X) / Pwidth)
            Dim dy As Double = Math.Abs(CDbl(Pos2.Y - Pos1.Y) / Pheight)
            Dim d As Double
            If dx > dy Then d = dx Else d = dy
            ' Model coordinates of the box center under the old xp, yp and Scal. Screen y grows
            ' downward, so model y is yp minus the pixel row.
            Dim xp0 As Double = (CInt((Pos1.X + Pos2.X) / 2) - xp) / Scal
            Dim yp0 As Integer = CInt((Pos1.Y + Pos2.Y) / 2)
            Dim yp0a As Double = (yp - yp0) / Scal
            Scal = Scal / d
            ' Places that model point at the picture center (cx, cy) under the new Scal.
            xp = cx - xp0 * Scal
            yp = cy + yp0a * Scal
            grp = PictureBox1.CreateGraphics()
            ' NCPlot(0) keeps the new scale; a later view button drops it through NCPlot(1).
            NCPlot(0)
            ' These points are cleared after a zoom is done. After an early exit above, MouseDown
            ' clears the end point.
            startPoint = New Point(0, 0)
            endPoint = New Point(0, 0)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ToolBNC2_Click(sender As Object, e As EventArgs) Handles ToolBNC2.Click
        grp = PictureBox1.CreateGraphics()
        NCPlot(0)
    End Sub
End Class
