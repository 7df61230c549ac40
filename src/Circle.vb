''' <summary>
'''  円
''' </summary>
Public Class Circle

    ''' <summary>
    ''' Centre and radius. Arc.toCir and Arc.intAA build Circle objects from an arc's centre and
    ''' radius.
    ''' </summary>
    Dim Cpnt As Pnt        ' "Cpnt"    中心点
    Dim Rad As Double      ' "r"       半径

    ''' <summary>
    '''  中心点０、半径１で初期化
    ''' </summary>
    Public Sub New()
        Cpnt = New Pnt(0.0, 0.0)     ' "Cpnt"    中心点
        Rad = 1.0                    ' "r"       半径
    End Sub
    ''' <summary>
    ''' 中心点Cpと半径radiusの円
    ''' </summary>
    ''' <param name="Cp">中心点</param>
    ''' <param name="radius">半径</param>
    Public Sub New(ByVal Cp As Pnt, ByVal radius As Double)
        Cpnt = Cp
        Rad = radius
    End Sub
    ''' <summary>
    ''' 　中心点と半径をセット
    ''' </summary>
    ''' <param name="Cpx">中心点のＸ座標</param>
    ''' <param name="Cpy">中心点のＹ座標</param>
    ''' <param name="radius">半径</param>
    Public Sub New(ByVal Cpx As Double, ByVal Cpy As Double, ByVal radius As Double)
        Cpnt = New Pnt(Cpx, Cpy)
        Rad = radius
    End Sub
    Public Sub New(aa() As Double)
        Cpnt = New Pnt(aa(1), aa(2))  ' Cpx, Cpy    中心点
        Rad = aa(3)                   '半径
    End Sub
    ''' <summary>
    ''' 中心点
    ''' </summary>
    ''' <returns></returns>
    Public Property Cpt() As Pnt
        Get
            Return Cpnt
        End Get
        Set(ByVal Value As Pnt)
            Cpnt = Value
        End Set
    End Property
    ''' <summary>
    ''' 半径
    ''' </summary>
    ''' <returns></returns>
    Public Property R() As Double
        Get
            R = Rad
        End Get
        Set(ByVal Value As Double)
            Rad = Value
        End Set
    End Property


    Public Sub Copy(ByVal c1 As Circle)
        Cpnt = c1.Cpt
        Rad = c1.R
    End Sub

    ''' <summary>
    ''' The array is passed ByVal, but arrays are reference types, so the caller still sees elements
    ''' 1 to 3 filled.
    ''' </summary>
    Public Sub toArray(ByVal aa() As Double)
        aa(1) = Cpnt.X           ' Cpx    中心点のX座標
        aa(2) = Cpnt.Y           ' Cpy         Y
        aa(3) = Rad              ' 半径
    End Sub
    ''' <summary>
    ''' 円と円の交点
    ''' </summary>
    ''' <param name="Crcl2">交点をとる円</param>
    ''' <param name="p1">交点１</param>
    ''' <param name="p2">交点２</param>
    ''' <returns>0:なし 1:接する 2:交差する</returns>
    Public Function Intsect(ByVal Crcl2 As Circle, ByRef p1 As Pnt, ByRef p2 As Pnt) As Integer
        Dim Ka, k0 As Double
        Dim Cx1, Cx2 As Double
        Dim Cy2 As Double
        Dim Lx As Circle
        Dim Ly As Circle
        Dim p0 As Pnt
        Dim pc As Pnt
        Dim p3 As New Pnt
        '==========
        Intsect = 0
        ' A zero or negative radius on either circle gives 0, meaning no intersection.
        If Me.Rad <= 0.0 Or Crcl2.Rad <= 0.0 Then
            Intsect = 0                                   ' なし
            Exit Function
        End If
        '大小の判定
        If Me.Rad <= Crcl2.R Then
            ' Lx is the smaller circle, so Cy2 below is never negative.
            Lx = Me
            Ly = Crcl2
        Else
            Lx = Crcl2                       ' 半径Lx<=Ly
            Ly = Me
        End If
        Cx1 = Lx.Cpt.Leng(Ly.Cpt)            ' 中心点相互間の長さ
        Cx2 = Lx.R + Ly.R
        Cy2 = Ly.R - Lx.R
        ' Tangency is accepted within 0.00052. p0 points from Lx's centre toward Ly's, and is
        ' flipped for internal tangency. For example, r 1 at (0,0) and r 3 at (2,0) give p1 =
        ' (-1,0), which lies on both circles.
        If Math.Abs(Cx1 - Cx2) <= 0.00052 Or Math.Abs(Cx1 - Cy2) <= 0.00052 Then
            p0 = Ly.Cpt - Lx.Cpt
            p0 = p0.Init()
            If Cx1 < Ly.R Then
                p0 = -p0
            End If
            p1 = Lx.Cpt + Lx.R * p0              ' 接点
            p2 = p1
            Intsect = 1
            Exit Function
        ElseIf Cx1 > Cx2 Or Cx1 < Cy2 Then      ' 交差しない
            Intsect = 0
            Exit Function
        End If

        ' By the law of cosines, Ka is the cosine of the angle at Lx's centre. pc lies Lx.R·Ka
        ' along the centre line, and the two points lie ±Lx.R·sin on the perpendicular p3. For
        ' example, r 5 at (0,0) and (6,0) give Ka 0.6, pc (3,0) and points (3,4) and (3,-4).
        Ka = Lx.R * Lx.R + Cx1 * Cx1 - Ly.R * Ly.R    ' k
        Ka = Ka / (2.0 * Lx.R * Cx1)

        Cx1 = Lx.R * Ka
        p0 = Ly.Cpt - Lx.Cpt
        p0 = p0.Init()
        pc = Lx.Cpt + Cx1 * p0
        p3.X = -p0.Y
        p3.Y = p0.X

        ' The lower bound on Ka changes only k0. pc was already computed from the original Ka.
        If Math.Abs(Ka) < 0.00052 Then Ka = 0.00052
        k0 = Math.Sqrt(1.0 - Ka * Ka)
        Cx1 = Lx.R * k0

        p1 = pc + Cx1 * p3
        p2 = pc - Cx1 * p3
        Intsect = 2                              ' 交差する
        Exit Function
    End Function

End Class
