' Turns NC part programs into geometry: it parses blocks of G-code words into shared arrays,
' estimates machining time and path length, writes plot records (with optional tool-radius offset)
' to a text stream, and projects 3-D points through a rotation and a scale onto a Graphics surface
' to draw grids, axes, arcs and circles. Everything passes through module-level state. Tka62 fills
' igx and out from one line, and ncLen must hold that line's length first. tk300 consumes igx and
' out together with the previous element in LL1/AA1/OL1/OA1 and the Z levels oz, az and bz, and
' the caller must then copy out into Pmd. For drawing, rot3dp builds vm and bxy is the shift
' applied before rotation; MaxMinArea and setscale must fix Scal, xp and yp before any
' GoLine-based routine runs.
Option Explicit On 
Imports System.IO

Module DispModule
    ''' <summary>
    ''' Surface every drawing routine renders to; if it is not assigned, their calls fail inside the
    ''' Try blocks and the error is shown in a message box.
    ''' </summary>
    Public grp As Drawing.Graphics
    ''' <summary>
    ''' Screen mapping set by setscale: a rotated point (x, y) lands at pixel (xp + x·Scal, yp −
    ''' y·Scal), so screen y grows downward.
    ''' </summary>
    Public Scal As Double, xp As Double, yp As Double
    ''' <summary>
    ''' Shared reader for the program being scanned and shared writer for plot records; ncplot and
    ''' its writers use whichever Ssw is open.
    ''' </summary>
    Public Ssr As StreamReader, Ssw As StreamWriter
    ''' <summary>
    ''' This is the pen GoLine draws with. carln, carln2, cenln and zahyokei replace it and leave it
    ''' replaced.
    ''' </summary>
    Public myPen As New Pen(Color.White, 1)
    ''' <summary>
    ''' Pen for GoLineD, which switches it to dashes on every call.
    ''' </summary>
    Public myPenD As New Pen(Color.BlueViolet, 2)
    ''' <summary>
    ''' Pen dspCir switches to while it draws a circle.
    ''' </summary>
    Public myPenC As New Pen(Color.Yellow, 1)
    ''' <summary>
    ''' Holds the pen dspCir displaces; after the first circle it refers to that same pen object
    ''' rather than to a separate white pen.
    ''' </summary>
    Public myPenBack As New Pen(Color.White, 1)
    ''' <summary>
    ''' Length of the line being parsed. mdfy, xyzijr and Tka62 stop at it instead of at the
    ''' string's own length, so it must be set before Tka62 is called.
    ''' </summary>
    Public ncLen As Integer
    ''' <summary>
    ''' Extent accumulator: PlotWrite, PlotWriteL, PlotWriteL2, arplt and ncplot's full-circle
    ''' branch widen it with every record they write.
    ''' </summary>
    Public Area1 As New Area
    ''' <summary>
    ''' All arrays are used from index 1. hpp is the reference point for grids and axes. xyz holds
    ''' the area box as three minimums then three maximums, bxy is subtracted before rotation, and
    ''' vm is the 3×3 rotation stored row by row. xy holds projected min x, min y, max x, max y,
    ''' width and height.
    ''' </summary>
    Public hpp(3), xyz(9), bxy(3), vm(9), xy(6) As Double
    ''' <summary>
    ''' Block state filled by Tka62: 1 motion, 2 plane (17–19), 3 compensation (40–42), 4
    ''' absolute/incremental (90/91), 5 set by G92, 6–7 up to two other G codes, 8 M, 9 F, 10 D, 11
    ''' H, 12 S, 13 T, 14 R given, 15 a G word seen, 17 a coordinate seen, 18 an in-plane axis seen.
    ''' Slots 1–4 carry over between blocks and the rest are reset for each block.
    ''' </summary>
    Public igx(18) As Integer
    ''' <summary>
    ''' out holds one block's values: 1–3 the end X, Y, Z (already absolute), 4–6 I, J, K, 7 R, and
    ''' 8 a tally of U, V and W words. Pmd is the position before the block; callers copy out into
    ''' it after using a move.
    ''' </summary>
    Public out(8), Pmd(3) As Double
    ''' <summary>
    ''' LL1/AA1 are the previous element as programmed and LL2/AA2 the current one; OL/OA are the
    ''' same elements after tool-radius offset. tk300 builds the current element from the previous
    ''' one's end and then copies current into previous. itype says whether the previous element was
    ''' a line (1) or an arc (2).
    ''' </summary>
    Public LL1 As New Line, AA1 As New Arc
    Public LL2 As New Line, AA2 As New Arc
    Public OL1 As New Line, OA1 As New Arc
    Public OL2 As New Line, OA2 As New Arc
    ''' <summary>
    ''' Z heights for plot records, shifted by tk300 on each block: oz is where the previous element
    ''' started, az where it ended (the current element's start), and bz the current element's end.
    ''' </summary>
    Public az As Double, bz As Double, oz As Double

    ''' <summary>
    ''' iofc is the compensation state: 0 off, 1 just switched on (the next move is the approach), 2
    ''' active. iofs holds 41 or 42 as the offset side while compensation is on.
    ''' </summary>
    Public iofc As Integer, iofs As Integer, itype As Integer
    ''' <summary>
    ''' Rapid rates per axis; the time estimators divide them by 60 into FastXs, FastYs and FastZs,
    ''' the same conversion they apply to the F word.
    ''' </summary>
    Public FastX As Integer, FastY As Integer, FastZ As Integer
    Public FastXs As Double, FastYs As Double, FastZs As Double
    ''' <summary>
    ''' Fixed amounts added to the time of every rapid move (G00Hosei) or every feed or arc move
    ''' (G01Hosei).
    ''' </summary>
    Public G00Hosei As Double, G01Hosei As Double
    ''' <summary>
    ''' Totals from GetNcTime and its variants: the unsuffixed value is the whole, suffix 0 covers
    ''' rapid moves and suffix 1 covers feed and arc moves.
    ''' </summary>
    Public NcTime As Double, NcTime1 As Double, NcTime0 As Double
    Public NcLeng As Double, NcLeng1 As Double, NcLeng0 As Double
    ''' <summary>
    ''' Scale for numbers written without a decimal point: with 0.001, X1500 reads as 1.5 while
    ''' X1500. stays 1500.
    ''' </summary>
    Public NcTani As Double = 0.001
    ''' <summary>
    ''' Offsets not above this count as zero: offent2 copies the programmed element instead of
    ''' offsetting it, and tk300 skips corner joining.
    ''' </summary>
    Public dec As Double = 0.1
    ''' <summary>
    ''' Allowed sag, in pixels, between an arc and the chords that dspArc and dspCir draw in its
    ''' place.
    ''' </summary>
    Public tolx As Double = 0.1

    ''' <summary>
    ''' Builds vm as the product of up to six elementary rotations. ia(i) picks the plane (1 turns
    ''' in X–Y, 2 in X–Z, 3 in Y–Z) and ang(i) gives the angle in degrees. Processing stops at the
    ''' first ia value outside 1..3, so a 0 ends the list early.
    ''' </summary>
    Public Sub rot3dp(ByVal ia() As Integer, ByVal ang() As Double)
        Dim i As Integer, j As Integer, k As Integer
        Dim ans As Double
        Dim v(9), w(9), st(27) As Double

        ' vm starts as the identity, so a list whose first entry is invalid leaves points
        ' unrotated apart from the bxy shift.
        For i = 1 To 9
            vm(i) = 0
        Next

        vm(1) = 1
        vm(5) = 1
        vm(9) = 1
        ' st keeps one 3×3 block per axis (entries 1–9, 10–18, 19–27). Only the cosine, sine and
        ' unit entries of each block are ever written, so the zeros laid down here stay valid
        ' across iterations.
        For i = 1 To 27
            st(i) = 0
        Next

        For i = 1 To 6
            If ia(i) < 1 Or ia(i) > 3 Then
                Exit For
            End If
            ans = ang(i) * Math.PI / 180
            If ia(i) = 1 Then
                st(1) = Math.Cos(ans)
                st(2) = -Math.Sin(ans)
                st(4) = Math.Sin(ans)
                st(5) = Math.Cos(ans)
                st(9) = 1
            ElseIf ia(i) = 2 Then
                st(10) = Math.Cos(ans)
                st(12) = -Math.Sin(ans)
                st(14) = 1
                st(16) = Math.Sin(ans)
                st(18) = Math.Cos(ans)
            Else
                st(19) = 1
                st(23) = Math.Cos(ans)
                st(24) = -Math.Sin(ans)
                st(26) = Math.Sin(ans)
                st(27) = Math.Cos(ans)
            End If
            ' Copy the chosen axis block into v, row by row.
            k = 1
            For j = ia(i) * 9 - 8 To ia(i) * 9
                v(k) = st(j)
                k = k + 1
            Next
            ' w = v · vm, so each new rotation is applied after those already accumulated and
            ' ia(1) acts first on a point. Example: ia = {1, 2} gives vm = R2 · R1.
            For j = 1 To 7 Step 3
                For k = 1 To 3
                    w(j + k - 1) = v(j) * vm(k) + v(j + 1) * vm(k + 3) + v(j + 2) * vm(k + 6)
                Next
            Next
            ' w is needed because vm is still being read while the product is formed.
            For j = 1 To 9
                vm(j) = w(j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Moves a point into view coordinates in place: it subtracts bxy, then multiplies by vm. The
    ''' argument array itself is overwritten, which is why the drawing routines rotate a copy.
    ''' </summary>
    Public Sub gorot(ByRef axyz() As Double) '---------- goroshiki
        Dim j As Integer, k As Integer
        Dim v(3), w(3) As Double
        For j = 1 To 3
            v(j) = axyz(j) - bxy(j)
        Next

        ' Each pass dots one row of vm (entries j..j+2) with the shifted point; w keeps v intact
        ' until all three rows are done.
        k = 1
        For j = 1 To 7 Step 3
            w(k) = vm(j) * v(1) + vm(j + 1) * v(2) + vm(j + 2) * v(3)
            k = k + 1
        Next

        For j = 1 To 3
            axyz(j) = w(j)
        Next
    End Sub

    ''' <summary>
    ''' Same transform as gorot, applied to three separate variables passed by reference.
    ''' </summary>
    Public Sub gorot2(ByRef axyz1 As Double, ByRef axyz2 As Double, ByRef axyz3 As Double) '----- goroshiki
        Dim j As Integer, k As Integer
        Dim v(3), w(3) As Double
        v(1) = axyz1 - bxy(1)
        v(2) = axyz2 - bxy(2)
        v(3) = axyz3 - bxy(3)

        k = 1
        For j = 1 To 7 Step 3
            w(k) = vm(j) * v(1) + vm(j + 1) * v(2) + vm(j + 2) * v(3)
            k = k + 1
        Next
        axyz1 = w(1)
        axyz2 = w(2)
        axyz3 = w(3)

    End Sub

    ''' <summary>
    ''' Widens the projected bounds in xy to include the rotated point a (only its X and Y count)
    ''' and refreshes the width xy(5) and height xy(6).
    ''' </summary>
    Public Sub MaxMn2(ByVal a() As Double)
        If a(1) < xy(1) Then xy(1) = a(1)
        If a(1) > xy(3) Then xy(3) = a(1)
        If a(2) < xy(2) Then xy(2) = a(2)
        If a(2) > xy(4) Then xy(4) = a(2)
        xy(5) = xy(3) - xy(1)
        xy(6) = xy(4) - xy(2)
    End Sub

    ''' <summary>
    ''' Finds the screen-plane extent of an Area. It loads the area's box into the shared xyz, which
    ''' carln, carln2 and cenln later read. It then rotates each of the eight corners formed from
    ''' xyz(1)/xyz(4), xyz(2)/xyz(5) and xyz(3)/xyz(6) and folds them into xy. Rotation can turn any
    ''' corner outward, so all eight are needed.
    ''' </summary>
    Public Sub MaxMinArea(ByVal ax As Area)
        Dim v(3) As Double

        ' Start from an inverted box so that the first corner sets both bounds.
        xy(1) = 10000
        xy(2) = 10000
        xy(3) = -10000
        xy(4) = -10000
        xy(5) = 0
        xy(6) = 0

        ax.GetAll(xyz)
        v(1) = xyz(1)
        v(2) = xyz(2)
        v(3) = xyz(3)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(1)
        v(2) = xyz(2)
        v(3) = xyz(6)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(1)
        v(2) = xyz(5)
        v(3) = xyz(6)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(1)
        v(2) = xyz(5)
        v(3) = xyz(3)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(4)
        v(2) = xyz(2)
        v(3) = xyz(6)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(4)
        v(2) = xyz(2)
        v(3) = xyz(3)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(4)
        v(2) = xyz(5)
        v(3) = xyz(3)
        gorot(v)
        MaxMn2(v)

        v(1) = xyz(4)
        v(2) = xyz(5)
        v(3) = xyz(6)
        gorot(v)
        MaxMn2(v)

    End Sub

    ''' <summary>
    ''' Chooses the scale and offset that fit the projected bounds into a Pwidth × Pheight surface,
    ''' using the fraction sclp of it, and centres them. The smaller of the two axis scales wins, so
    ''' both axes fit. Example: 800 × 600, sclp 0.9 and extents 200 × 100 give scalx 3.6 and scaly
    ''' 5.4, so Scal = 3.6. A zero extent makes that axis's ratio infinite, so the other axis
    ''' decides.
    ''' </summary>
    Public Sub setscale(ByVal Pwidth As Integer, ByVal Pheight As Integer, ByVal sclp As Double)
        Dim scalx As Double, scaly As Double
        Dim cx As Integer = CInt(Pwidth / 2)
        Dim cy As Integer = CInt(Pheight / 2)
        scalx = Pwidth * sclp / xy(5)
        scaly = Pheight * sclp / xy(6)
        If scalx < scaly Then
            Scal = scalx
        Else
            Scal = scaly
        End If
        ' Centre of the bounds. xp puts it at cx; yp adds because GoLine subtracts y·Scal.
        ' Example: x −100..100, y 0..100, Scal 3.6 and centre (400, 300) give xp = 400 and yp =
        ' 480, and y = 50 then maps to 480 − 180 = 300.
        Dim av As Double = (xy(1) + xy(3)) / 2
        Dim bv As Double = (xy(2) + xy(4)) / 2
        xp = cx - av * Scal
        yp = cy + bv * Scal

    End Sub

    ''' <summary>
    ''' Draws the 3-D segment P1–P2 with the current myPen after rotating and scaling copies of its
    ''' ends, so P1 and P2 are left unchanged. A segment whose ends round to the same pixel is
    ''' skipped. A failure, such as a missing surface or a pixel beyond Integer range, is shown in a
    ''' message box and drawing continues.
    ''' </summary>
    Public Sub GoLine(ByVal P1() As Double, ByVal P2() As Double)
        Dim i1 As Integer, j1 As Integer, i2 As Integer, j2 As Integer, i As Integer
        Dim Pa(3), Pb(3) As Double
        Try
            For i = 1 To 3
                Pa(i) = P1(i)
                Pb(i) = P2(i)
            Next
            gorot(Pa)
            gorot(Pb)
            ' World-to-pixel mapping set by setscale; y is subtracted because screen rows grow
            ' downward.
            i1 = CInt(xp + Pa(1) * Scal)
            j1 = CInt(yp - Pa(2) * Scal)
            i2 = CInt(xp + Pb(1) * Scal)
            j2 = CInt(yp - Pb(2) * Scal)
            If i1 <> i2 Or j1 <> j2 Then
                grp.DrawLine(myPen, i1, j1, i2, j2)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' GoLine drawn with myPenD, which is switched to dashes before each segment.
    ''' </summary>
    Public Sub GoLineD(ByVal P1() As Double, ByVal P2() As Double)
        Dim i1 As Integer, j1 As Integer, i2 As Integer, j2 As Integer, i As Integer
        Dim Pa(3), Pb(3) As Double

        Try
            For i = 1 To 3
                Pa(i) = P1(i)
                Pb(i) = P2(i)
            Next
            gorot(Pa)
            gorot(Pb)
            i1 = CInt(xp + Pa(1) * Scal)
            j1 = CInt(yp - Pa(2) * Scal)
            i2 = CInt(xp + Pb(1) * Scal)
            j2 = CInt(yp - Pb(2) * Scal)
            If i1 <> i2 Or j1 <> j2 Then
                myPenD.DashStyle = Drawing2D.DashStyle.Dash
                grp.DrawLine(myPenD, i1, j1, i2, j2)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws between two plane points at their own heights z1 and z2 by building 3-D arrays for
    ''' GoLine.
    ''' </summary>
    Public Sub GoLinP(ByVal P1 As Pnt, ByVal z1 As Double, ByVal P2 As Pnt, ByVal z2 As Double)
        Dim pt1(3), pt2(3) As Double
        pt1(1) = P1.X : pt1(2) = P1.Y : pt1(3) = z1
        pt2(1) = P2.X : pt2(2) = P2.Y : pt2(3) = z2
        GoLine(pt1, pt2)
    End Sub

    ''' <summary>
    ''' Draws a Line whose start is raised to z1 and whose end is raised to z2.
    ''' </summary>
    Public Sub GoLinL(ByVal L1 As Line, ByVal z1 As Double, ByVal z2 As Double)
        Dim pt1(3), pt2(3) As Double
        pt1(1) = L1.SP.X : pt1(2) = L1.SP.Y : pt1(3) = z1
        pt2(1) = L1.EP.X : pt2(2) = L1.EP.Y : pt2(3) = z2
        GoLine(pt1, pt2)
    End Sub

    ''' <summary>
    ''' Dashed counterpart of GoLinL.
    ''' </summary>
    Public Sub GoLinLD(ByVal L1 As Line, ByVal z1 As Double, ByVal z2 As Double)
        Dim pt1(3), pt2(3) As Double
        pt1(1) = L1.SP.X : pt1(2) = L1.SP.Y : pt1(3) = z1
        pt2(1) = L1.EP.X : pt2(2) = L1.EP.Y : pt2(3) = z2
        GoLineD(pt1, pt2)
    End Sub

    ''' <summary>
    ''' Fills a disc centred on the circle's centre at height Hight. R is used as the disc's
    ''' diameter in pixels and is not multiplied by Scal, so the disc keeps its size at any zoom.
    ''' Example: R = 16 gives a 16-pixel disc whose box starts 8 pixels left of and above the
    ''' centre.
    ''' </summary>
    Public Sub FilCircl(ByVal MyBrush As Brush, ByVal CirC As Circle, ByVal Hight As Double)
        Dim i As Integer, j As Integer, i2 As Integer, j2 As Integer
        Dim Pa(3) As Double
        Try
            Pa(1) = CirC.Cpt.X
            Pa(2) = CirC.Cpt.Y
            Pa(3) = Hight
            i2 = CInt(CirC.R)
            j2 = CInt(i2 / 2)
            gorot(Pa)
            i = CInt(xp + Pa(1) * Scal)
            j = CInt(yp - Pa(2) * Scal)
            grp.FillEllipse(MyBrush, i - j2, j - j2, i2, i2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the quadrilateral PntAry(1) to PntAry(4) after projecting each corner; only those four
    ''' entries are read.
    ''' </summary>
    Public Sub FilPolygn(ByVal myBrush As Brush, ByVal PntAry() As Pnt3D)
        Dim i1 As Integer, j1 As Integer, i As Integer
        Dim ItemP(3) As Point
        Dim Pa(3) As Double

        Try
            For i = 1 To 4
                PntAry(i).toArray(Pa)
                gorot(Pa)
                i1 = CInt(xp + Pa(1) * Scal)
                j1 = CInt(yp - Pa(2) * Scal)
                ItemP(i - 1).X = i1
                ItemP(i - 1).Y = j1
            Next

            grp.FillPolygon(myBrush, ItemP)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws StrA with its top-left corner 20 pixels above the projected point PP, so the label
    ''' sits over the point instead of on it.
    ''' </summary>
    Public Sub DrawStr(ByVal StrA As String, ByVal MyBrush As Brush, ByVal MyFont As Font, ByVal PP As Double())

        Dim i As Integer, ii As Integer, jj As Integer
        Dim Pa(3) As Double

        Try
            For i = 1 To 3
                Pa(i) = PP(i)
            Next
            gorot(Pa)
            ii = CInt(xp + Pa(1) * Scal)
            jj = CInt(yp - Pa(2) * Scal)
            grp.DrawString(StrA, MyFont, MyBrush, ii, jj - 20)

        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Draws a flat grid of pitch pit across the area box xyz, aligned so that lines pass through
    ''' hpp. Type 1 lies in X–Y at the low Z, type 2 in X–Z at the low Y, type 3 in Y–Z at the low
    ''' X; any other type draws nothing. Lines whose distance from hpp is a multiple of 5 × pit are
    ''' dark green and the rest use newPen. myPen is left set to whichever pen was used last.
    ''' </summary>
    Public Sub carln(ByVal type As Integer, ByVal pit As Double, ByVal newPen As Pen)
        Dim i As Integer
        Dim jj As Integer, al(3) As Integer
        Dim low(3), hig(3) As Double
        Dim xx As Double, yy As Double, zz As Double
        Dim Pa(3), Pb(3) As Double, greenPen As New Pen(Color.DarkGreen, 1)
        Dim ppp As Double

        ppp = 5 * pit

        ' Per axis, low and hig are the box limits rounded to whole pitches from hpp. CInt rounds
        ' to nearest, so they can lie just inside or just outside the box. If hpp lies outside the
        ' box on a side, the grid stops at hpp on that side. Example: hpp 0, box −23..47 and pit
        ' 10 give low −20 and hig 50.
        For i = 1 To 3
            If hpp(i) < xyz(i) Then
                low(i) = hpp(i)
            Else
                jj = CInt((hpp(i) - xyz(i)) / pit)
                low(i) = hpp(i) - pit * jj
            End If

            If hpp(i) > xyz(i + 3) Then
                hig(i) = hpp(i)
            Else
                jj = CInt((xyz(i + 3) - hpp(i)) / pit)
                hig(i) = hpp(i) + pit * jj
            End If
        Next
        ' Line count per axis, both ends included; continuing the example, (50 − (−20))/10 + 1 =
        ' 8.
        For i = 1 To 3
            al(i) = CInt((hig(i) - low(i)) / pit + 1)
        Next

        ' Type 1: lines parallel to Y at each X, then lines parallel to X at each Y, all at Z =
        ' low(3).
        If type = 1 Then
            Pa(3) = low(3) : Pb(3) = low(3)
            Pa(2) = low(2) : Pb(2) = hig(2)
            xx = low(1)
            For i = 1 To al(1)
                Pa(1) = xx : Pb(1) = xx
                ' Mod works on doubles here, so green requires the offset from hpp to be an exact
                ' multiple of five pitches.
                If (xx - hpp(1)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                xx = xx + pit
            Next
            Pa(1) = low(1) : Pb(1) = hig(1)
            yy = low(2)
            For i = 1 To al(2)
                Pa(2) = yy : Pb(2) = yy
                If (yy - hpp(2)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                yy = yy + pit
            Next
        ElseIf type = 2 Then
            ' Type 2: lines parallel to Z at each X, then lines parallel to X at each Z, all at Y
            ' = low(2).
            Pa(2) = low(2) : Pb(2) = low(2)
            Pa(3) = low(3) : Pb(3) = hig(3)
            xx = low(1)
            For i = 1 To al(1)
                Pa(1) = xx : Pb(1) = xx
                If (xx - hpp(1)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                xx = xx + pit
            Next
            Pa(1) = low(1) : Pb(1) = hig(1)
            zz = low(3)
            For i = 1 To al(3)
                Pa(3) = zz : Pb(3) = zz
                If (zz - hpp(3)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                zz = zz + pit
            Next
        ElseIf type = 3 Then
            ' Type 3: lines parallel to Y at each Z, then lines parallel to Z at each Y, all at X
            ' = low(1).
            Pa(1) = low(1) : Pb(1) = low(1)
            Pa(2) = low(2) : Pb(2) = hig(2)
            zz = low(3)
            For i = 1 To al(3)
                Pa(3) = zz : Pb(3) = zz
                If (zz - hpp(3)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                zz = zz + pit
            Next
            Pa(3) = low(3) : Pb(3) = hig(3)
            yy = low(2)
            For i = 1 To al(2)
                Pa(2) = yy : Pb(2) = yy
                If (yy - hpp(2)) Mod ppp = 0 Then
                    myPen = greenPen
                Else
                    myPen = newPen
                End If
                GoLine(Pa, Pb)
                yy = yy + pit
            Next
        End If

    End Sub

    ''' <summary>
    ''' Draws a stack of grids filling the box: type 1 draws an X–Y grid at every Z pitch, type 2 an
    ''' X–Z grid at every Y pitch, type 3 a Y–Z grid at every X pitch. low and hig are rounded as in
    ''' carln. Only type 1 varies the pen: lines on the low limit use newPen(2), lines on the high
    ''' limit newPen(3), others newPen(1). Types 2 and 3 draw everything with newPen(1).
    ''' </summary>
    Public Sub carln2(ByVal type As Integer, ByVal pit As Double, ByVal newPen() As Pen)
        Dim i As Integer
        Dim j As Integer, jj As Integer, al(3) As Integer
        Dim low(3), hig(3) As Double
        Dim xx As Double, yy As Double, zz As Double
        Dim Pa(3), Pb(3) As Double

        ' Set up front because types 2 and 3 never change the pen.
        myPen = newPen(1)
        For i = 1 To 3
            If hpp(i) < xyz(i) Then
                low(i) = hpp(i)
            Else
                jj = CInt((hpp(i) - xyz(i)) / pit)
                low(i) = hpp(i) - pit * jj
            End If

            If hpp(i) > xyz(i + 3) Then
                hig(i) = hpp(i)
            Else
                jj = CInt((xyz(i + 3) - hpp(i)) / pit)
                hig(i) = hpp(i) + pit * jj
            End If
        Next
        For i = 1 To 3
            al(i) = CInt((hig(i) - low(i)) / pit + 1)
        Next

        If type = 1 Then
            xx = low(1)
            yy = low(2)
            zz = low(3)
            ' Outer loop over Z layers; each layer gets lines parallel to Y at each X, then lines
            ' parallel to X at each Y.
            For j = 1 To al(3)
                Pa(3) = zz : Pb(3) = zz
                Pa(2) = low(2) : Pb(2) = hig(2)
                xx = low(1)
                For i = 1 To al(1)
                    Pa(1) = xx : Pb(1) = xx
                    If xx = low(1) Then
                        myPen = newPen(2)
                    ElseIf xx = hig(1) Then
                        myPen = newPen(3)
                    Else
                        myPen = newPen(1)
                    End If
                    GoLine(Pa, Pb)
                    xx = xx + pit
                Next
                Pa(1) = low(1) : Pb(1) = hig(1)
                yy = low(2)
                For i = 1 To al(2)
                    Pa(2) = yy : Pb(2) = yy
                    If yy = low(2) Then
                        myPen = newPen(2)
                    ElseIf yy = hig(2) Then
                        myPen = newPen(3)
                    Else
                        myPen = newPen(1)
                    End If
                    GoLine(Pa, Pb)
                    yy = yy + pit
                Next
                zz = zz + pit
            Next

        ElseIf type = 2 Then
            xx = low(1)
            yy = low(2)
            zz = low(3)
            ' Outer loop over Y layers: lines parallel to Z at each X, then lines parallel to X at
            ' each Z.
            For j = 1 To al(2)
                Pa(2) = yy : Pb(2) = yy
                Pa(3) = low(3) : Pb(3) = hig(3)
                xx = low(1)
                For i = 1 To al(1)
                    Pa(1) = xx : Pb(1) = xx
                    GoLine(Pa, Pb)
                    xx = xx + pit
                Next
                Pa(1) = low(1) : Pb(1) = hig(1)
                zz = low(3)
                For i = 1 To al(3)
                    Pa(3) = zz : Pb(3) = zz
                    GoLine(Pa, Pb)
                    zz = zz + pit
                Next
                yy = yy + pit
            Next

        ElseIf type = 3 Then
            xx = low(1)
            yy = low(2)
            zz = low(3)
            ' Outer loop over X layers: lines parallel to Y at each Z, then lines parallel to Z at
            ' each Y.
            For j = 1 To al(1)
                Pa(1) = xx : Pb(1) = xx
                Pa(2) = low(2) : Pb(2) = hig(2)
                zz = low(3)
                For i = 1 To al(3)
                    Pa(3) = zz : Pb(3) = zz
                    GoLine(Pa, Pb)
                    zz = zz + pit
                Next
                Pa(3) = low(3) : Pb(3) = hig(3)
                yy = low(2)
                For i = 1 To al(2)
                    Pa(2) = yy : Pb(2) = yy
                    GoLine(Pa, Pb)
                    yy = yy + pit
                Next
                xx = xx + pit
            Next
        End If

    End Sub

    ''' <summary>
    ''' Draws three lines through hpp parallel to the axes, each spanning the area box xyz along its
    ''' own axis. newPen stays in myPen afterwards.
    ''' </summary>
    Public Sub cenln(ByVal newPen As Pen)
        Dim Pa(3), Pb(3) As Double

        Try
            myPen = newPen
            Pa(1) = xyz(1)
            Pa(2) = hpp(2)
            Pa(3) = hpp(3)
            Pb(1) = xyz(4)
            Pb(2) = hpp(2)
            Pb(3) = hpp(3)
            GoLine(Pa, Pb)
            Pa(1) = hpp(1)
            Pa(2) = xyz(2)
            Pa(3) = hpp(3)
            Pb(1) = hpp(1)
            Pb(2) = xyz(5)
            Pb(3) = hpp(3)
            GoLine(Pa, Pb)
            Pa(1) = hpp(1)
            Pa(2) = hpp(2)
            Pa(3) = xyz(3)
            Pb(1) = hpp(1)
            Pb(2) = hpp(2)
            Pb(3) = xyz(6)
            GoLine(Pa, Pb)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws an axis triad at hpp: three 50-unit lines along X, Y and Z in newPen, a 16-pixel disc
    ''' in the pen's colour at the origin, and the labels X, Y, Z above each tip. The brushes and
    ''' font are disposed here; the pen belongs to the caller and is left in myPen.
    ''' </summary>
    Public Sub zahyokei(ByVal newPen As Pen)
        Dim Pa(3), Pb(3) As Double
        Dim d As Double, v1(3), v2(3), v3(3) As Double

        d = 50
        myPen = newPen
        Dim sb As New SolidBrush(newPen.Color)
        Dim sb1 As New SolidBrush(Color.DeepSkyBlue)
        Dim fnt As New Font("MS UI Gothic", 20)

        Pa(1) = hpp(1)
        Pa(2) = hpp(2)
        Pa(3) = hpp(3)
        Pb(1) = hpp(1) + d
        Pb(2) = hpp(2)
        Pb(3) = hpp(3)
        GoLine(Pa, Pb)
        ' Keep each tip before Pb is reused for the next axis, because the labels are drawn only
        ' after all three lines.
        movf(3, Pb, v1)
        Pb(1) = hpp(1)
        Pb(2) = hpp(2) + d
        Pb(3) = hpp(3)
        GoLine(Pa, Pb)
        movf(3, Pb, v2)
        Pb(1) = hpp(1)
        Pb(2) = hpp(2)
        Pb(3) = hpp(3) + d
        GoLine(Pa, Pb)
        movf(3, Pb, v3)
        ' The 16 becomes a 16-pixel diameter in FilCircl.
        Dim Pp As New Circle(Pa(1), Pa(2), 16)
        FilCircl(sb, Pp, Pa(3))
        DrawStr("X", sb1, fnt, v1)
        DrawStr("Y", sb1, fnt, v2)
        DrawStr("Z", sb1, fnt, v3)
        sb.Dispose() : sb1.Dispose() : fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Copies elements 1..n of a into b; index 0 is not touched.
    ''' </summary>
    Public Sub movf(ByVal n As Integer, ByRef a() As Double, ByRef b() As Double)
        Dim i As Integer
        For i = 1 To n
            b(i) = a(i)
        Next
    End Sub

    ''' <summary>
    ''' Copies k elements from a, starting at index m, into b, starting at index n. Example:
    ''' movf2(3, vv, 4, pp4, 1) moves vv(4..6) into pp4(1..3).
    ''' </summary>
    Public Sub movf2(ByVal k As Integer, ByRef a() As Double, ByVal m As Integer, ByRef b() As Double, ByVal n As Integer)
        Dim i As Integer, ii As Integer = m, jj As Integer = n
        For i = 1 To k
            b(jj) = a(ii)
            ii = ii + 1
            jj = jj + 1
        Next
    End Sub

    ''' <summary>
    ''' Reads the signed integer after the character at icx and returns -999 when no digit follows.
    ''' icx must point at the address letter, because it is advanced first. On return icx rests on
    ''' the first character that is neither a digit nor a sign (or equals ncLen), so the caller's
    ''' loop looks at that character next. A sign may appear anywhere and the last one wins.
    ''' Example: 'G01X5' with icx 0 returns 1 and leaves icx at 3, the X.
    ''' </summary>
    Public Function mdfy(ByVal StrLine As String, ByRef icx As Integer) As Integer
        Dim minus As Integer, idata As Integer, j As Integer, itmp As Integer, num As Integer
        minus = 1
        idata = 0
        itmp = 0
        Do While True
            icx = icx + 1
            ' Bounded by ncLen, not by StrLine.Length, so ncLen must describe this string.
            If icx >= ncLen Then
                Exit Do
            End If
            j = Asc(StrLine.Substring(icx, 1))
            If j >= 48 And j <= 57 Then
                idata = idata * 10 + j - 48
                itmp = 1
            ElseIf j = 45 Then
                minus = -1
            ElseIf j = 43 Then
                minus = 1
            Else
                Exit Do
            End If
        Loop
        If itmp = 1 Then
            num = idata * minus
        Else
            num = -999
        End If
        Return num
    End Function

    ''' <summary>
    ''' Reads the decimal number after the letter at icx into suma and leaves icx on the first
    ''' character past it. Without a decimal point the value is multiplied by scl; with one it is
    ''' taken as written. Example: 'X-12.5' gives −12.5, and 'X1500' with scl 0.001 gives 1.5. A
    ''' letter followed by no digits yields 0.
    ''' </summary>
    Public Sub xyzijr(ByVal StrLIne As String, ByRef icx As Integer, ByRef suma As Double, ByVal scl As Double)
        Dim num As Integer, i As Integer, minus As Double, sc As Double, suu As Double
        num = 0
        minus = 1
        sc = 10
        suu = 0
        Do While True
            icx = icx + 1
            If icx >= ncLen Then
                Exit Do
            End If
            i = Asc(StrLIne.Substring(icx, 1))
            If i = 45 Then
                minus = -1
            ElseIf i = 46 Then
                num = 1
            ElseIf i = 43 Then
                minus = 1
            ElseIf i >= 48 And i <= 57 Then
                ' After the point each digit is worth a tenth of the one before: sc goes 10, 100,
                ' 1000.
                If num = 0 Then
                    suu = suu * 10 + i - 48
                Else
                    suu = suu + (i - 48) / sc
                    sc = sc * 10
                End If
            Else
                Exit Do
            End If
        Loop
        If num = 0 Then
            suu = suu * minus * scl
        Else
            suu = suu * minus
        End If
        suma = suu
    End Sub

    ''' <summary>
    ''' Parses one block into igx and out, scanning from the start of the line. Anything after the
    ''' first space, CR, LF or NUL is ignored. Words not handled here are stepped over one character
    ''' at a time, digits included.
    ''' </summary>
    Public Sub Tka62(ByVal tani As Double, ByVal StrLine As String)
        Dim j As Integer, i As Integer
        Dim icx As Integer, iii As Integer
        icx = 0
        ' Slots 8–13 end at -1, meaning the word is absent; the modal slots 1–4 keep their values.
        For j = 5 To 18  'Initial
            igx(j) = 0
        Next
        For j = 8 To 13
            igx(j) = -1
        Next
        ' out(8) is included here, so the U/V/W tally is per block.
        For j = 1 To 8
            out(j) = 0
        Next
        ' Axes the block does not name keep the previous position; I, J, K and R start at 0.
        movf(3, Pmd, out)

        iii = 0
        Do While icx < ncLen   'kaishi
            i = Asc(StrLine.Substring(icx, 1))
            If i = 0 Or i = 10 Or i = 13 Or i = 32 Then
                Exit Do
            ElseIf i = 78 Then
                icx = icx + 1
            ElseIf i = 71 Then
                ' G60 is stored as motion 0, codes below 4 as motion, 17–19 as plane, 40–42 as
                ' compensation, 90/91 as mode and 92 as a flag. Any other G codes fill igx(6) and
                ' igx(7) in order, and further ones are dropped. A G with no digits gives -999,
                ' which the j < 4 test stores as the motion code.
                j = mdfy(StrLine, icx)
                If j = 60 Then
                    igx(1) = 0
                ElseIf j < 4 Then
                    igx(1) = j
                ElseIf j >= 17 And j <= 19 Then  'G17-G19
                    igx(2) = j
                ElseIf j >= 40 And j <= 42 Then  ' G40-G42
                    igx(3) = j
                ElseIf j = 90 Or j = 91 Then     ' G90-G91
                    igx(4) = j
                ElseIf j = 92 Then
                    igx(5) = j
                ElseIf iii < 2 Then
                    igx(6 + iii) = j
                    iii = iii + 1
                End If
                igx(15) = 1
            ElseIf i = 77 Then    'M
                igx(8) = mdfy(StrLine, icx)
            ElseIf i = 70 Then 'F
                igx(9) = mdfy(StrLine, icx)
            ElseIf i = 68 Then 'D
                igx(10) = mdfy(StrLine, icx)
            ElseIf i = 72 Then 'H
                igx(11) = mdfy(StrLine, icx)
            ElseIf i = 83 Then 'S
                igx(12) = mdfy(StrLine, icx)
            ElseIf i = 84 Then
                igx(13) = mdfy(StrLine, icx)
            ElseIf i >= 73 And i <= 90 Then 'X-Z, I-K, R
                Dim j2 As Integer
                If i = 88 Then 'X
                    j2 = 1
                    If igx(2) <> 19 Then igx(18) = 1
                ElseIf i = 89 Then 'Y
                    j2 = 2
                    If igx(2) <> 18 Then igx(18) = 1
                ElseIf i = 90 Then 'Z
                    j2 = 3
                    If igx(2) <> 17 Then igx(18) = 1
                ElseIf i = 85 Then 'U
                    j2 = 1
                    If igx(2) <> 19 Then igx(18) = 1
                    ' U, V and W also add to out(8) at different decimal weights, so its value
                    ' records which of them appeared.
                    out(8) += 100.0001
                ElseIf i = 86 Then 'V
                    j2 = 2
                    If igx(2) <> 18 Then igx(18) = 1
                    out(8) += 10.0001
                ElseIf i = 87 Then 'W
                    j2 = 3
                    If igx(2) <> 17 Then igx(18) = 1
                    out(8) += 1.0001
                ElseIf i = 73 Then 'I
                    j2 = 4
                ElseIf i = 74 Then 'J
                    j2 = 5
                ElseIf i = 75 Then 'K
                    j2 = 6
                ElseIf i = 82 Then 'R
                    ' 'RTS' is not read as an R word: igx(8) becomes 99 and the three letters are
                    ' skipped without reading a number.
                    If StrLine.Substring(icx + 1).StartsWith("TS") Then
                        igx(8) = 99
                        icx += 3
                        Continue Do
                    Else
                        j2 = 7
                        igx(14) = 1
                    End If
                Else
                    icx += 1
                    Continue Do
                End If
                ' xyzijr starts one past the letter and leaves icx on the next word's letter.
                xyzijr(StrLine, icx, out(j2), tani)
                igx(17) = 1
                ' Under G91 only X, Y and Z are incremental, and adding Pmd makes out absolute.
                ' igx(4) must already be 91 when the axis word is read, so a G91 later in the same
                ' block does not affect earlier words.
                If j2 < 4 Then
                    If igx(4) = 91 Then
                        out(j2) = out(j2) + Pmd(j2)
                    End If
                End If
            Else
                icx += 1
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Offsets a line to one side by off: ioff 41 or 42 becomes side 1 or 2 for Para. A line
    ''' shorter than 0.01 only draws a warning, and the offset is still attempted.
    ''' </summary>
    Public Function k210(ByVal L1 As Line, ByVal ioff As Integer, ByVal off As Double) As Line  'k210
        If L1.Leng < 0.01 Then
            MsgBox(" *k210* line length is almost zero.  continue ")
        End If

        Return L1.Para(ioff - 40, off)

    End Function

    ''' <summary>
    ''' Builds the current block's arc from Pm to (out(1), out(2)) with direction igx(1). With R
    ''' (igx(14) = 1) the centre is one of the two points at distance |R| from both ends. G02 with
    ''' positive R or G03 with negative R takes pe, and the other combinations take pc, so flipping
    ''' the sign of R picks the other centre. Otherwise the centre is Pm plus (I, J) and the radius
    ''' is the length of (I, J).
    ''' </summary>
    Public Function trarc2(ByVal Pm As Pnt) As Arc
        Dim AA As New Arc, pc As New Pnt, pe As New Pnt, Cil As Circle, Cir As Circle, Ls As Line
        Dim sa As Integer = 0

        AA.Spt = Pm : AA.Ept = New Pnt(out(1), out(2))
        If igx(14) = 1 Then 'R use
            ' out(7) is overwritten with its absolute value, so a repeat call on the same block no
            ' longer sees the sign.
            If out(7) < 0 Then
                sa = 1
                out(7) = -1 * out(7)
            End If
            Cil = New Circle(AA.Spt, out(7)) '始点中心の円
            Cir = New Circle(AA.Ept, out(7)) '終点中心の円
            ' Cil.Intsect returns the two crossings in pc and pe; when RorL puts pc on side 2 of
            ' the chord, pe is reassigned through Chgpnt before the choice below.
            Cil.Intsect(Cir, pc, pe)
            Ls = New Line(Cil.Cpt, Cir.Cpt)
            If Ls.RorL(pc) = 2 Then pe = pc.Chgpnt(pe)
            ' And binds tighter than Or, so this reads (G02 and R positive) or (G03 and R
            ' negative).
            If igx(1) = 2 And sa = 0 Or igx(1) = 3 And sa = 1 Then
                AA.Cpt = pe
            Else
                AA.Cpt = pc
            End If
            AA.R = out(7)
            AA.Hko = igx(1)
        Else 'I,J,K use
            pe = New Pnt(out(4), out(5))
            AA.Cpt = AA.Spt + pe
            AA.R = pe.Leng
            AA.Hko = igx(1)
        End If
        Return AA
    End Function

    ''' <summary>
    ''' Fills the offset slot for the current element: OL2 for a line, OA2 for an arc. When off is
    ''' at most dec the programmed geometry is copied unchanged; otherwise it is offset toward side
    ''' iofs.
    ''' </summary>
    Public Sub offent2(ByVal off As Double)  'k310
        If off <= dec Then
            If igx(1) <= 1 Then
                OL2.Copy(LL2)
            Else
                OA2.Copy(AA2)
            End If
            Exit Sub
        End If

        If igx(1) <= 1 Then
            OL2 = k210(LL2, iofs, off)
        Else
            OA2 = AA2.offset(iofs, off)
        End If
    End Sub

    ''' <summary>
    ''' Writes a line record, the code and then 'x1 y1 az x2 y2 bz', and widens Area1, so the line
    ''' rises from the current start height to the current end height.
    ''' </summary>
    Public Sub PlotWriteL(ByVal Code As Integer, ByVal Lin As Line)
        Dim pb(8) As Double
        Area1.Line(Lin)
        Lin.toArray(pb)
        Ssw.WriteLine(Code)
        Ssw.WriteLine(pb(1) & " " & pb(2) & " " & az & " " & pb(3) & " " & pb(4) & " " & bz)
    End Sub

    ''' <summary>
    ''' As PlotWriteL, but both ends sit at az, the height where the previous element ends; tk400's
    ''' corner connectors use it.
    ''' </summary>
    Public Sub PlotWriteL2(ByVal Code As Integer, ByVal Lin As Line)
        Dim pb(8) As Double
        Area1.Line(Lin)
        Lin.toArray(pb)
        Ssw.WriteLine(Code)
        Ssw.WriteLine(pb(1) & " " & pb(2) & " " & az & " " & pb(3) & " " & pb(4) & " " & az)
    End Sub

    ''' <summary>
    ''' Writes the previous (Order 1) or current (Order 2) offset element as a record and widens
    ''' Area1. A negative code takes the arc OA1/OA2; any other code takes the line OL1/OL2. Order 1
    ''' runs from oz to az and Order 2 from az to bz. Codes 1011 and 1012 write the line format.
    ''' -9988 writes eight arc values, with the start height after the sixth value and the end
    ''' height last. Any other code writes only the code line.
    ''' </summary>
    Public Sub PlotWrite(ByVal Code As Integer, ByVal Order As Integer)
        Dim pb(8) As Double

        If Code < 0 Then
            If Order = 1 Then
                OA1.toArray(pb)
                Area1.Arc(pb)
            Else
                OA2.toArray(pb)
                Area1.Arc(pb)
            End If

        Else
            If Order = 1 Then
                Area1.Line(OL1)
                OL1.toArray(pb)
            Else
                Area1.Line(OL2)
                OL2.toArray(pb)
            End If
        End If

        Ssw.WriteLine(Code)
        If Order = 1 Then
            If Code = 1011 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & oz & " " & pb(3) & " " & pb(4) & " " & az)
            ElseIf Code = 1012 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & oz & " " & pb(3) & " " & pb(4) & " " & az)
            ElseIf Code = -9988 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & pb(3) & " " & pb(4) & " " & pb(5) & " " & pb(6) & " " & oz & " " & pb(7) & " " & pb(8) & " " & az)
            End If
        Else
            If Code = 1011 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & az & " " & pb(3) & " " & pb(4) & " " & bz)
            ElseIf Code = 1012 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & az & " " & pb(3) & " " & pb(4) & " " & bz)
            ElseIf Code = -9988 Then
                Ssw.WriteLine(pb(1) & " " & pb(2) & " " & pb(3) & " " & pb(4) & " " & pb(5) & " " & pb(6) & " " & az & " " & pb(7) & " " & pb(8) & " " & bz)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a 1013 record for the previous (Order 1) or current (Order 2) offset line, with the
    ''' same heights as PlotWrite and tx appended. tk300 uses it, when iar is 1, for the move that
    ''' starts compensation and the one that ends it.
    ''' </summary>
    Public Sub arplt(ByVal tx As Double, ByVal Order As Integer)
        Dim pb(4) As Double

        Ssw.WriteLine("1013")
        If Order = 1 Then
            Area1.Line(OL1)
            OL1.toArray(pb)
        Else
            Area1.Line(OL2)
            OL2.toArray(pb)
        End If

        If Order = 1 Then
            Ssw.WriteLine(pb(1) & " " & pb(2) & " " & oz & " " & pb(3) & " " & pb(4) & " " & az & " " & tx)
        Else
            Ssw.WriteLine(pb(1) & " " & pb(2) & " " & az & " " & pb(3) & " " & pb(4) & " " & bz & " " & tx)
        End If

    End Sub

    ''' <summary>
    ''' Processes one parsed block: shifts the Z levels, builds the current element from the
    ''' previous element's end, offsets it when compensation is on, and writes plot records. With
    ''' compensation off the current element is written at once (rapid moves only when iap is 1).
    ''' With compensation on, the previous element is written instead, after tk400 has joined it to
    ''' the current one, so output lags one block. Returns 1 when G40, G41 or G42 appears in G02/G03
    ''' mode, else 0.
    ''' </summary>
    Public Function tk300(ByVal off As Double, ByVal iar As Integer, ByVal iap As Integer, ByVal ien As Integer, ByVal rad As Double, ByVal arwl As Double) As Integer
        Dim ireccod As Integer = 0

        ' After the shift, az is the current element's start height and bz its end (out(3)).
        oz = az
        az = bz
        bz = out(3)

        If igx(1) <= 1 Then
            If itype = 1 Then
                ' The current line starts where the previous element ended, whether that was a
                ' line or an arc.
                LL2.SP = LL1.EP
            Else
                LL2.SP = AA1.Ept
            End If
            LL2.EP = New Pnt(out(1), out(2))

            ' igx(3) is modal in Tka62, so the G41/G42 and G40 branches reset it to 0 to send the
            ' following blocks down this path.
            If igx(3) = 0 Then  'G00, G01 OR G02, G03
                If iofc = 0 Then
                    offent2(0)
                    ' With compensation off, G01 is written as 1011; G00 is written, as 1012, only
                    ' when iap is 1.
                    If igx(1) = 1 Then
                        PlotWrite(1011, 2)
                    ElseIf iap = 1 Then
                        PlotWrite(1012, 2)
                    End If
                ElseIf iofc = 1 Then
                    ' First move after G41/G42: OL1 still holds the programmed line of the G41/G42
                    ' block, and its end is pulled to the offset start so the approach meets the
                    ' offset path.
                    offent2(off)
                    OL1.EP = OL2.SP
                    If iar = 1 Then
                        arplt(arwl, 1)
                    Else
                        PlotWrite(1011, 1)
                    End If
                    iofc = 2
                ElseIf iofc = 2 Then
                    offent2(off)
                    ' Small offsets need no corner handling. Otherwise tk400 trims or extends the
                    ' previous element and the current start so they meet, writing the previous
                    ' element and any connecting pieces.
                    If off <= dec Then
                        If itype = 1 Then
                            PlotWrite(1011, 1)
                        Else
                            PlotWrite(-9988, 1)
                        End If
                    Else
                        tk400(itype, 1, off)
                    End If
                End If
                ' Current becomes previous; any change tk400 made to OL2's start carries over into
                ' OL1 here.
                LL1.Copy(LL2)
                OL1.Copy(OL2)

            ElseIf igx(3) = 41 Or igx(3) = 42 Then      'G41 or G42
                ' Nothing is written for this block: its programmed line is stored as both
                ' previous elements and is written as the approach by the next move's iofc = 1
                ' branch.
                iofc = 1
                iofs = igx(3)
                igx(3) = 0
                LL1.Copy(LL2) : OL1.Copy(LL2)
            ElseIf igx(3) = 40 Then
                ' Cancelling: the previous offset element is written, and then the current line
                ' runs from that element's end to the programmed point, leaving the offset path.
                OL2.Copy(LL2)
                If itype = 1 Then
                    PlotWrite(1011, 1)
                    OL2.SP = OL1.EP
                Else
                    PlotWrite(-9988, 1)
                    OL2.SP = OA1.Ept
                End If
                If iar = 1 Then
                    arplt(arwl, 2)
                Else
                    PlotWrite(1011, 2)
                End If
                LL1.Copy(LL2)
                iofc = 0
                iofs = 0
                igx(3) = 0
            End If
            itype = 1

        ElseIf igx(3) = 0 Then
            ' Arc block: the arc starts at the previous element's end.
            If itype = 1 Then
                AA2 = trarc2(LL1.EP)
            Else
                AA2 = trarc2(AA1.Ept)
            End If

            If iofc = 0 Then
                offent2(0)
                ' Arcs are written as -9988 even with compensation off, regardless of iap.
                PlotWrite(-9988, 2)
            ElseIf iofc = 1 Then
                offent2(off)
                ' The approach line ends at the offset arc's start.
                OL1.EP = OA2.Spt
                If iar = 1 Then
                    arplt(arwl, 1)
                Else
                    PlotWrite(1011, 1)
                End If
                iofc = 2
            ElseIf iofc = 2 Then
                offent2(off)
                If off <= dec Then
                    If itype = 1 Then
                        PlotWrite(1011, 1)
                    Else
                        PlotWrite(-9988, 1)
                    End If
                Else
                    tk400(itype, 2, off)
                End If
            End If

            AA1.Copy(AA2)
            OA1.Copy(OA2)
            itype = 2
        Else
            ' A compensation change cannot take place on an arc: the user is told, and the 1
            ' returned stops ncplot.
            MsgBox(" **エラー**　G02,G03 モードで G41,G42,G40 がある。")
            ireccod = 1
        End If

        Return ireccod

    End Function

    ''' <summary>
    ''' Joins the previous and current offset elements as tk400 does, but decides between meeting at
    ''' the intersection and adding connectors from the sign of a Line division between a tangent
    ''' extension and an offset element, together with the side iofs. Its local LL1 and LL2 hide the
    ''' module's fields of the same names.
    ''' </summary>
    Public Sub tk400org(ByVal itype1 As Integer, ByVal itype2 As Integer, ByVal off As Double)
        Dim LL1 As New Line, LL2 As New Line, Lt0 As Line
        Dim icc As Integer, sa1 As Double, sa2 As Double, scal As Double
        Dim Pta As New Pnt, pt1 As New Pnt, PtO As New Pnt, Lp As New Pnt

        If itype2 = 1 Then
            If itype1 = 1 Then
                ' Two lines: icc 0 writes OL1 as it is, and icc 4 makes both meet at Pta.
                ' Otherwise, if Pta lies more than off from OL1's end, both lines go through
                ' expand by off and a connector at height az links them; if not, they meet at Pta.
                OL1.Intsec(OL2, Pta, icc, sa1, sa2)
                If icc = 0 Then
                    PlotWrite(1011, 1) : Exit Sub
                End If
                If icc = 4 Then
                    OL1.EP = Pta : OL2.SP = Pta
                    PlotWrite(1011, 1)
                Else
                    If OL1.EP.Leng(Pta) > off Then
                        OL1.expand(2, off)
                        OL2.expand(1, off)
                        PlotWrite(1011, 1)
                        LL1 = New Line(OL1.EP, OL2.SP)
                        PlotWriteL2(1011, LL1)
                    Else
                        OL1.EP = Pta : OL2.SP = Pta
                        PlotWrite(1011, 1)
                    End If
                End If

            Else
                ' Previous arc, current line: LL1 runs from the arc's end along its end tangent,
                ' scaled by off.
                icc = OL2.intLA(OA1, pt1, PtO)
                Lp = OA1.tanvec(2, 2)
                LL1.SP = OA1.Ept
                LL1.EP = OA1.Ept + off * Lp
                scal = LL1 / OL2
                If scal = 0 Then
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                ' And binds tighter than Or: (positive and G41) or (negative and G42) meets at a
                ' crossing of OL2 and the arc. The other cases write the tangent extension and
                ' connectors.
                If scal > 0 And iofs = 41 Or scal < 0 And iofs = 42 Then
                    If OL2.SP.Leng(pt1) > OL2.SP.Leng(PtO) Then
                        pt1 = PtO.Chgpnt(pt1)
                    End If
                    OA1.Ept = pt1 : OL2.SP = pt1
                    PlotWrite(-9988, 1)
                Else
                    PlotWrite(-9988, 1)
                    OL2.Intsec(LL1, Pta, icc, sa1, sa2)
                    If icc <> 0 Then
                        If icc < 3 Then
                            PlotWriteL2(1011, LL1)
                            OL2.expand(1, off)
                            LL2 = New Line(LL1.EP, OL2.SP)
                            PlotWriteL2(1011, LL2)
                        Else
                            LL1.EP = Pta : OL2.SP = Pta
                            PlotWriteL2(1011, LL1)
                        End If
                    End If
                End If

            End If
        Else
            ' Previous line, current arc: LL1 ends at the arc's start and begins off along its
            ' start tangent.
            If itype1 = 1 Then
                icc = OL1.intLA(OA2, pt1, PtO)
                Lp = OA2.tanvec(1, 1)
                LL1.SP = OA2.Spt + off * Lp
                LL1.EP = OA2.Spt
                scal = OL1 / LL1
                If scal = 0 Then
                    PlotWrite(1011, 1) : Exit Sub
                End If
                If scal > 0 And iofs = 41 Or scal < 0 And iofs = 42 Then
                    If OA2.Spt.Leng(pt1) > OA2.Spt.Leng(PtO) Then
                        pt1 = PtO.Chgpnt(pt1)
                    End If
                    OL1.EP = pt1 : OA2.Spt = pt1
                    PlotWrite(1011, 1)
                Else
                    OL1.Intsec(LL1, Pta, icc, sa1, sa2)
                    If icc <> 0 Then
                        If icc < 3 Then
                            OL1.expand(2, off)
                            PlotWrite(1011, 1)
                            LL2 = New Line(OL1.EP, LL1.SP)
                            PlotWriteL2(1011, LL2)
                            PlotWriteL2(1011, LL1)
                        Else
                            OL1.EP = Pta : LL1.SP = Pta
                            PlotWrite(1011, 1)
                            PlotWriteL2(1011, LL1)
                        End If
                    End If
                End If
            Else
                ' Two arcs: extensions from the first arc's end and to the second arc's start,
                ' compared through LL1 / LL2.
                icc = OA1.intAA(OA2, pt1, PtO)
                Lp = OA1.tanvec(2, 2)
                LL1.SP = OA1.Ept
                LL1.EP = OA1.Ept + off * Lp
                Lp = OA2.tanvec(1, 1)
                LL2.SP = OA2.Spt + off * Lp
                LL2.EP = OA2.Spt
                scal = LL1 / LL2
                If scal = 0 Then
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                If scal > 0 And iofs = 41 Or scal < 0 And iofs = 42 Then
                    If OA1.Ept.Leng(pt1) > OA1.Ept.Leng(PtO) Then
                        pt1 = PtO.Chgpnt(pt1)
                    End If
                    OA1.Ept = pt1 : OA2.Spt = pt1
                    PlotWrite(-9988, 1)
                Else
                    PlotWrite(-9988, 1)
                    LL1.Intsec(LL2, Pta, icc, sa1, sa2)
                    If icc <> 0 Then
                        If icc < 3 Then
                            Lt0 = New Line(LL1.EP, LL2.SP)
                            PlotWriteL2(1011, LL1)
                            PlotWriteL2(1011, Lt0)
                            PlotWriteL2(1011, LL2)
                        Else
                            LL1.EP = Pta : LL2.SP = Pta
                            PlotWriteL2(1011, LL1)
                            PlotWriteL2(1011, LL2)
                        End If
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Joins the previous offset element (itype1: 1 line, 2 arc) to the current one (itype2) at
    ''' their corner, writing the previous element plus any connecting segments at height az.
    ''' Changes to the current element's start, OL2.SP or OA2.Spt, are kept and written later, when
    ''' tk300 copies the current element into the previous slot. icc 0 writes the previous element
    ''' unchanged. LL1 and LL2 here are locals that hide the module's programmed-geometry fields.
    ''' </summary>
    Public Sub tk400(ByVal itype1 As Integer, ByVal itype2 As Integer, ByVal off As Double)
        Dim LL1 As New Line, LL2 As New Line, Lt0 As Line
        Dim icc As Integer, sa1 As Double, sa2 As Double
        Dim Pta As New Pnt, pt1 As New Pnt, PtO As New Pnt
        If itype2 = 1 Then
            If itype1 = 1 Then
                ' Two lines: icc 0 leaves them unjoined, icc 4 makes them meet at Pta, and
                ' otherwise sa1 and sa2 from Intsec decide.
                OL1.Intsec(OL2, Pta, icc, sa1, sa2)
                If icc = 0 Then
                    PlotWrite(1011, 1) : Exit Sub
                End If
                If icc = 4 Then
                    OL1.EP = Pta : OL2.SP = Pta
                    PlotWrite(1011, 1) : Exit Sub
                End If
                ' Within this test, sa1 > 1 with sa2 < 0 and Pta more than off from OL1's end
                ' extends both lines by off through expand and bridges them with a connector; the
                ' other cases meet at Pta. When the outer test fails, the previous line is written
                ' unchanged and no bridge is added.
                If sa1 > 0 And sa2 < 1 Then
                    If sa1 > 1 And sa2 < 0 Then
                        If OL1.EP.Leng(Pta) > off Then
                            OL1.expand(2, off)
                            OL2.expand(1, off)
                            PlotWrite(1011, 1)
                            LL1 = New Line(OL1.EP, OL2.SP)
                            PlotWriteL2(1011, LL1)
                        Else
                            OL1.EP = Pta : OL2.SP = Pta
                            PlotWrite(1011, 1)
                        End If
                    Else
                        OL1.EP = Pta : OL2.SP = Pta
                        PlotWrite(1011, 1)
                    End If
                Else
                    PlotWrite(1011, 1)
                End If
            Else
                ' Previous arc, current line: icc 0 writes the arc alone, and icc 3 or 4 makes arc
                ' and line meet at pt1.
                icc = OL2.intLA(OA1, pt1, PtO)
                If icc = 0 Then
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                If icc = 3 Or icc = 4 Then
                    OA1.Ept = pt1 : OL2.SP = pt1
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                ' The arc is written first. The extension then runs from the arc end by off times
                ' its tangent vector, which pt1 is reused to hold.
                PlotWrite(-9988, 1)
                pt1 = OA1.tanvec(2, 2)
                LL1.SP = OA1.Ept
                LL1.EP = OA1.Ept + off * pt1
                LL1.Intsec(OL2, Pta, icc, sa1, sa2)
                ' sa1 > 1 keeps the whole tangent extension and bridges it to OL2's start after
                ' expand has moved that start by off. Otherwise the extension and OL2 are cut at
                ' Pta. When the outer test fails, only the arc is written.
                If sa1 > 0 And sa2 < 1 Then
                    If sa1 > 1 Then
                        PlotWriteL2(1011, LL1)
                        OL2.expand(1, off)
                        LL2 = New Line(LL1.EP, OL2.SP)
                        PlotWriteL2(1011, LL2)
                    Else
                        LL1.EP = Pta : OL2.SP = Pta
                        PlotWriteL2(1011, LL1)
                    End If
                End If
            End If
        Else
            If itype1 = 1 Then
                ' Previous line, current arc: icc 0 writes the line alone, icc 3 or 4 makes them
                ' meet at pt1, and otherwise LL1 runs from the arc's start along its start
                ' tangent, scaled by off.
                icc = OL1.intLA(OA2, pt1, PtO)
                If icc = 0 Then
                    PlotWrite(1011, 1) : Exit Sub
                End If
                If icc = 3 Or icc = 4 Then
                    OL1.EP = pt1
                    OA2.Spt = pt1
                    PlotWrite(1011, 1) : Exit Sub
                End If
                pt1 = OA2.tanvec(1, 1)
                LL1.SP = OA2.Spt
                LL1.EP = OA2.Spt + off * pt1
                OL1.Intsec(LL1, Pta, icc, sa1, sa2)
                ' With sa2 > 1, OL1 is extended by off and linked to the far end of LL1, and -LL1
                ' then leads back to the arc's start. Otherwise OL1 ends at Pta and a short line
                ' runs from Pta to the arc's start. If sa1 or sa2 is not positive, only OL1 is
                ' written.
                If sa1 > 0 And sa2 > 0 Then
                    If sa2 > 1 Then
                        OL1.expand(2, off)
                        PlotWrite(1011, 1)
                        LL2 = New Line(OL1.EP, LL1.EP)
                        PlotWriteL2(1011, LL2)
                        PlotWriteL2(1011, -LL1)
                    Else
                        OL1.EP = Pta
                        PlotWrite(1011, 1)
                        LL2 = New Line(Pta, OA2.Spt)
                        PlotWriteL2(1011, LL2)
                    End If
                Else
                    PlotWrite(1011, 1)
                End If
            Else
                ' Two arcs: icc 0 writes the first alone, icc 3 or 4 makes them meet at pt1, and
                ' otherwise tangent extensions are built from the first arc's end and the second
                ' arc's start.
                icc = OA1.intAA(OA2, pt1, PtO)
                If icc = 0 Then
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                If icc = 3 Or icc = 4 Then
                    OA1.Ept = pt1 : OA2.Spt = pt1
                    PlotWrite(-9988, 1) : Exit Sub
                End If
                PlotWrite(-9988, 1)
                pt1 = OA1.tanvec(2, 2)
                LL1.SP = OA1.Ept
                LL1.EP = OA1.Ept + off * pt1
                PtO = OA2.tanvec(1, 1)
                LL2.SP = OA2.Spt
                LL2.EP = OA2.Spt + off * PtO

                LL1.Intsec(LL2, Pta, icc, sa1, sa2)
                ' icc 4 cuts both extensions at Pta; otherwise Lt0 bridges their far ends. The
                ' second extension is written as -LL2, after LL1 and any bridge.
                If sa1 > 0 And sa2 > 0 Then
                    If icc = 4 Then
                        LL1.EP = Pta : LL2.EP = Pta
                        PlotWriteL2(1011, LL1)
                        PlotWriteL2(1011, -LL2)
                    Else
                        Lt0 = New Line(LL1.EP, LL2.EP)
                        PlotWriteL2(1011, LL1)
                        PlotWriteL2(1011, Lt0)
                        PlotWriteL2(1011, -LL2)
                    End If
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws an arrow from the tail vv(1..3) to the head vv(4..6) with a head of length vv(7):
    ''' first the shaft, then two barbs at the head height vv(6). pp1 is Init of the line from head
    ''' to tail, pp3 lies vv(7) along it from the head, and pm is pp1 turned a quarter turn, so the
    ''' barbs end ±vv(7)/2 across. Example: pp1 = (−1, 0), head (10, 0) and vv(7) = 2 give pp3 = (8,
    ''' 0), pm = (0, −1) and barb ends (8, −1) and (8, 1).
    ''' </summary>
    Public Sub pltArr(ByVal vv() As Double)
        Dim pp4(3) As Double, ll As Double, Lp As Line
        Dim pp1 As Pnt, pp2 As Pnt, pp3 As Pnt, pm As New Pnt

        movf2(3, vv, 4, pp4, 1)
        GoLine(vv, pp4)
        ll = vv(7) / 2
        Lp = New Line(vv(4), vv(5), vv(1), vv(2))
        pp1 = Lp.Init
        pp2 = New Pnt(vv(4), vv(5))
        pp3 = pp2 + vv(7) * pp1
        pm.X = -pp1.Y
        pm.Y = pp1.X
        Dim pt4 As Pnt = pp3 + ll * pm
        Dim pt5 As Pnt = pp3 - ll * pm
        GoLinP(pp2, vv(6), pt4, vv(6))
        GoLinP(pp2, vv(6), pt5, vv(6))

    End Sub

    ''' <summary>
    ''' Draws an arc as chords. vv(1..2) is the centre, vv(3) the radius, vv(4) the direction (2
    ''' makes the sweep negative, any other value positive), vv(5..6) the start and vv(8..9) the
    ''' end. Z moves linearly from vv(7) to vv(10), so a helix is drawn as well. Radii under 0.1 are
    ''' skipped. The local xyz hides the module's area box.
    ''' </summary>
    Public Sub dspArc(ByVal vv() As Double)
        Dim ang As Double, ina As Integer
        Dim ds As Double, di As Double
        Dim n As Integer, sn As Double, cs As Double
        Dim sn1 As Double, cs1 As Double
        Dim i As Integer, pi2 As Double
        Dim xyz(3) As Double, xyz0(3) As Double

        If Math.Abs(vv(3)) < 0.1 Then Exit Sub

        ina = CInt(vv(4) + 0.1)
        pi2 = 2 * Math.PI
        Dim pc0 As New Pnt(vv(1), vv(2))
        Dim ps As New Pnt(vv(5), vv(6))
        Dim pe As New Pnt(vv(8), vv(9))
        Dim p01 As Pnt = pc0.Vect(ps)
        Dim p02 As Pnt = pc0.Vect(pe)
        ds = p01.ang
        ang = p02.ang - ds

        ' Start and end at the same angle means a full turn, signed by direction; any other sweep
        ' is wrapped by 2π to match the direction.
        If Math.Abs(ang) < 0.0005 Then
            If ina = 2 Then
                ang = -pi2
            Else
                ang = pi2
            End If
        ElseIf ang < 0 Then
            If ina = 3 Then ang = ang + pi2
        Else
            If ina = 2 Then ang = ang - pi2
        End If
        Dim angA As Double = Math.Abs(ang)
        ' Chord count from the pixel sag tolx: a chord spanning angle da sags r0·(1 − cos(da/2)),
        ' so da = 2·acos((r0 − tolx)/r0). Example: r0 = 100 pixels and tolx 0.1 give da ≈ 0.0894
        ' rad, and a full turn then needs 6.283/0.0894 + 1 ≈ 71 chords.
        Dim r0 As Double = vv(3) * Scal
        Dim da As Double = Math.Acos((r0 - tolx) / r0) * 2
        n = angA / da + 1
        ang = ang / n
        ' dx and dy are the sine and cosine of the current angle; the angle-sum formulas advance
        ' them each step instead of calling Sin and Cos per point.
        Dim dx As Double = Math.Sin(ds)
        Dim dy As Double = Math.Cos(ds)
        sn = Math.Sin(ang)
        cs = Math.Cos(ang)
        ' Per-chord Z step; equal heights give a flat arc.
        If vv(7) <> vv(10) Then
            di = (vv(10) - vv(7)) / n
        Else
            di = 0
        End If
        ' The first point comes from the start angle ds at radius vv(3), not directly from
        ' vv(5..6).
        xyz0(1) = vv(1) + vv(3) * dy
        xyz0(2) = vv(2) + vv(3) * dx
        xyz0(3) = vv(7)

        For i = 1 To n
            sn1 = dx * cs + dy * sn
            cs1 = dy * cs - dx * sn
            xyz(1) = vv(1) + vv(3) * cs1
            xyz(2) = vv(2) + vv(3) * sn1
            xyz(3) = xyz0(3) + di
            GoLine(xyz0, xyz)
            movf(3, xyz, xyz0)
            dx = sn1
            dy = cs1
        Next
    End Sub


    ''' <summary>
    ''' Draws a full circle with myPenC. vv(1..3) is the centre, vv(4) the radius, and vv(5) the
    ''' plane (1 X–Y, 2 X–Z, anything else Y–Z). The chord count follows the same sag rule as
    ''' dspArc, and a last segment back to the first point closes the polygon even when rounding
    ''' leaves a gap. Radii under 0.1 are skipped.
    ''' </summary>
    Public Sub dspCir(ByVal vv() As Double)
        Dim r1 As Double, r2 As Double, ang As Double
        Dim pc As Double
        Dim n As Integer, sn As Double, cs As Double
        Dim i As Integer, i1 As Integer
        Dim xyz(3) As Double, xyz0(3) As Double, xyz1(3) As Double
        Dim xx As Double, yy As Double, zz As Double, ww As Double, xa As Double, ya As Double

        If Math.Abs(vv(4)) < 0.1 Then Exit Sub

        i1 = CInt(vv(5) + 0.1)
        ang = 2 * Math.PI
        r1 = vv(4) * Scal
        r2 = Math.Acos((r1 - tolx) / r1) * 2
        n = ang / r2 + 1
        pc = ang / n
        sn = Math.Sin(pc)
        cs = Math.Cos(pc)
        yy = 0
        xx = 1
        xa = vv(4) * xx
        ya = vv(4) * yy
        If i1 = 1 Then
            xyz1(1) = vv(1) + xa
            xyz1(2) = vv(2) + ya
            xyz1(3) = vv(3)
        ElseIf i1 = 2 Then
            xyz1(1) = vv(1) + xa
            xyz1(2) = vv(2)
            xyz1(3) = vv(3) + ya
        Else
            xyz1(1) = vv(1)
            xyz1(2) = vv(2) + xa
            xyz1(3) = vv(3) + ya
        End If
        ' Keep the first point for the closing segment.
        movf(3, xyz1, xyz0)

        ' Swap to myPenC for the circle and restore the pen afterwards; myPenBack is overwritten
        ' with the pen in use.
        myPenBack = myPen
        myPen = myPenC

        For i = 1 To n
            zz = yy * cs + xx * sn
            ww = xx * cs - yy * sn
            xa = vv(4) * ww
            ya = vv(4) * zz
            If i1 = 1 Then
                xyz(1) = vv(1) + xa
                xyz(2) = vv(2) + ya
                xyz(3) = vv(3)
            ElseIf i1 = 2 Then
                xyz(1) = vv(1) + xa
                xyz(2) = vv(2)
                xyz(3) = vv(3) + ya
            Else
                xyz(1) = vv(1)
                xyz(2) = vv(2) + xa
                xyz(3) = vv(3) + ya
            End If
            GoLine(xyz0, xyz)
            movf(3, xyz, xyz0)
            yy = zz
            xx = ww
        Next

        GoLine(xyz0, xyz1)
        myPen = myPenBack

    End Sub

    ''' <summary>
    ''' Reads numbers from a text line into Out, rejecting a line that starts with '('. A line
    ''' containing X or Y is read as addressed: X, Y and Z choose Out(1..3) for the number that
    ''' follows. Otherwise numbers fill Out(1), Out(2) and so on in order. Reading stops after Nb
    ''' values, and True means at least one value was read. NCflag 0 clears Out(1..Nb) first; NCflag
    ''' 1 keeps earlier values and rejects lines without X or Y.
    ''' </summary>
    Public Function GetData(ByVal tani As Double, ByVal NCflag As Integer, ByVal StrLine As String, ByVal Nb As Integer, ByRef Out() As Double) As Boolean
        Dim icx As Integer = 0, i As Integer, j As Integer, k As Integer, kazu As Integer, ii As Integer
        Dim kazuk As Integer = 0

        If StrLine.Substring(icx, 1) = "(" Then
            Return False
        End If
        If NCflag = 0 Then
            For k = 1 To Nb
                Out(k) = 0
            Next
        End If

        j = StrLine.Length
        ' InStr is 1-based and returns 0 when the letter is absent.
        ii = InStr(StrLine, "X")
        k = InStr(StrLine, "Y")
        If ii = 0 And k = 0 Then
            i = 0
        Else
            i = 1
        End If

        If i = 0 And NCflag = 1 Then Return False

        ' Example with tani 0.001: '1.5 2 -3' gives 1.5, 0.002 and −0.003, and 'X10.Y-5.' gives
        ' Out(1) = 10 and Out(2) = −5.
        Do While icx < j
            If kazuk >= Nb Then
                Exit Do
            End If
            k = Asc(StrLine.Substring(icx, 1))
            If k = 88 Then 'X
                kazu = 1
            ElseIf k = 89 Then 'Y
                kazu = 2
            ElseIf k = 90 Then 'Z
                kazu = 3
            ElseIf k = 43 Or k = 45 Or k = 46 Or k >= 48 And k <= 57 Then
                If i = 0 Then
                    kazu = kazu + 1
                    kazuk = kazuk + 1
                End If
                ' GetNumeric consumes the number and leaves icx on the next character, hence
                ' Continue Do without the increment.
                GetNumeric(StrLine, j, icx, Out(kazu), tani)
                ' In addressed mode a number with no letter before it goes to Out(0) and is not
                ' counted.
                If i = 1 Then
                    If kazu > 0 Then
                        kazu = 0
                        kazuk = kazuk + 1
                    End If
                End If
                Continue Do
            End If
            icx = icx + 1
        Loop
        If kazuk = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same as GetData, but also reports through istat whether the line was addressed (1) or
    ''' positional (0).
    ''' </summary>
    Public Function GetData2(ByVal tani As Double, ByVal NCflag As Integer, ByVal StrLine As String, ByVal Nb As Integer, ByRef Out() As Double, ByRef istat As Integer) As Boolean
        Dim icx As Integer = 0, j As Integer, k As Integer, kazu As Integer, ii As Integer
        Dim kazuk As Integer = 0

        If StrLine.Substring(icx, 1) = "(" Then
            Return False
        End If
        If NCflag = 0 Then
            For k = 1 To Nb
                Out(k) = 0
            Next
        End If

        j = StrLine.Length
        ii = InStr(StrLine, "X")
        k = InStr(StrLine, "Y")
        If ii = 0 And k = 0 Then
            istat = 0
        Else
            istat = 1
        End If

        If istat = 0 And NCflag = 1 Then Return False

        Do While icx < j
            If kazuk >= Nb Then
                Exit Do
            End If
            k = Asc(StrLine.Substring(icx, 1))
            If k = 88 Then 'X
                kazu = 1
            ElseIf k = 89 Then 'Y
                kazu = 2
            ElseIf k = 90 Then 'Z
                kazu = 3
            ElseIf k = 43 Or k = 45 Or k = 46 Or k >= 48 And k <= 57 Then
                If istat = 0 Then
                    kazu = kazu + 1
                    kazuk = kazuk + 1
                End If
                GetNumeric(StrLine, j, icx, Out(kazu), tani)
                If istat = 1 Then
                    If kazu > 0 Then
                        kazu = 0
                        kazuk = kazuk + 1
                    End If
                End If
                Continue Do
            End If
            icx = icx + 1
        Loop
        If kazuk = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Like xyzijr, but it starts at icx itself rather than one past it and stops at nLen instead
    ''' of ncLen, so it can read a bare number with no letter before it.
    ''' </summary>
    Public Sub GetNumeric(ByVal StrLIne As String, ByVal nLen As Integer, ByRef icx As Integer, ByRef suma As Double, ByVal scl As Double)
        Dim num As Integer, i As Integer, minus As Double, sc As Double, suu As Double
        num = 0
        minus = 1
        sc = 10
        suu = 0
        Do While icx < nLen
            i = Asc(StrLIne.Substring(icx, 1))
            If i = 45 Then
                minus = -1
            ElseIf i = 46 Then
                num = 1
            ElseIf i = 43 Then
                minus = 1
            ElseIf i >= 48 And i <= 57 Then
                If num = 0 Then
                    suu = suu * 10 + i - 48
                Else
                    suu = suu + (i - 48) / sc
                    sc = sc * 10
                End If
            Else
                Exit Do
            End If
            icx = icx + 1
        Loop
        If num = 0 Then
            suu = suu * minus * scl
        Else
            suu = suu * minus
        End If
        suma = suu
    End Sub

    ''' <summary>
    ''' Estimates machining time and path length for a program file into NcTime, NcLeng and their
    ''' 0/1 splits. Each block is parsed by Tka62 and compared with Pmd: G92 resets Pmd without a
    ''' move, rapids take their slowest axis's time, and feed and arc moves take length over feed,
    ''' each move adding its fixed allowance. Returns 0, or 1 after a message when a feed move has
    ''' no F yet or any error occurs.
    ''' </summary>
    Public Function GetNcTime(ByVal FilePathX As String) As Integer
        Dim StrLineX As String
        Dim Code As Char
        Dim Pdt(3) As Double, dPds(3) As Double
        Dim preF As Integer
        Dim PreFada As Double
        Dim Psqr As Double
        Dim maxPt As Double
        Dim kintime As Double

        Try
            Ssr = New StreamReader(FilePathX)
            ' Rates and F are both divided by 60 before use, so rapid and feed times share one
            ' unit.
            FastXs = FastX / 60
            FastYs = FastY / 60
            FastZs = FastZ / 60
            NcTime = 0
            NcTime1 = 0
            NcTime0 = 0
            NcLeng = 0
            NcLeng1 = 0
            NcLeng0 = 0
            preF = 0
            PreFada = 0
            ' Modal start state: G00, G17, no compensation change, G90.
            igx(1) = 0
            igx(2) = 17
            igx(3) = 0
            igx(4) = 90

            hpp(1) = 0
            hpp(2) = 0
            hpp(3) = 0
            ' Copies two values, so Pmd(1) and Pmd(2) start at 0 and Pmd(3) keeps what it held.
            movf(2, hpp, Pmd)

            Do
                StrLineX = Ssr.ReadLine
                If StrLineX Is Nothing Then Exit Do
                ' Tka62 relies on ncLen being this line's length.
                ncLen = Len(StrLineX)
                If ncLen < 1 Then
                    Continue Do
                End If
                Code = StrLineX.Chars(0)
                If Code = "%" Or Code = "(" Then
                    Continue Do
                End If

                Call Tka62(NcTani, StrLineX)
                ' F is modal: a positive F replaces the feed, while a block without one (igx(9) =
                ' -1) keeps the last feed.
                If igx(9) > 0 Then  'Fada
                    preF = igx(9)
                    PreFada = preF / 60
                End If

                If igx(17) <> 0 Then
                    ' Linear moves that change no axis by 0.01 or more are skipped without time;
                    ' arcs are kept, since a full circle starts and ends at the same point.
                    If (Math.Abs(Pmd(1) - out(1)) < 0.01 And Math.Abs(Pmd(2) - out(2)) < 0.01 And Math.Abs(Pmd(3) - out(3)) < 0.01 And igx(1) < 2) Then 'danji
                        Continue Do
                    End If

                    ' G92 sets the current position. Z is taken only when nonzero, so an explicit
                    ' Z0 leaves Pmd(3) as it was.
                    If igx(5) = 92 Then
                        Pmd(1) = out(1) : Pmd(2) = out(2)
                        If out(3) <> 0 Then Pmd(3) = out(3)
                    Else
                        dPds(1) = Math.Abs(out(1) - Pmd(1))
                        dPds(2) = Math.Abs(out(2) - Pmd(2))
                        dPds(3) = Math.Abs(out(3) - Pmd(3))
                        If igx(1) = 0 Or igx(1) = 60 Then  'G00,G60
                            ' Axes move together at their own rates, so a rapid lasts as long as
                            ' its slowest axis. Example: dX 100 and dY 50 at 6000 each give 1 and
                            ' 0.5, so 1 plus G00Hosei is added.
                            Pdt(1) = dPds(1) / FastXs
                            Pdt(2) = dPds(2) / FastYs
                            Pdt(3) = dPds(3) / FastZs
                            If Pdt(1) > Pdt(2) Then
                                maxPt = Pdt(1)
                            Else
                                maxPt = Pdt(2)
                            End If
                            If maxPt < Pdt(3) Then maxPt = Pdt(3)
                            NcTime = NcTime + maxPt + G00Hosei
                            NcTime0 = NcTime0 + maxPt + G00Hosei
                            Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                            NcLeng = NcLeng + Psqr
                            NcLeng0 = NcLeng0 + Psqr

                        ElseIf igx(1) = 1 Then 'G01
                            Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                            NcLeng = NcLeng + Psqr
                            NcLeng1 = NcLeng1 + Psqr
                            If preF = 0 Then
                                If english Then
                                    MessageBox.Show("Ther is no Feed Rate in G01 mode.", "Confirmation")
                                Else
                                    MessageBox.Show("Ｇ０１で送り速度がありません。", "確認")
                                End If
                                Ssr.Close()
                                Return 1
                            End If
                            ' Example: 50 units at F600 give 50 / 10 = 5.
                            kintime = Psqr / PreFada
                            NcTime = NcTime + kintime + G01Hosei
                            NcTime1 = NcTime1 + kintime + G01Hosei

                        ElseIf igx(1) = 2 Or igx(1) = 3 Then
                            ' Arc length comes from GetArcLeng, which rebuilds the arc from Pmd
                            ' and includes any Z change.
                            Psqr = GetArcLeng()  'this is a function
                            NcLeng = NcLeng + Psqr
                            NcLeng1 = NcLeng1 + Psqr
                            If preF = 0 Then
                                If english Then
                                    MessageBox.Show("Ther is no Feed Rate in G02 or G03 mode.", "Confirmation")
                                Else
                                    MessageBox.Show("Ｇ０２またはＧ０３で送り速度がありません。", "確認")
                                End If
                                Ssr.Close()
                                Return 1
                            End If
                            kintime = Psqr / PreFada
                            NcTime = NcTime + kintime + G01Hosei
                            NcTime1 = NcTime1 + kintime + G01Hosei
                        End If
                        ' The end of a counted move becomes the start of the next.
                        movf(3, out, Pmd)
                    End If
                End If
            Loop While StrLineX IsNot Nothing
            Ssr.Close()
            Return 0

        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then Ssr.Close()
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' As GetNcTime, but a line starting with M98 or CALL is replaced by the whole file FilePathY,
    ''' read again from its start on every call. Lines in that file containing RTS are skipped.
    ''' </summary>
    Public Function GetNcTime2(ByVal FilePathX As String, ByVal FilePathY As String) As Integer
        Dim StrLineX As String, StrLineY As String
        Dim Code As Char
        Dim Pdt(3) As Double, dPds(3) As Double
        Dim preF As Integer
        Dim PreFada As Double
        Dim Psqr As Double
        Dim maxPt As Double
        Dim kintime As Double

        Try
            Ssr = New StreamReader(FilePathX)
            FastXs = FastX / 60
            FastYs = FastY / 60
            FastZs = FastZ / 60
            NcTime = 0
            NcTime1 = 0
            NcTime0 = 0
            NcLeng = 0
            NcLeng1 = 0
            NcLeng0 = 0
            preF = 0
            PreFada = 0
            igx(1) = 0
            igx(2) = 17
            igx(3) = 0
            igx(4) = 90

            hpp(1) = 0
            hpp(2) = 0
            hpp(3) = 0
            movf(2, hpp, Pmd)

            Do
                StrLineX = Ssr.ReadLine
                If StrLineX Is Nothing Then Exit Do
                ncLen = Len(StrLineX)
                If ncLen < 1 Then
                    Continue Do
                End If
                Code = StrLineX.Chars(0)
                If Code = "%" Or Code = "(" Then
                    Continue Do
                End If


                ' The called file is read in full at this point; calls inside it are not followed.
                If StrLineX.StartsWith("M98") Or StrLineX.StartsWith("CALL") Then
                    Dim Ssry As New StreamReader(FilePathY)
                    Do
                        StrLineY = Ssry.ReadLine
                        If StrLineY Is Nothing Then Exit Do
                        ncLen = Len(StrLineY)
                        If ncLen < 1 Then
                            Continue Do
                        End If
                        Code = StrLineY.Chars(0)
                        If Code = "%" Or Code = "(" Then
                            Continue Do
                        End If
                        If StrLineY.Contains("RTS") Then
                            Continue Do
                        End If

                        Call Tka62(NcTani, StrLineY)
                        If igx(9) > 0 Then  'Fada
                            preF = igx(9)
                            PreFada = preF / 60
                        End If

                        If igx(17) <> 0 Then
                            If (Math.Abs(Pmd(1) - out(1)) < 0.01 And Math.Abs(Pmd(2) - out(2)) < 0.01 And Math.Abs(Pmd(3) - out(3)) < 0.01 And igx(1) < 2) Then 'danji
                                Continue Do
                            End If

                            dPds(1) = Math.Abs(out(1) - Pmd(1))
                            dPds(2) = Math.Abs(out(2) - Pmd(2))
                            dPds(3) = Math.Abs(out(3) - Pmd(3))
                            If igx(1) = 0 Or igx(1) = 60 Then  'G00,G60
                                Pdt(1) = dPds(1) / FastXs
                                Pdt(2) = dPds(2) / FastYs
                                Pdt(3) = dPds(3) / FastZs
                                If Pdt(1) > Pdt(2) Then
                                    maxPt = Pdt(1)
                                Else
                                    maxPt = Pdt(2)
                                End If
                                If maxPt < Pdt(3) Then maxPt = Pdt(3)
                                NcTime = NcTime + maxPt + G00Hosei
                                NcTime0 = NcTime0 + maxPt + G00Hosei
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng0 = NcLeng0 + Psqr

                            ElseIf igx(1) = 1 Then 'G01
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G01 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０１で送り速度がありません。", "確認")
                                    End If
                                    Ssry.Close()
                                    ' Labx closes the main reader and returns 1.
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei

                            ElseIf igx(1) = 2 Or igx(1) = 3 Then
                                Psqr = GetArcLeng()  'this is a function
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G02 or G03 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０２またはＧ０３で送り速度がありません。", "確認")
                                    End If
                                    Ssry.Close()
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei
                            End If
                            movf(3, out, Pmd)
                        End If

                    Loop While StrLineY IsNot Nothing
                    Ssry.Close()

                Else
                    Call Tka62(NcTani, StrLineX)
                    If igx(9) > 0 Then  'Fada
                        preF = igx(9)
                        PreFada = preF / 60
                    End If

                    If igx(17) <> 0 Then
                        If (Math.Abs(Pmd(1) - out(1)) < 0.01 And Math.Abs(Pmd(2) - out(2)) < 0.01 And Math.Abs(Pmd(3) - out(3)) < 0.01 And igx(1) < 2) Then 'danji
                            Continue Do
                        End If

                        If igx(5) = 92 Then
                            Pmd(1) = out(1) : Pmd(2) = out(2)
                            If out(3) <> 0 Then Pmd(3) = out(3)
                        Else
                            dPds(1) = Math.Abs(out(1) - Pmd(1))
                            dPds(2) = Math.Abs(out(2) - Pmd(2))
                            dPds(3) = Math.Abs(out(3) - Pmd(3))
                            If igx(1) = 0 Or igx(1) = 60 Then  'G00,G60
                                Pdt(1) = dPds(1) / FastXs
                                Pdt(2) = dPds(2) / FastYs
                                Pdt(3) = dPds(3) / FastZs
                                If Pdt(1) > Pdt(2) Then
                                    maxPt = Pdt(1)
                                Else
                                    maxPt = Pdt(2)
                                End If
                                If maxPt < Pdt(3) Then maxPt = Pdt(3)
                                NcTime = NcTime + maxPt + G00Hosei
                                NcTime0 = NcTime0 + maxPt + G00Hosei
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng0 = NcLeng0 + Psqr

                            ElseIf igx(1) = 1 Then 'G01
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G01 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０１で送り速度がありません。", "確認")
                                    End If
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei

                            ElseIf igx(1) = 2 Or igx(1) = 3 Then
                                Psqr = GetArcLeng()  'this is a function
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G02 or G03 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０２またはＧ０３で送り速度がありません。", "確認")
                                    End If
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei
                            End If
                            movf(3, out, Pmd)
                        End If
                    End If
                End If

            Loop While StrLineX IsNot Nothing
            Ssr.Close()

            Return 0

        ' Reached only through GoTo when a feed move has no F; it lies inside the Try, so an error
        ' in Close is still caught.
        Labx:
            Ssr.Close()
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then Ssr.Close()
            Return 1
        End Try

    End Function


    ''' <summary>
    ''' As GetNcTime2, but the subprogram file is named by the call line itself and looked up in
    ''' dirName. A missing file ends the estimate with a message and a result of 1.
    ''' </summary>
    Public Function GetNcTime3(ByVal FilePathX As String) As Integer
        Dim StrLineX As String, StrLineY As String
        Dim Code As Char
        Dim Pdt(3) As Double, dPds(3) As Double
        Dim preF As Integer
        Dim PreFada As Double
        Dim Psqr As Double
        Dim maxPt As Double
        Dim kintime As Double

        Try
            Ssr = New StreamReader(FilePathX)
            FastXs = FastX / 60
            FastYs = FastY / 60
            FastZs = FastZ / 60
            NcTime = 0
            NcTime1 = 0
            NcTime0 = 0
            NcLeng = 0
            NcLeng1 = 0
            NcLeng0 = 0
            preF = 0
            PreFada = 0
            igx(1) = 0
            igx(2) = 17
            igx(3) = 0
            igx(4) = 90

            hpp(1) = 0
            hpp(2) = 0
            hpp(3) = 0
            movf(2, hpp, Pmd)

            Do
                StrLineX = Ssr.ReadLine
                If StrLineX Is Nothing Then Exit Do
                ncLen = Len(StrLineX)
                If ncLen < 1 Then
                    Continue Do
                End If
                Code = StrLineX.Chars(0)
                If Code = "%" Or Code = "(" Then
                    Continue Do
                End If


                If StrLineX.StartsWith("M98") Or StrLineX.StartsWith("CALL") Then
                    Dim FILE_NAMEx2 As String
                    If StrLineX.StartsWith("M98") Then
                        ' M98: the rest of the line with each P turned into O, so 'M98P1234'
                        ' becomes 'O1234'. CALL: everything after the first five characters, that
                        ' is after 'CALL' and one separator.
                        FILE_NAMEx2 = StrLineX.Substring(3, ncLen - 3)
                        FILE_NAMEx2 = FILE_NAMEx2.Replace("P", "O")
                    Else
                        FILE_NAMEx2 = StrLineX.Substring(5, ncLen - 5)
                    End If
                    ' dirName is joined with a backslash, so the derived name is taken relative to
                    ' that folder.
                    Dim FILE_NAMEp As String = dirName & "\" & FILE_NAMEx2

                    If Not File.Exists(FILE_NAMEp) Then
                        If english Then
                            MessageBox.Show("Ther is not a Subprogram.  " & FILE_NAMEp, "Confirmation")
                        Else
                            MessageBox.Show("サブプログラムがありません。" & FILE_NAMEp, "確認")
                        End If
                        Ssr.Close()
                        Return 1
                    End If
                    Dim Ssry As New StreamReader(FILE_NAMEp)

                    Do
                        StrLineY = Ssry.ReadLine
                        If StrLineY Is Nothing Then Exit Do
                        ncLen = Len(StrLineY)
                        If ncLen < 1 Then
                            Continue Do
                        End If
                        Code = StrLineY.Chars(0)
                        If Code = "%" Or Code = "(" Then
                            Continue Do
                        End If

                        If StrLineY.Contains("RTS") Then
                            Continue Do
                        End If

                        Call Tka62(NcTani, StrLineY)
                        If igx(9) > 0 Then  'Fada
                            preF = igx(9)
                            PreFada = preF / 60
                        End If

                        If igx(17) <> 0 Then
                            If (Math.Abs(Pmd(1) - out(1)) < 0.01 And Math.Abs(Pmd(2) - out(2)) < 0.01 And Math.Abs(Pmd(3) - out(3)) < 0.01 And igx(1) < 2) Then 'danji
                                Continue Do
                            End If

                            dPds(1) = Math.Abs(out(1) - Pmd(1))
                            dPds(2) = Math.Abs(out(2) - Pmd(2))
                            dPds(3) = Math.Abs(out(3) - Pmd(3))
                            If igx(1) = 0 Or igx(1) = 60 Then  'G00,G60
                                Pdt(1) = dPds(1) / FastXs
                                Pdt(2) = dPds(2) / FastYs
                                Pdt(3) = dPds(3) / FastZs
                                If Pdt(1) > Pdt(2) Then
                                    maxPt = Pdt(1)
                                Else
                                    maxPt = Pdt(2)
                                End If
                                If maxPt < Pdt(3) Then maxPt = Pdt(3)
                                NcTime = NcTime + maxPt + G00Hosei
                                NcTime0 = NcTime0 + maxPt + G00Hosei
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng0 = NcLeng0 + Psqr

                            ElseIf igx(1) = 1 Then 'G01
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G01 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０１で送り速度がありません。", "確認")
                                    End If
                                    Ssry.Close()
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei

                            ElseIf igx(1) = 2 Or igx(1) = 3 Then
                                Psqr = GetArcLeng()  'this is a function
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G02 or G03 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０２またはＧ０３で送り速度がありません。", "確認")
                                    End If
                                    Ssry.Close()
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei
                            End If
                            movf(3, out, Pmd)
                        End If

                    Loop While StrLineY IsNot Nothing
                    Ssry.Close()

                Else
                    Call Tka62(NcTani, StrLineX)
                    If igx(9) > 0 Then  'Fada
                        preF = igx(9)
                        PreFada = preF / 60
                    End If

                    If igx(17) <> 0 Then
                        If (Math.Abs(Pmd(1) - out(1)) < 0.01 And Math.Abs(Pmd(2) - out(2)) < 0.01 And Math.Abs(Pmd(3) - out(3)) < 0.01 And igx(1) < 2) Then 'danji
                            Continue Do
                        End If

                        If igx(5) = 92 Then
                            Pmd(1) = out(1) : Pmd(2) = out(2)
                            If out(3) <> 0 Then Pmd(3) = out(3)
                        Else
                            dPds(1) = Math.Abs(out(1) - Pmd(1))
                            dPds(2) = Math.Abs(out(2) - Pmd(2))
                            dPds(3) = Math.Abs(out(3) - Pmd(3))
                            If igx(1) = 0 Or igx(1) = 60 Then  'G00,G60
                                Pdt(1) = dPds(1) / FastXs
                                Pdt(2) = dPds(2) / FastYs
                                Pdt(3) = dPds(3) / FastZs
                                If Pdt(1) > Pdt(2) Then
                                    maxPt = Pdt(1)
                                Else
                                    maxPt = Pdt(2)
                                End If
                                If maxPt < Pdt(3) Then maxPt = Pdt(3)
                                NcTime = NcTime + maxPt + G00Hosei
                                NcTime0 = NcTime0 + maxPt + G00Hosei
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng0 = NcLeng0 + Psqr

                            ElseIf igx(1) = 1 Then 'G01
                                Psqr = Math.Sqrt(dPds(1) * dPds(1) + dPds(2) * dPds(2) + dPds(3) * dPds(3))
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G01 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０１で送り速度がありません。", "確認")
                                    End If
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei

                            ElseIf igx(1) = 2 Or igx(1) = 3 Then
                                Psqr = GetArcLeng()  'this is a function
                                NcLeng = NcLeng + Psqr
                                NcLeng1 = NcLeng1 + Psqr
                                If preF = 0 Then
                                    If english Then
                                        MessageBox.Show("Ther is no Feed Rate in G02 or G03 mode.", "Confirmation")
                                    Else
                                        MessageBox.Show("Ｇ０２またはＧ０３で送り速度がありません。", "確認")
                                    End If
                                    GoTo Labx
                                End If
                                kintime = Psqr / PreFada
                                NcTime = NcTime + kintime + G01Hosei
                                NcTime1 = NcTime1 + kintime + G01Hosei
                            End If
                            movf(3, out, Pmd)
                        End If
                    End If
                End If

            Loop While StrLineX IsNot Nothing
            Ssr.Close()

            Return 0

        Labx:
            Ssr.Close()
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then Ssr.Close()
            Return 1
        End Try

    End Function

    ''' <summary>
    ''' Length of the current arc block, treating a Z change as a helix: the plane length and the
    ''' rise are combined as the sides of a right triangle. Example: plane length 30 and a Z change
    ''' of 40 give 50. The arc is rebuilt through trarc2 from Pmd, so out and igx must still hold
    ''' the block.
    ''' </summary>
    Public Function GetArcLeng() As Double
        Dim dPs1 As Arc, gg As Double
        Dim hh As Double
        dPs1 = trarc2(New Pnt(Pmd(1), Pmd(2)))
        gg = dPs1.Leng
        hh = out(3) - Pmd(3)
        Return Math.Sqrt(gg * gg + hh * hh)
    End Function

    ''' <summary>
    ''' Plots the NC program into File10 for FormGraphCircle, offset by the tool radius CutR that the
    ''' calling window's analysis has just stored, with approach moves as arrows. Returns 0, or 1 on
    ''' any error.
    ''' </summary>
    Public Function ncplotC(ByVal FilePath As String) As Integer
        Dim ireccod As Integer
        Try
            ' Opens File10 in Curdr; ncplot writes through this shared Ssw, and the end marker
            ' -9999 follows.
            Ssw = New StreamWriter(Curdr & "\File10")
            ' iar = 1 makes the moves that start and end compensation 1013 records, with CutR as
            ' their extra value.
            ireccod = ncplot(FilePath, CutR, 1, NcTani)
            Ssw.WriteLine("-9999")
            Ssw.Close()
            Return ireccod
        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssw IsNot Nothing Then Ssw.Close()
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' Plots the NC program Nnm into Ssw, which the caller opens and closes, without offset. Os scales
    ''' numbers without a decimal point. Plot 1 starts a fresh Area1; later plots widen it.
    ''' </summary>
    Public Function ncplotX(ByVal ii As Integer, ByVal Os As Double, ByVal Nnm As String) As Integer
        ' Area1 is cleared only for the first plot, so later plots add to the same extent.
        If ii = 1 Then Area1.clear()
        ' Offset 0 and iar 0: compensation words still change state, but offsets stay on the
        ' programmed path and no arrows are written.
        Return ncplot(Nnm, 0, 0, Os)
    End Function

    ''' <summary>
    ''' Reads the program as GetNcTime does and hands every moving block to tk300, which writes the
    ''' plot records to Ssw. A full circle also gets a 1014 record with its centre and radius.
    ''' </summary>
    Private Function ncplot(ByVal FilePathX As String, ByVal off As Double, ByVal iar As Integer, ByVal tani As Double) As Integer
        Dim rdline As String
        Dim cir(3) As Double
        Try
            Ssr = New StreamReader(FilePathX)
            ' Same start state as GetNcTime, plus a fresh previous element and compensation off;
            ' itype 1 with a new LL1 makes the first move start at that line's end point.
            igx(1) = 0
            igx(2) = 17
            igx(3) = 0
            igx(4) = 90
            Pmd(1) = 0 : Pmd(2) = 0 : Pmd(3) = 0
            iofc = 0 : iofs = 0 : itype = 1
            LL1 = New Line : AA1 = New Arc
            ' The three Z levels restart at 0.
            oz = 0 : az = 0 : bz = 0
            Do
                rdline = Ssr.ReadLine
                If rdline Is Nothing Then Exit Do
                ncLen = Len(rdline)
                If ncLen < 1 Then Continue Do
                If rdline.StartsWith("%") Or rdline.StartsWith("(") Then Continue Do

                Call Tka62(tani, rdline)
                ' Blocks without coordinates change only modal state and produce no record.
                If igx(17) = 0 Then Continue Do
                If igx(5) = 92 Then
                    Pmd(1) = out(1) : Pmd(2) = out(2)
                    If out(3) <> 0 Then Pmd(3) = out(3)
                    ' bz takes the new Z so that the next block's start height, which is az after
                    ' tk300's shift, matches the G92 position.
                    bz = Pmd(3)
                    Continue Do
                End If
                ' 全円: the end is the start, so the centre is the start plus I and J.
                If igx(1) >= 2 And igx(14) = 0 And Math.Abs(out(1) - Pmd(1)) < 0.001 And Math.Abs(out(2) - Pmd(2)) < 0.001 Then
                    ' Radius is the length of (I, J).
                    cir(1) = Pmd(1) + out(4)
                    cir(2) = Pmd(2) + out(5)
                    cir(3) = Math.Sqrt(out(4) * out(4) + out(5) * out(5))
                    Area1.Crcl(cir)
                    Ssw.WriteLine("1014")
                    ' Record 1014 holds centre x, y, height, radius and a trailing 1. The circle
                    ' then still passes through tk300 as a normal arc.
                    Ssw.WriteLine(cir(1) & " " & cir(2) & " " & out(3) & " " & cir(3) & " 1")
                End If
                ' iap is 1 here, so rapid moves are written as 1012; the offset also serves as the
                ' arrow length.
                If tk300(off, iar, 1, 0, off, off) = 1 Then
                    Ssr.Close()
                    Return 1
                End If
                ' Pmd must follow out so that the next block's incremental values, start point and
                ' full-circle test use this end point.
                movf(3, out, Pmd)
            Loop
            Ssr.Close()
            Return 0
        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then Ssr.Close()
            Return 1
        End Try
    End Function

End Module
