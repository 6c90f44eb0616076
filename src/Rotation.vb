''' <summary>
''' Rotates the ByRef point about the centre by an angle in degrees, overwriting the caller's
''' coordinates in place.
''' </summary>
Module Rotation
    '点(dblX,dblY)を中心(dblCenterX,dblCenterY)の周りに反時計回りに回転する Public Sub

    Public Sub MojiRotation(ByVal dblCenterX As Double, _
                            ByVal dblCenterY As Double, _
                            ByRef dblX As Double, _
                            ByRef dblY As Double, _
                            ByVal dblKakudo As Double)

        Dim dblRad As Double = dblKakudo * Math.PI / 180      '度をラジアンに
        Dim dblDx As Double = dblX - dblCenterX
        Dim dblDy As Double = dblY - dblCenterY

        ' Centre (0, 0), point (1, 0) and 90 degrees give (0, 1), up to rounding.
        dblX = dblCenterX + dblDx * Math.Cos(dblRad) - dblDy * Math.Sin(dblRad)
        dblY = dblCenterY + dblDx * Math.Sin(dblRad) + dblDy * Math.Cos(dblRad)
    End Sub
End Module
