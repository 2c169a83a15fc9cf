Option Explicit On
Imports MicroStationDGN
Imports System.Math

Module Module1


    Public PresentCadVersion As String
    Public CADAppCon As Object
    Public WithEvents CADApp As MicroStationDGN.Application
    Public objDoc As Object

    ''' <summary>
    ''' Shared state read by SweepPath as the rear-steer angle.
    ''' </summary>
    Public glbTurningAngle As Double




#Region "Connect To Microstation"

    Public Function isMicrostationRunning() As Boolean

        'if microstation is runing then return true, else return false

        Dim bRunning As Boolean = True

        Try
            Dim MicrostationApp As Object
            Dim strAppName As String = "MicrostationDGN.ApplicationObjectConnector"


            ' With an empty path, GetObject attaches to a running instance and throws when there
            ' is none.
            MicrostationApp = GetObject(, strAppName)
            ' Sets the shared CADApp as a side effect of the check.
            CADApp = MicrostationApp.Application
        Catch ex As Exception

            MsgBox("Microstation is not running! Start Microstation and try again.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Could not find instance of Microstation ")
            bRunning = (False)

        End Try

        Return bRunning

    End Function

    ''' <summary>
    ''' Returns the application object, or the Boolean False on failure, so callers must test the
    ''' type. On success it also fills the shared connector, application and model fields.
    ''' </summary>
    Public Function GetMicrostationApplicationObject()
        Try
            PresentCadVersion = "MicrostationDGN.ApplicationObjectConnector"
            CADAppCon = GetObject(, PresentCadVersion)
            CADApp = CADAppCon.Application
            objDoc = CADApp.ActiveModelReference


            Return CADApp
        Catch ex As Exception
            Return (False)
        End Try

    End Function


#End Region


#Region "Sweep Calculations"

    Public Function SweepPath(ByVal FrontX As Double, ByVal FrontY As Double, ByVal Wheelbase As Double, _
                              ByVal PrevFrontX As Double, ByVal PrevFrontY As Double, _
                              ByVal PrevBackX As Double, ByVal PrevBackY As Double, _
                              ByVal Width As Double, ByVal Firstsegment As Boolean, ByVal Lastsegment As Boolean, _
                              ByVal ActiveSteeringType As Integer, ByVal VehicleTypeID As Integer, ByVal g As Long) As SweepResult

        Dim Result As New SweepResult
        Dim TurningA As Double
        Dim PrevBackIntersectCenterBack(2) As Double
        Dim CurrentFrontPoint(1) As Double
        Dim PrevFrontPoint(1) As Double, PrevBackPoint(1) As Double
        Dim PartAngle As Double
        Dim OC As Double, CL As Double
        Dim CR_Radius As Double, Crosslength As Double

        Dim CurrentFrontSweepPoint As SWEEPPOINTAPI
        Dim CurrentBackSweepPoint As SWEEPPOINTAPI
        Dim Solution As Object
        Dim CR(2) As Double


        CurrentFrontPoint(0) = FrontX
        CurrentFrontPoint(1) = FrontY

        PrevFrontPoint(0) = PrevFrontX
        PrevFrontPoint(1) = PrevFrontY

        PrevBackPoint(0) = PrevBackX
        PrevBackPoint(1) = PrevBackY

        CL = Length(PrevFrontPoint, CurrentFrontPoint)
        ' A zero step would divide by zero in 2 * Wheelbase / CL below, so it is replaced by a
        ' tiny length.
        If CL = 0 Then
            CL = 0.001
        End If


        OC = Wheelbase
        PartAngle = GetAnglesweep(CurrentFrontPoint(0), CurrentFrontPoint(1), PrevFrontPoint(0), PrevFrontPoint(1), PrevBackPoint(0), PrevBackPoint(1))
        ' Steering angle from the step geometry. With Wheelbase 6, a step of CL 1 and PartAngle
        ' π/2, this is Atan(1 / (12 - 0)) ≈ 0.0831 rad, about 4.76°.
        TurningA = System.Math.Atan(System.Math.Sin(PartAngle) / ((2 * Wheelbase / CL) - System.Math.Cos(PartAngle)))


        ' Point on the previous rear-to-front axis, scaled by Cos(TurningA). At TurningA = 0 it is
        ' the previous front point itself.
        PrevBackIntersectCenterBack(0) = PrevBackPoint(0) + (PrevFrontPoint(0) - PrevBackPoint(0)) * System.Math.Cos(TurningA)
        PrevBackIntersectCenterBack(1) = PrevBackPoint(1) + (PrevFrontPoint(1) - PrevBackPoint(1)) * System.Math.Cos(TurningA)

        '''''''''         NY BACK
        Dim itans As Double = 1.02

        Dim i1New(2) As Double, i2New(2) As Double
        ' Intersects a circle of 1.02 × wheelbase around the new front point with the line through
        ' the previous back point. The line is not clamped to the segment. With no hit, both
        ' points keep their initial 0,0; with one hit, only i1New is set.
        Solution = FindLineCircleIntersections(CurrentFrontPoint(0), CurrentFrontPoint(1), Wheelbase * itans, PrevBackPoint(0), PrevBackPoint(1), PrevBackIntersectCenterBack(0), PrevBackIntersectCenterBack(1), i1New(0), i1New(1), i2New(0), i2New(1))
        ' The hit nearer to the previous back point is taken, so the rear moves the short way and
        ' does not jump to the far side of the circle.
        If Length(PrevBackPoint, i2New) > Length(PrevBackPoint, i1New) Then
            CR(0) = i1New(0)
            CR(1) = i1New(1)
            Crosslength = Length(PrevBackPoint, i1New)
        Else
            CR(0) = i2New(0)
            CR(1) = i2New(1)
            Crosslength = Length(PrevBackPoint, i2New)
        End If

        ' A zero sine means straight travel. A very large radius stands in here, so the division
        ' below never runs on zero.
        If Math.Sin(TurningA) = 0 Then
            CR_Radius = 999999999
        Else
            ' Radius from a chord and its angle. A chord of 2 with TurningA 0.0831 gives 1 / 0.083
            ' ≈ 12.05.
            CR_Radius = ((Crosslength / 2) / Math.Sin(TurningA))
        End If


        CurrentFrontSweepPoint = New SWEEPPOINTAPI
        CurrentFrontSweepPoint.x = CurrentFrontPoint(0)
        CurrentFrontSweepPoint.y = CurrentFrontPoint(1)

        CurrentBackSweepPoint = New SWEEPPOINTAPI
        CurrentBackSweepPoint.x = CR(0)
        CurrentBackSweepPoint.y = CR(1)

        ' The inner wheel turns on R - Width/2 and the outer on R + Width/2. With Wheelbase 6, R
        ' 12 and Width 2.5 this gives about 29.2° and 24.4°, with a mean of 26.8°. The wheel
        ' angles stay in radians; only TurningAngle is in degrees.
        Result.LeftFrontwheelAngle = Math.Atan(Wheelbase / (CR_Radius - (Width / 2)))
        Result.RightFrontwheelAngle = Math.Atan(Wheelbase / (CR_Radius + (Width / 2)))
        Result.TurningAngle = CDegrees((Result.LeftFrontwheelAngle + Result.RightFrontwheelAngle) / 2)
        Result.LeftBackwheelAngle = 0
        Result.RightBackwheelAngle = 0


        ' The rear-steer override runs only when g > 0, the steering type is 2 and this is the
        ' last segment. It rotates the back point about the previous back point, keeping the
        ' distance Crosslength.
        If g > 0 Then

            If ActiveSteeringType = 2 Then
                If Lastsegment = True Then
                    Dim Anglman As Double = 0
                    Dim RearSteerAngle As Double = 0
                    ' Used as radians, because it is subtracted from a radian direction.
                    RearSteerAngle = glbTurningAngle
                    Dim dx, dy As Double
                    dx = CurrentFrontSweepPoint.x - CurrentBackSweepPoint.x
                    dy = CurrentFrontSweepPoint.y - CurrentBackSweepPoint.y

                    ' Direction from back to front in the range [0, 2π). Select takes the first
                    ' matching case, so the last case only sees negative dx.
                    Select Case dx
                        Case Is > 0
                            If dy >= 0 Then
                                Anglman = Math.Atan(dy / dx)
                            Else : Anglman = Math.Atan(dy / dx) + 2 * Math.PI
                            End If
                        Case Is = 0
                            If dy >= 0 Then
                                Anglman = Pi() / 2
                            Else : Anglman = 3 * Pi() / 2
                            End If
                        Case Is <= 0
                            Anglman = Math.Atan(dy / dx) + Math.PI
                    End Select

                    CurrentBackSweepPoint.x = PrevBackPoint(0) + Crosslength * Math.Cos(Anglman - RearSteerAngle)
                    CurrentBackSweepPoint.y = PrevBackPoint(1) + Crosslength * Math.Sin(Anglman - RearSteerAngle)


                    ' These stay in radians, while TurningAngle below is in degrees.
                    Result.LeftBackwheelAngle = -1 * RearSteerAngle
                    Result.RightBackwheelAngle = -1 * RearSteerAngle
                    Result.TurningAngle = CDegrees(-1 * RearSteerAngle)

                End If

            End If
        End If

        Result.CenterFrontpoint = CurrentFrontSweepPoint
        Result.CenterBackpoint = CurrentBackSweepPoint

        Result.Solution = Solution
        Return Result

    End Function


    ''' <summary>
    ''' Angle at the current front point, between the back point and the next front point.
    ''' </summary>
    Function SegmentAngle(ByVal SegForeFrontPoi As SWEEPPOINTAPI, ByVal segCurrFront As SWEEPPOINTAPI, ByVal segCurrBack As SWEEPPOINTAPI)

        SegmentAngle = GetAnglesweep(segCurrBack.x, segCurrBack.y, segCurrFront.x, segCurrFront.y, SegForeFrontPoi.x, SegForeFrontPoi.y)


    End Function
    ''' <summary>
    ''' Signed angle at B between BA and BC, in radians from -π to π. The dot product is passed on
    ''' as Single, so only about seven significant digits reach ATan2.
    ''' </summary>
    Public Function GetAnglesweep(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Double

        Dim dot_PROD As Double = DotProduct(Ax, Ay, Bx, By, Cx, Cy)
        Dim CrossP As Double = CrossProductLength(Ax, Ay, Bx, By, Cx, Cy)
        GetAnglesweep = ATan2(CrossP, CSng(dot_PROD))

    End Function
    Private Function DotProduct(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Double
        Dim BAx As Double = Ax - Bx
        Dim BAy As Double = Ay - By
        Dim BCx As Double = Cx - Bx
        Dim BCy As Double = Cy - By

        ' Calculate the dot product.
        DotProduct = BAx * BCx + BAy * BCy
    End Function
    Public Function CrossProductLength(ByVal Ax As Double, ByVal Ay As Double, ByVal Bx As Double, ByVal By As Double, ByVal Cx As Double, ByVal Cy As Double) As Double
        Dim BAx As Double = Ax - Bx
        Dim BAy As Double = Ay - By
        Dim BCx As Double = Cx - Bx
        Dim BCy As Double = Cy - By

        ' Calculate the Z coordinate of the cross product of two 3D
        ' points translated to the origin.
        CrossProductLength = BAx * BCy - BAy * BCx
    End Function
    ''' <summary>
    ''' A near-zero adj (below 0.0001) gives ±π/2. The sign of the result follows opp.
    ''' </summary>
    Function ATan2(ByVal opp As Double, ByVal adj As Single) As Double
        Dim result As Double

        ' Quadrant 1 and 4.
        If Math.Abs(adj) < 0.0001 Then
            result = Pi() / 2
        Else

            result = Math.Atan(opp / adj)

            result = Math.Abs(result)
        End If

        ' Quadrant 2 or 3.
        If adj < 0 Then result = Pi() - result

        ' Quadrant 3 or 4.
        If opp < 0 Then result = -result

        ATan2 = result
    End Function
    Function Pi() As Double
        Pi = Math.PI
    End Function
    ''' <summary>
    ''' Only indices 0 and 1 are read; any extra element is ignored.
    ''' </summary>
    Function Length(ByVal StartPoint, ByVal EndPoint) As Double
        Return System.Math.Sqrt((EndPoint(0) - StartPoint(0)) ^ 2 + (EndPoint(1) - StartPoint(1)) ^ 2)
    End Function
    ''' <summary>
    ''' Segment intersection in parametric form. cross is False for parallel lines or when U1 or U2
    ''' falls outside 0..1. The coordinates are computed only when the lines are not parallel.
    ''' </summary>
    Public Function FindLineIntersection_Sweep(ByVal Line1 As TDLine, ByVal Line2 As TDLine) As TDPoint
        Dim cross As Boolean
        ' cross variable will give us whether the lines intersect or not

        Dim startOffset, direction1, direction2 As New TDPoint
        Dim denominator As Double, U1 As Double, U2 As Double
        ' denominator for our calculations.
        ' U1 & U2 are our coefficients of intersection on our lines.
        ' U1 is the intersection point for Line1 with Line2.
        ' U2 is the intersection point for Line2 with Line1.
        Dim intersection As New TDPoint

        startOffset.x = Line1.x - Line2.x
        ' goes into the calculation of U1 and U2, called divisor
        startOffset.y = Line1.y - Line2.y

        direction1.x = Line1.x2 - Line1.x
        ' goes into the calculation of U1 only, called dividend
        direction1.y = Line1.y2 - Line1.y

        direction2.x = Line2.x2 - Line2.x
        ' goes into the calculation of U2 only, also dividend.
        direction2.y = Line2.y2 - Line2.y

        Dim retVal As Integer = 0
        denominator = direction2.y * direction1.x - direction2.x * direction1.y
        cross = Not (denominator = 0.0)

        ' A) Check if the lines intersect inside the pixel region -> if(( Ua >= -eps)  &&  ( Ua <= 1.0 + eps)  &&  ( Ub >= -eps)  &&  ( Ub <= 1.0 + eps ))
        If Not cross Then retVal = (-1)
        If (cross) Then
            ' If lines don't intersect, retVal = -1.
            U1 = (direction2.x * startOffset.y - direction2.y * startOffset.x) / denominator
            U2 = (direction1.x * startOffset.y - direction1.y * startOffset.x) / denominator

            If (((U1 < 0.0) Or (U2 < 0.0))) Then 'if outside the pixel line (inside the pixel range), retVal -1.
                retVal = (-1)

            End If

            If (((U1 > 1.0) Or (U2 > 1.0))) Then ' if lines are not inside the pixel - same as range check above
                retVal = (-1)

            End If
            intersection.x = (Line1.x + (U1 * direction1.x))
            ' Calculate the coordinates of the intersection of Line1 and Line2.
            intersection.y = (Line1.y + (U1 * direction1.y))
        End If

        ' End Check

        If (retVal = (-1)) Then
            intersection.cross = False
            Return intersection
            ' If Line1 and Line2 don't cross, exit function and go to the next line in your code.
        Else
            ' else, your algorithm.
            intersection.cross = True
            Return intersection
        End If

    End Function
    ''' <summary>
    ''' Returns how many points were found. t is not limited to 0..1, so points beyond the segment
    ''' are returned as well. Outputs that are not written keep their incoming values.
    ''' </summary>
    Public Function FindLineCircleIntersections(ByVal Cx As Double, ByVal Cy As Double, ByVal radius As Double, ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double, ByRef ix1 As Double, ByRef iy1 As Double, ByRef ix2 As Double, ByRef iy2 As Double) As Double
        ' SOURCE: http://stackoverflow.com/a/1084899
        ' Find the points of intersection. This method returns the intersectionnumber of points it found (0, 1, or 2). 
        FindLineCircleIntersections = 0

        ' A point and a radius.
        ' A line segment.
        ' The intersectionnumber. 

        Dim dx As Double = x2 - x1
        Dim dy As Double = y2 - y1
        Dim A As Double = dx * dx + dy * dy
        Dim B As Double = 2 * (dx * (x1 - Cx) + dy * (y1 - Cy))
        Dim C As Double = (x1 - Cx) * (x1 - Cx) + (y1 - Cy) * (y1 - Cy) - radius * radius
        Dim DET As Double = B * B - 4 * A * C

        If (A <= 0.0000001 Or DET < 0) Then

            ' no real solutions.
            Return 0

        ElseIf (DET = 0) Then

            ' One solution.
            Dim t As Double = -B / (2 * A)

            ix1 = x1 + t * dx

            iy1 = y1 + t * dy

            Return 1

        Else

            ' Two solutions. for intersection point one

            Dim t As Double = (-B + Math.Sqrt(DET)) / (2 * A)
            ix1 = x1 + t * dx
            iy1 = y1 + t * dy

            ' for intersection point 2

            t = (-B - Math.Sqrt(DET)) / (2 * A)
            ix2 = x1 + t * dx
            iy2 = y1 + t * dy

            Return 2

        End If

    End Function

    ''' <summary>
    ''' π/2 gives 90.
    ''' </summary>
    Function CDegrees(ByVal dblRadians As Double) As Double
        Return dblRadians / Math.PI * 180

    End Function

#End Region


End Module
