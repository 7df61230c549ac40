''' <summary>
'''  ２点からエリアを作る
''' </summary>
Public Class Box
    ''' <summary>
    ''' After either parameterised constructor, BoxP1 is the lower-left corner and BoxP2 the
    ''' upper-right. The P1 and P2 setters and unary minus can break this order.
    ''' </summary>
    Dim BoxP1 As Pnt                  '始点
    Dim BoxP2 As Pnt                  '終点
    ''' <summary>
    ''' 準備
    ''' </summary>
    Public Sub New()
        '始点と終点
        BoxP1 = New Pnt(0.0, 0.0)
        ' The default box spans (0,0) to (1,1).
        BoxP2 = New Pnt(1.0, 1.0)
    End Sub
    ''' <summary>
    ''' 二つの点から長方形を作る
    ''' </summary>
    ''' <param name="pnt1"></param>
    ''' <param name="pnt2"></param>
    Public Sub New(ByVal pnt1 As Pnt, ByVal pnt2 As Pnt)
        '始点と終点
        Dim ax, ay, bx, by As Double
        ax = pnt1.X
        ay = pnt1.Y
        bx = pnt2.X
        by = pnt2.Y
        ' Seiretu reorders the coordinates in place. For example, the points (5,1) and (2,4) give
        ' P1 (2,1) and P2 (5,4).
        Call Seiretu(ax, ay, bx, by)
        BoxP1 = New Pnt(ax, ay)
        BoxP2 = New Pnt(bx, by)
    End Sub
    ''' <summary>
    ''' 二つの点から長方形を作る
    ''' </summary>
    ''' <param name="x1">Ｐ1のＸ座標</param>
    ''' <param name="y1">Ｐ1のＹ座標</param>
    ''' <param name="x2">Ｐ2のＸ座標</param>
    ''' <param name="y2">Ｐ2のＹ座標</param>
    Public Sub New(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        '始点と終点
        Call Seiretu(x1, y1, x2, y2)
        BoxP1 = New Pnt(x1, y1)
        BoxP2 = New Pnt(x2, y2)
    End Sub
    ''' <summary>
    ''' プロパティ
    ''' </summary>
    ''' <returns>Ｐ1</returns>
    Public Property P1() As Pnt
        Get
            Return BoxP1
        End Get
        Set(ByVal Value As Pnt)
            BoxP1 = Value
        End Set
    End Property
    ''' <summary>
    ''' プロパティ
    ''' </summary>
    ''' <returns>Ｐ2</returns>
    Public Property P2() As Pnt
        Get
            Return BoxP2
        End Get
        Set(ByVal Value As Pnt)
            BoxP2 = Value
        End Set
    End Property
    ''' <summary>
    ''' 整列させる
    ''' </summary>
    ''' <param name="ax">Ｘ（数値が小さい）</param>
    ''' <param name="ay">Ｙ（数値が小さい）</param>
    ''' <param name="bx">Ｘ（数値が大きい）</param>
    ''' <param name="by">Ｙ（数値が大きい）</param>
    Private Sub Seiretu(ByRef ax As Double, ByRef ay As Double, ByRef bx As Double, ByRef by As Double)
        ' The inputs are copied first because all four parameters are ByRef and are overwritten
        ' below.
        Dim x1, y1, x2, y2 As Double
        x1 = ax
        y1 = ay
        x2 = bx
        y2 = by
        '
        If x1 < x2 Then
            ax = x1
            bx = x2
        Else
            ax = x2
            bx = x1
        End If
        '
        If y1 < y2 Then
            ay = y1
            by = y2
        Else
            ay = y2
            by = y1
        End If
    End Sub
    ''' <summary>
    ''' 指定したBoxが反転している場合、正常な状態にする
    ''' </summary>
    ''' <returns>Box</returns>
    Public Function init() As Box
        ' Returns a new normalised box and leaves this box unchanged.
        Dim box1 As New Box()
        Dim p1 As Pnt
        Dim p2 As Pnt
        Dim x1, x2, y1, y2 As Double
        p1 = BoxP1
        p2 = BoxP2
        If p1.X < p2.X Then
            x1 = p1.X
            x2 = p2.X
        Else
            x1 = p2.X
            x2 = p1.X
        End If
        If p1.Y < p2.Y Then
            y1 = p1.Y
            y2 = p2.Y
        Else
            y1 = p2.Y
            y2 = p1.Y
        End If
        '
        box1.P1 = New Pnt(x1, y1)
        box1.P2 = New Pnt(x2, y2)
        Return box1
    End Function
    ''' <summary>
    ''' 反転
    ''' </summary>
    ''' <param name="box1"></param>
    ''' <returns></returns>
    Public Overloads Shared Operator -(ByVal box1 As Box) As Box
        ' Swapping the corners reverses the sign of Vec.
        Dim box2 As New Box()
        box2.P1 = box1.P2
        box2.P2 = box1.P1
        Return box2
    End Operator

    Public Function Vec() As Pnt
        Vec = BoxP2 - BoxP1
    End Function
    ''' <summary>
    '''  開始・終点の座標を＋・－Ｌ
    ''' </summary>
    ''' <param name="AddL">追加</param>
    ''' <returns></returns>
    Public Function AddLen(ByVal AddL As Double) As Box
        ' With P1 as the lower-left corner, each side moves outward by AddL. A negative AddL
        ' shrinks the box.
        Dim BX As New Box()
        BX.P1.X = BoxP1.X - AddL
        BX.P1.Y = BoxP1.Y - AddL
        BX.P2.X = BoxP2.X + AddL
        BX.P2.Y = BoxP2.Y + AddL
        Return BX
    End Function
    ''' <summary>
    ''' ４つの線に分割
    ''' </summary>
    ''' <param name="LinX">Lineの配列</param>
    Public Sub Get4Line(ByRef LinX() As Line)
        ' On a normalised box the edges are: 1 bottom, 2 left, 3 top and 4 right. LinX(1) to
        ' LinX(4) must already hold Line objects, because only their fields are set here.
        LinX(1).SP = BoxP1
        LinX(1).EP.X = BoxP2.X
        LinX(1).EP.Y = BoxP1.Y
        '
        LinX(2).SP = BoxP1
        LinX(2).EP.X = BoxP1.X
        LinX(2).EP.Y = BoxP2.Y
        '
        LinX(3).SP = BoxP2
        LinX(3).EP.X = BoxP1.X
        LinX(3).EP.Y = BoxP2.Y
        '
        LinX(4).SP = BoxP2
        LinX(4).EP.X = BoxP2.X
        LinX(4).EP.Y = BoxP1.Y
    End Sub
    '=====================================================

    ''' <summary>
    ''' Boxとlin1との交点
    ''' </summary>
    ''' <param name="lin1">直線</param>
    ''' <param name="flag">0:交点なし　1:あり</param>
    ''' <param name="lin2">Boxとlin1との交点</param>
    Public Sub Intsec(ByVal lin1 As Line, ByRef flag As Integer, ByRef lin2 As Line)
        Dim LinX(4) As Line
        Dim I As Integer
        Dim PntX(2) As Pnt
        '
        Dim K As Integer
        Dim Sta As Integer
        Dim Sta1 As Double
        Dim Sta2 As Double
        ' The lines and points are created beforehand so that Get4Line and Line.Intsec have
        ' existing objects to fill.
        LinX(1) = New Line()
        LinX(2) = New Line()
        LinX(3) = New Line()
        LinX(4) = New Line()
        PntX(1) = New Pnt()
        PntX(2) = New Pnt()

        Call Get4Line(LinX)
        ' K indexes the next free slot in PntX. Only Sta values 2 and 4 count as hits, and the
        ' loop stops once two points are found.
        K = 1
        flag = 0
        For I = 1 To 4
            Call LinX(I).Intsec(lin1, PntX(K), Sta, Sta1, Sta2)
            If Sta = 2 Or Sta = 4 Then K = K + 1
            If K >= 3 Then Exit For
        Next
        ' Two hits form lin2. It is reversed with unary minus when lin1 * lin2 is negative, so
        ' that product is never negative for the result.
        If K >= 3 Then
            flag = 1
            lin2 = New Line(PntX(1), PntX(2))
            If lin1 * lin2 < 0.0 Then
                lin2 = -lin2
            End If
        End If
        '
    End Sub
End Class
