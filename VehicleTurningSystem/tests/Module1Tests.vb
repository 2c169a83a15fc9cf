''' <summary>
''' The sweep maths of Module1 and the rounding of the sweep count, with values worked by hand.
''' </summary>
Public Class Module1Tests

    <Fact>
    Public Sub StraightTravelKeepsTheBackOnTheAxisAtTheCircleOfTheWheelbase()
        ' The angle at the previous front between the new front and the previous back is π, so
        ' TurningA is Atan(Sin(π) / 13) ≈ 0. The back is the hit of the circle r 6 × 1.02 = 6.12
        ' around (1, 0) with y = 0 nearer to (-6, 0): x = 1 - 6.12.
        Dim r = SweepPath(1, 0, 6, 0, 0, -6, 0, 2.5, True, True, 1, 1, 0)
        Assert.Equal(2, r.Solution)
        Assert.Equal(-5.12, r.CenterBackpoint.x, 9)
        Assert.Equal(0, r.CenterBackpoint.y, 9)
        Assert.Equal(0, r.TurningAngle, 9)
    End Sub

    <Fact>
    Public Sub ATurnGivesTheMeanFrontWheelAngleOfTheRearRadius()
        ' Front (0,0) -> (1,1), back (-6.12,0): PartAngle 3π/4, CL √2, so
        ' TurningA = Atan((√2/2) / (12/√2 + √2/2)) = Atan(1/13). The back stays on y = 0 at 6.12
        ' from (1,1): x = 1 - √(6.12² - 1) = -5.037748, chord 1.082252,
        ' R = (chord/2) / Sin(Atan(1/13)) = 0.541126 × √170 = 7.055420,
        ' wheels Atan(6 / (R ∓ 1.25)) = 0.801879 and 0.625615 rad, mean 40.89468°.
        Dim r = SweepPath(1, 1, 6, 0, 0, -6.12, 0, 2.5, True, True, 1, 1, 0)
        Assert.Equal(-5.037748, r.CenterBackpoint.x, 6)
        Assert.Equal(0, r.CenterBackpoint.y, 9)
        Assert.Equal(0.801879, r.LeftFrontwheelAngle, 6)
        Assert.Equal(0.625615, r.RightFrontwheelAngle, 6)
        Assert.Equal(40.89468, r.TurningAngle, 5)
    End Sub

    <Fact>
    Public Sub ASteeredLastAxleTurnsTheBackByTheSharedAngle()
        ' Straight travel gives the back (-5.12, 0), 0.88 from (-6, 0), heading 0 towards the
        ' front; the steered last axle turns that by -glbTurningAngle about (-6, 0).
        Dim saved = glbTurningAngle
        Try
            glbTurningAngle = 0.1
            Dim r = SweepPath(1, 0, 6, 0, 0, -6, 0, 2.5, False, True, 2, 4, 1)
            Assert.Equal(-6 + 0.88 * Math.Cos(0.1), r.CenterBackpoint.x, 9)
            Assert.Equal(-0.88 * Math.Sin(0.1), r.CenterBackpoint.y, 9)
            Assert.Equal(-0.1, r.LeftBackwheelAngle, 9)
            Assert.Equal(-5.729578, r.TurningAngle, 6)
        Finally
            glbTurningAngle = saved
        End Try
    End Sub

    ' A = (1,0), B = (0,0): the signed angle at B is the direction of C.
    <Theory>
    <InlineData(1, 1, Math.PI / 4)>
    <InlineData(-1, 1, 3 * Math.PI / 4)>
    <InlineData(-1, -1, -3 * Math.PI / 4)>
    <InlineData(1, -1, -Math.PI / 4)>
    <InlineData(0, 1, Math.PI / 2)>
    <InlineData(0, -1, -Math.PI / 2)>
    Public Sub GetAnglesweepGivesTheSignedAngleInEachQuadrant(ByVal cx As Double, ByVal cy As Double, ByVal expected As Double)
        Assert.Equal(expected, GetAnglesweep(1, 0, 0, 0, cx, cy), 9)
    End Sub

    ' Circle (0,0) r 1 and the line y from x = -2 to 2: t = (16 ± √(256 - 64 × (3 + y²))) / 32.
    <Theory>
    <InlineData(0, 2, 1, 0, -1, 0)>
    <InlineData(1, 1, 0, 1, 0, 0)>
    <InlineData(2, 0, 0, 0, 0, 0)>
    Public Sub FindLineCircleIntersectionsCountsAndGivesTheHits(ByVal y As Double, ByVal hits As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        Dim ix1, iy1, ix2, iy2 As Double
        Assert.Equal(hits, FindLineCircleIntersections(0, 0, 1, -2, y, 2, y, ix1, iy1, ix2, iy2))
        Assert.Equal({x1, y1, x2, y2}, {ix1, iy1, ix2, iy2})
    End Sub

    ' Line1 (0,0)-(2,2) against Line2: crossing at U1 = U2 = 0.5; parallel (denominator 0, no
    ' point); a short Line2 that the line of Line1 meets at U2 = 2, beyond its end.
    <Theory>
    <InlineData(0, 2, 2, 0, True, 1, 1)>
    <InlineData(0, 1, 2, 3, False, 0, 0)>
    <InlineData(0, 2, 0.5, 1.5, False, 1, 1)>
    Public Sub FindLineIntersection_SweepCrossesOnlyInsideBothSegments(ByVal x As Double, ByVal y As Double, ByVal x2 As Double, ByVal y2 As Double, ByVal cross As Boolean, ByVal px As Double, ByVal py As Double)
        Dim p = FindLineIntersection_Sweep(New TDLine With {.x = 0, .y = 0, .x2 = 2, .y2 = 2}, New TDLine With {.x = x, .y = y, .x2 = x2, .y2 = y2})
        Assert.Equal(cross, p.cross)
        Assert.Equal({px, py}, {p.x, p.y})
    End Sub

    <Theory>
    <InlineData(11, True, 15)>
    <InlineData(23, True, 25)>
    <InlineData(10, True, 10)>
    <InlineData(13, False, 10)>
    <InlineData(10, False, 10)>
    Public Sub RoundToValueRoundsToTheStepUpOrDown(ByVal value As Double, ByVal up As Boolean, ByVal expected As Double)
        Using form As New FrmVehicles()
            Assert.Equal(expected, form.RoundToValue(value, 5, up))
        End Using
    End Sub

End Class
