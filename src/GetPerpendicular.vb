''' <summary>
''' Returns the signed perpendicular distance from point (dblX, dblY) to the infinite line through
''' the two given points, using the line form A·x + B·y + C = 0 divided by sqrt(A² + B²). For line
''' (0,0)-(2,0) and point (1,3): A=0, B=-2, C=0, result -6/2 = -3, the sign showing the side.
''' Coincident endpoints make the divisor zero, giving NaN or infinity.
''' </summary>
Module GetPerpendicular
    '垂線の長さを求める Public Function

    Public Function GetPerpendicular(ByVal dblLineX1 As Double, _
                                     ByVal dblLineY1 As Double, _
                                     ByVal dblLineX2 As Double, _
                                     ByVal dblLineY2 As Double, _
                                     ByVal dblX As Double, _
                                     ByVal dblY As Double) As Double

        'dblLineX1,dblLineY1,dblLineX2,dblLineY2，外に出る点(X,Y)

        Dim dblA As Double
        Dim dblB As Double
        Dim dblC As Double
        Dim dblD As Double

        'ベクトル（dblA,dblB）と（dblX-dblLineX1,dblY-dblLineY1）の内積
        'をベクトルの大きさで割ったもの（符号付き）が垂線の長さ

        dblA = CDec(dblLineY2) - CDec(dblLineY1)                        'yb-ya
        dblB = CDec(dblLineX1) - CDec(dblLineX2)                        'xa-xb
        dblC = -(CDec(dblA) * CDec(dblLineX1) + CDec(dblB) * CDec(dblLineY1))     '-(dblA * xa + dblB * ya)

        dblD = (CDec(dblA) * CDec(dblX) + CDec(dblB) * CDec(dblY) + CDec(dblC)) / Math.Sqrt(Math.Pow(CDec(dblA), 2) + Math.Pow(CDec(dblB), 2))


        Return dblD
    End Function
End Module
