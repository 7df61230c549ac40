''' <summary>
'''  ３次元の点
''' </summary>
Public Class Pnt3D
    Public Property X As Double
    Public Property Y As Double
    Public Property Z As Double

    ''' <summary>
    ''' Ｘ、Ｙ、Ｚを配列 a(1..3) にセット
    ''' </summary>
    Public Sub toArray(ByRef a() As Double)
        a(1) = X
        a(2) = Y
        a(3) = Z
    End Sub
End Class
