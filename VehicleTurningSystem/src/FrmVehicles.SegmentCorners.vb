' Builds the world-space outline of one vehicle unit at one station of a swept path: the body
' rectangle, an optional hitch point, and tire outlines with tread lines for steered front wheels
' and one or two rear wheel positions. Each point is placed in a local frame facing +x from the
' front axle, rotated by the heading of the rear-to-front axle vector, and wheel points are then
' turned about their own centres by the steering angles in res. Besides returning SegmentCorners,
' each call appends a column to shared two-dimensional sweepline arrays and passes edge pairs to
' SaveSegmentLines. Shared Previous* fields link consecutive calls, so call order decides which
' positions are joined.
Option Strict Off
Option Explicit On
Imports System.Math
Partial Public Class FrmVehicles
    Inherits Form

#Region "Calculate Vehicle Corner Coordinates"

    ''' <summary>
    ''' Returns the corner set for one unit whose front and rear axle centres are FrontPoint and
    ''' RearPoint. InData supplies the lengths (Front, Back, Wheelbase, Hitch) and two widths
    ''' (VehicleWidth for the body, Width for the wheel track). res supplies the four wheel angles.
    ''' VeichleNum is the unit index, and units 0 and 1 get extra linking. Station is stored with
    ''' every saved point, Fordonstyp selects the hitch and rear-axle layout, and ActiveSteeringType
    ''' gates the unit 1 rear-edge linking. UnitFactor divides every fixed size constant, so with
    ''' UnitFactor = 0 those sizes become infinite.
    ''' </summary>
    Private Function CalcSegmentCorners(ByVal FrontPoint As SWEEPPOINTAPI, ByVal RearPoint As SWEEPPOINTAPI, ByVal InData As VehicleData, ByVal res As SweepResult, ByVal VeichleNum As Double, ByVal Station As Double, ByVal Fordonstyp As Integer, ByVal UnitFactor As Double, ByVal ActiveSteeringType As Integer) As SegmentCorners
        Try
            ' Heading of the unit in radians, from the rear axle centre toward the front axle
            ' centre. The quadrant cases below keep it in [0, 2π). Every local point is rotated by
            ' it about FrontAxleCenter through RotatePoint.
            Dim Vinkel As Double
            Dim RibbType As Integer
            Dim RingCenter As SWEEPPOINTAPI
            Dim TempVectorPoint As SWEEPPOINTAPI
            Dim SegmentCorners As SegmentCorners
            Dim FrontAxleCenter As SWEEPPOINTAPI
            Dim WheelRingLength As Double
            Dim WheelRingWidth As Double
            Dim RingOffset As Double
            Dim OffsetFactor As Double
            Dim XDist As Double
            Dim YDist As Double

            ' Direction vector from the rear axle to the front axle; its angle becomes the
            ' heading, so swapping the two points would turn the whole outline by π.
            XDist = FrontPoint.x - RearPoint.x
            YDist = FrontPoint.y - RearPoint.y

            'Kontroll för vinkeltolkning i alla fyra kvadranter
            Select Case XDist
                ' Positive x: for y ≥ 0 the arctangent already lies in [0, π/2). For y < 0 it is
                ' negative, and adding 2π lifts it into (3π/2, 2π). Example: XDist = 1, YDist = -1
                ' gives -π/4 + 2π = 7π/4.
                Case Is > 0
                    If YDist >= 0 Then
                        Vinkel = Atan(YDist / XDist)
                    Else
                        Vinkel = Atan(YDist / XDist) + 2 * Math.PI
                    End If
                ' Vertical vector, where YDist / XDist has no finite value: π/2 when pointing
                ' toward +y, 3π/2 toward -y. Coincident front and rear points (both distances 0)
                ' also land here and give π/2.
                Case 0
                    If YDist >= 0 Then
                        Vinkel = Pi() / 2
                    Else
                        Vinkel = 3 * Pi() / 2
                    End If
                ' Only negative XDist reaches this case, because 0 was matched above. Adding π
                ' moves the arctangent from (-π/2, π/2) into (π/2, 3π/2). Example: XDist = -3,
                ' YDist = -3 gives π/4 + π = 5π/4, and XDist = -1, YDist = 1 gives -π/4 + π =
                ' 3π/4. Taken together, the Select yields Atan2(YDist, XDist) shifted into [0,
                ' 2π).
                Case Is <= 0
                    Vinkel = Atan(YDist / XDist) + Math.PI
            End Select

            ' A fresh SegmentCorners is made on each call. Fields not assigned on the path taken
            ' keep whatever New gave them: HitchPoint for Fordonstyp 0 or 1, the front-wheel
            ' points for non-trucks, and all BackWheel2 points when WheelRingLength is 0.
            SegmentCorners = New SegmentCorners
            ' Pivot for every heading rotation. Local points are built as FrontPoint plus offsets,
            ' with +x ahead of the front axle and +y on the side the Left* body corners use.
            ' Rotating them about this point by Vinkel places them in world coordinates.
            FrontAxleCenter = New SWEEPPOINTAPI
            FrontAxleCenter.x = FrontPoint.x
            FrontAxleCenter.y = FrontPoint.y

            'Bakaxelns centrum
            SegmentCorners.FrontAxleCenter = FrontAxleCenter
            ' The rear axle centre is stored as passed in, not rebuilt from Wheelbase, so it keeps
            ' the caller's point even if its distance from FrontPoint differs from
            ' InData.Wheelbase.
            SegmentCorners.BackAxleCenter = RearPoint

            TempVectorPoint = New SWEEPPOINTAPI

            ' Coupling segments get a fixed tapered outline instead of the body width. The
            ' half-width is 0.05 / UnitFactor at the front end and 0.3 / UnitFactor at the rear
            ' end, and the outline spans from Front ahead of the front axle to Wheelbase + Back
            ' behind it.
            If (InData.Type = SegmentType.Coupling) Then
                'hjulförhållanden vid styrbar koppling
                TempVectorPoint.x = FrontPoint.x + InData.Front
                ' Example with UnitFactor = 1, FrontPoint (0, 0) and Front = 0.5: before rotation
                ' LeftFront is (0.5, 0.05) and RightFront is (0.5, -0.05). RotatePoint then swings
                ' both about FrontPoint by the heading.
                TempVectorPoint.y = FrontPoint.y + 0.05 / UnitFactor
                SegmentCorners.LeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x + InData.Front
                TempVectorPoint.y = FrontPoint.y - 0.05 / UnitFactor
                SegmentCorners.RightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                ' The rear edge lies Wheelbase + Back behind the front axle. With Wheelbase = 3
                ' and Back = 1 it sits at x - 4 before rotation, 0.3 / UnitFactor to each side.
                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - InData.Back
                TempVectorPoint.y = FrontPoint.y + 0.3 / UnitFactor
                SegmentCorners.LeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - InData.Back
                TempVectorPoint.y = FrontPoint.y - 0.3 / UnitFactor
                SegmentCorners.RightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                ' RibbType becomes row 4 of every body and front-wheel sweepline column: 0 marks a
                ' coupling, 1 any other segment.
                RibbType = 0
            Else
                'övriga segments
                TempVectorPoint.x = FrontPoint.x + InData.Front
                ' Other segments use a plain rectangle of body width VehicleWidth centred on the
                ' axle line. Example: VehicleWidth = 2.5 puts the left corners 1.25 toward +y and
                ' the right corners 1.25 toward -y before rotation.
                TempVectorPoint.y = FrontPoint.y + InData.VehicleWidth / 2
                SegmentCorners.LeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x + InData.Front
                TempVectorPoint.y = FrontPoint.y - InData.VehicleWidth / 2
                SegmentCorners.RightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - InData.Back
                TempVectorPoint.y = FrontPoint.y + InData.VehicleWidth / 2
                SegmentCorners.LeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - InData.Back
                TempVectorPoint.y = FrontPoint.y - InData.VehicleWidth / 2
                SegmentCorners.RightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)

                RibbType = 1
            End If

            ' Only non-coupling outlines go to SaveSegmentLines. They are passed as the left edge
            ' (front, then back), followed by the right edge, tagged with Station.
            If InData.Type <> SegmentType.Coupling Then
                'Addera segmentet till listan med segment (det ytterligaste sveptangentriset)
                SaveSegmentLines(SegmentCorners.LeftFront.x, SegmentCorners.LeftFront.y, SegmentCorners.LeftBack.x, SegmentCorners.LeftBack.y, SegmentCorners.RightFront.x, SegmentCorners.RightFront.y, SegmentCorners.RightBack.x, SegmentCorners.RightBack.y, Station)
            End If

            'Addera det yttersta främre hörnet till arrayen som sikthinder ska innanför
            If VeichleNum = 0 Then
                ' This block runs for unit 0 only. The Previous* fields are shared between calls,
                ' and -99999 in PreviousLeftFrontX means no earlier position. On such a call the
                ' fields are only seeded. On each later call the previous front corners are joined
                ' to the current ones, closing the gap between two stations.
                If PreviousLeftFrontX <> -99999 Then
                    ' The argument order matches the outline call above: the left pair (previous,
                    ' current), then the right pair, then Station.
                    SaveSegmentLines(PreviousLeftFrontX, PreviousLeftFrontY, SegmentCorners.LeftFront.x, SegmentCorners.LeftFront.y, _
                        PreviousRightFrontX, PreviousRightFrontY, SegmentCorners.RightFront.x, SegmentCorners.RightFront.y, Station)
                End If
                ' Updating after the save keeps the link to the previous position. From here on
                ' these fields hold this call's front corners, and the front-tire test further
                ' down reads them.
                PreviousLeftFrontX = SegmentCorners.LeftFront.x
                PreviousLeftFrontY = SegmentCorners.LeftFront.y
                PreviousRightFrontX = SegmentCorners.RightFront.x
                PreviousRightFrontY = SegmentCorners.RightFront.y
            End If

            ' With ActiveSteeringType 2, unit 1 gets the same previous-to-current linking for its
            ' rear edge. It uses its own sentinel, PreviousLeftTrailerBackX, so its chain starts
            ' independently of unit 0's.
            If ActiveSteeringType = 2 Then
                If VeichleNum = 1 Then
                    ' The rear corners used here come from whichever outline branch ran, so a
                    ' coupling's tapered rear edge would be linked as well, because this block
                    ' does not test InData.Type.
                    If PreviousLeftTrailerBackX <> -99999 Then
                        SaveSegmentLines(PreviousLeftTrailerBackX, PreviousLeftTrailerBackY, SegmentCorners.LeftBack.x, SegmentCorners.LeftBack.y, _
                            PreviousRightTrailerBackX, PreviousRightTrailerBackY, SegmentCorners.RightBack.x, SegmentCorners.RightBack.y, Station)
                    End If
                    ' These fields are seeded even on the first call, so the next call for unit 1
                    ' links back to these rear corners.
                    PreviousLeftTrailerBackX = SegmentCorners.LeftBack.x
                    PreviousLeftTrailerBackY = SegmentCorners.LeftBack.y
                    PreviousRightTrailerBackX = SegmentCorners.RightBack.x
                    PreviousRightTrailerBackY = SegmentCorners.RightBack.y
                End If
            End If

            'Spara dikt och station för vehiclets svepning
            ReDim Preserve VehicleSweeplinesLeftFront(4, UBound(VehicleSweeplinesLeftFront, 2) + 1)
            ' ReDim Preserve can grow only the last dimension, so these four arrays keep 5 rows (0
            ' to 4) and gain one column per call at index UBound(..., 2) + 1. The arrays must
            ' already be allocated, because UBound on an unallocated array throws, which ends in
            ' the Catch below.
            ReDim Preserve VehicleSweeplinesRightFront(4, UBound(VehicleSweeplinesRightFront, 2) + 1)
            ReDim Preserve VehicleSweeplinesLeftBack(4, UBound(VehicleSweeplinesLeftBack, 2) + 1)
            ReDim Preserve VehicleSweeplinesRightBack(4, UBound(VehicleSweeplinesRightBack, 2) + 1)

            'Spara dikt och station för vehiclets svepning
            VehicleSweeplinesLeftFront(0, UBound(VehicleSweeplinesLeftFront, 2)) = VeichleNum
            ' Column layout used by every sweepline array in this function: row 0 is the unit
            ' number, row 1 the station, rows 2 and 3 the world x and y of the point, and row 4
            ' the segment flag. After the ReDim, UBound(..., 2) names the column just added.
            VehicleSweeplinesLeftFront(1, UBound(VehicleSweeplinesLeftFront, 2)) = Station
            VehicleSweeplinesLeftFront(2, UBound(VehicleSweeplinesLeftFront, 2)) = SegmentCorners.LeftFront.x
            VehicleSweeplinesLeftFront(3, UBound(VehicleSweeplinesLeftFront, 2)) = SegmentCorners.LeftFront.y
            VehicleSweeplinesLeftFront(4, UBound(VehicleSweeplinesLeftFront, 2)) = RibbType

            ' Right front corner in the same layout. This call adds exactly one column to each of
            ' the four body arrays, so their column counts move in step here.
            VehicleSweeplinesRightFront(0, UBound(VehicleSweeplinesRightFront, 2)) = VeichleNum
            VehicleSweeplinesRightFront(1, UBound(VehicleSweeplinesRightFront, 2)) = Station
            VehicleSweeplinesRightFront(2, UBound(VehicleSweeplinesRightFront, 2)) = SegmentCorners.RightFront.x
            VehicleSweeplinesRightFront(3, UBound(VehicleSweeplinesRightFront, 2)) = SegmentCorners.RightFront.y
            VehicleSweeplinesRightFront(4, UBound(VehicleSweeplinesRightFront, 2)) = RibbType

            ' Rear corners use the same column index as the front corners of this call.
            VehicleSweeplinesLeftBack(0, UBound(VehicleSweeplinesLeftBack, 2)) = VeichleNum
            VehicleSweeplinesLeftBack(1, UBound(VehicleSweeplinesLeftBack, 2)) = Station
            VehicleSweeplinesLeftBack(2, UBound(VehicleSweeplinesLeftBack, 2)) = SegmentCorners.LeftBack.x
            VehicleSweeplinesLeftBack(3, UBound(VehicleSweeplinesLeftBack, 2)) = SegmentCorners.LeftBack.y
            VehicleSweeplinesLeftBack(4, UBound(VehicleSweeplinesLeftBack, 2)) = RibbType

            VehicleSweeplinesRightBack(0, UBound(VehicleSweeplinesRightBack, 2)) = VeichleNum
            VehicleSweeplinesRightBack(1, UBound(VehicleSweeplinesRightBack, 2)) = Station
            VehicleSweeplinesRightBack(2, UBound(VehicleSweeplinesRightBack, 2)) = SegmentCorners.RightBack.x
            VehicleSweeplinesRightBack(3, UBound(VehicleSweeplinesRightBack, 2)) = SegmentCorners.RightBack.y
            VehicleSweeplinesRightBack(4, UBound(VehicleSweeplinesRightBack, 2)) = RibbType

            'Alla typer förutom hjulaxlar
            If Fordonstyp > 1 Then
                'dragkrok
                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - InData.Hitch
                ' For Fordonstyp above 1 the hitch sits on the centreline, Wheelbase + Hitch
                ' behind the front axle. For example, Wheelbase 3 and Hitch 1.2 put it 4.2 behind
                ' before rotation.
                TempVectorPoint.y = FrontPoint.y
                SegmentCorners.HitchPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            End If

            'Rotate the wheels to the correct angle
            RingCenter = New SWEEPPOINTAPI

            'Ytteröverlapp i relation till däcksbredd för att uppfylla vikter vid 1:20 och 1:40
            RingOffset = 0.51 / UnitFactor

            'Väggbredd i relation till däcksbredd för att uppfylla vikter vid 1:20 och 1:40
            OffsetFactor = 0.28 / UnitFactor

            ' Tire footprint in local units: RingOffset is half the tire length along x and
            ' OffsetFactor the tire width across it, so WheelRingWidth is half the tire width.
            ' With UnitFactor = 1 the tire spans ±0.51 lengthwise and is 0.28 wide, with a
            ' half-width of 0.14.
            WheelRingWidth = OffsetFactor / 2

            ' Front left tire centre: Width / 2 - WheelRingWidth keeps the tire's outer face on
            ' the track line. With Width = 2.5 and UnitFactor = 1 the centre is at 1.11, and the
            ' tire spans 0.97 to 1.25. The centre is rotated to world space first because it
            ' serves as the steering pivot for points that are already in world space.
            RingCenter.x = FrontPoint.x
            RingCenter.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
            RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

            'Left Outer Front Wheel to angle res.LeftFrontWheelAngle
            'Vänster styrd främre hjul
            If InData.Type = SegmentType.Truck Then

                'Främre hjulparets vänstra längsgående torus
                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Each tire point is built in the local frame and rotated by the heading about the
                ' axle centre. It is then rotated by the left steering angle about the world-space
                ' RingCenter. Doing the steering rotation on the local point would pivot it about
                ' a centre in the wrong frame.
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelLeftFront = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                ' Within a tire, Left* points sit on the smaller local-y side and Right* points on
                ' the larger, the opposite of the body corner names. This first rectangle has the
                ' full length ±RingOffset and is inset 0.05 / UnitFactor from each face. With the
                ' numbers above it spans y 1.02 to 1.20.
                TempVectorPoint.x = FrontPoint.x + RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRightFront = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRightBack = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelLeftBack = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                'Främre hjulparets vänstra tvärgående torus
                TempVectorPoint.x = FrontPoint.x + RingOffset - 0.15 / UnitFactor
                ' Second rectangle: full tire width with no 0.05 inset, but shortened by 0.15 /
                ' UnitFactor at each end, so x runs ±0.36 when UnitFactor = 1. Overlaid on the
                ' first rectangle, the two give a tire outline with cut corners.
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelLeftFront2 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset - 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRightFront2 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset + 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRightBack2 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset + 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelLeftBack2 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                'Främre hjulparets vänstra första rib höger sädesrem
                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Three tread lines run the full tire length: one 0.065 / UnitFactor inside the
                ' smaller-y face, one along the tire centre, and one 0.065 / UnitFactor inside the
                ' larger-y face. Each line is a _0 point at +RingOffset and a _1 point at
                ' -RingOffset.
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib1_0 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib1_1 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                'Främre hjulparets vänstra andra rib mellersta sädeskant
                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Middle tread line on the tire centre; with the earlier numbers both ends are at
                ' y = 1.11 before rotation.
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib2_0 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib2_1 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                'Främre hjulparets vänstra tredje rib sädesrem
                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Third line, mirroring the first. Example: 1.11 + 0.14 - 0.065 = 1.185, against
                ' 1.035 for the first line.
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib3_0 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_FrontWheelRib3_1 = RotatePoint(TempVectorPoint, RingCenter, res.LeftFrontwheelAngle)

                'Right Outer Front Hjul to angle res.RightFrontWheelAngle
                'Höger styrd främre hjul
                RingCenter.x = FrontPoint.x
                ' Right front tire: RingCenter is recomputed as the mirror image, -Width / 2 +
                ' WheelRingWidth, which is -1.11 for Width 2.5 and UnitFactor 1. The points that
                ' follow turn by res.RightFrontwheelAngle instead of the left angle.
                RingCenter.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
                RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Same offsets as the left tire, with the centre mirrored. The inset rectangle,
                ' shortened rectangle and three tread lines repeat here, for both rear tires and
                ' for the second rear position, so a shape change has to be made in every copy.
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelLeftFront = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRightFront = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRightBack = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelLeftBack = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset - 0.15 / UnitFactor
                ' Shortened full-width rectangle of the right tire. Its LeftFront2 and LeftBack2
                ' points lie on the outer face at -Width / 2.
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelLeftFront2 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset - 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRightFront2 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset + 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRightBack2 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset + 0.15 / UnitFactor
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelLeftBack2 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset
                ' Tread lines of the right tire, again 0.065 / UnitFactor in from each face and
                ' along the centre.
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib1_0 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib1_1 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib2_0 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib2_1 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x + RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib3_0 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                TempVectorPoint.x = FrontPoint.x - RingOffset
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                TempVectorPoint = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_FrontWheelRib3_1 = RotatePoint(TempVectorPoint, RingCenter, res.RightFrontwheelAngle)

                'Addera det yttersta främre hörnet till arrayen som sikthinder ska innanför
                If VeichleNum = 0 Then
                    ' For unit 0 trucks, the outer faces of both front tires are also passed after
                    ' steering. These are RightBack2 to RightFront2 of the left tire at +Width /
                    ' 2, and LeftBack2 to LeftFront2 of the right tire at -Width / 2.
                    ' PreviousLeftFrontX was already set to this call's corner above, so this test
                    ' reads the current position, not the one from the last call.
                    If PreviousLeftFrontX <> -99999 Then
                        SaveSegmentLines(SegmentCorners.L_FrontWheelRightBack2.x, SegmentCorners.L_FrontWheelRightBack2.y, SegmentCorners.L_FrontWheelRightFront2.x, SegmentCorners.L_FrontWheelRightFront2.y, _
                            SegmentCorners.R_FrontWheelLeftBack2.x, SegmentCorners.R_FrontWheelLeftBack2.y, SegmentCorners.R_FrontWheelLeftFront2.x, SegmentCorners.R_FrontWheelLeftFront2.y, Station)
                    End If
                End If

                'Spara hjulet i front wheels array
                Dim WheeltempVectorPoint As SWEEPPOINTAPI
                ' Truck front axle ends are also logged on each call, one column per array in the
                ' shared five-row layout.
                WheeltempVectorPoint = New SWEEPPOINTAPI

                WheeltempVectorPoint.x = FrontPoint.x
                ' Unsteered point at the left end of the track, +Width / 2 on the axle line,
                ' rotated only by the heading. It follows the axle end, not the steered tire
                ' outline.
                WheeltempVectorPoint.y = FrontPoint.y + InData.Width / 2
                WheeltempVectorPoint = RotatePoint(WheeltempVectorPoint, FrontAxleCenter, Vinkel)
                ' Same growth rule as the body arrays; this array must already be allocated
                ' whenever the segment is a truck.
                ReDim Preserve VehicleSweeplinesLeftFrontwheel(4, UBound(VehicleSweeplinesLeftFrontwheel, 2) + 1)

                VehicleSweeplinesLeftFrontwheel(0, UBound(VehicleSweeplinesLeftFrontwheel, 2)) = VeichleNum
                VehicleSweeplinesLeftFrontwheel(1, UBound(VehicleSweeplinesLeftFrontwheel, 2)) = Station
                VehicleSweeplinesLeftFrontwheel(2, UBound(VehicleSweeplinesLeftFrontwheel, 2)) = WheeltempVectorPoint.x
                VehicleSweeplinesLeftFrontwheel(3, UBound(VehicleSweeplinesLeftFrontwheel, 2)) = WheeltempVectorPoint.y
                VehicleSweeplinesLeftFrontwheel(4, UBound(VehicleSweeplinesLeftFrontwheel, 2)) = RibbType

                WheeltempVectorPoint.x = FrontPoint.x
                WheeltempVectorPoint.y = FrontPoint.y - InData.Width / 2
                WheeltempVectorPoint = RotatePoint(WheeltempVectorPoint, FrontAxleCenter, Vinkel)
                ' Right end of the track at -Width / 2, stored the same way with the same column
                ' layout.
                ReDim Preserve VehicleSweeplinesRightFrontwheel(4, UBound(VehicleSweeplinesRightFrontwheel, 2) + 1)

                VehicleSweeplinesRightFrontwheel(0, UBound(VehicleSweeplinesRightFrontwheel, 2)) = VeichleNum
                VehicleSweeplinesRightFrontwheel(1, UBound(VehicleSweeplinesRightFrontwheel, 2)) = Station
                VehicleSweeplinesRightFrontwheel(2, UBound(VehicleSweeplinesRightFrontwheel, 2)) = WheeltempVectorPoint.x
                VehicleSweeplinesRightFrontwheel(3, UBound(VehicleSweeplinesRightFrontwheel, 2)) = WheeltempVectorPoint.y
                VehicleSweeplinesRightFrontwheel(4, UBound(VehicleSweeplinesRightFrontwheel, 2)) = RibbType
            End If

            ' Fordonstyp 5, 7 and 8 use one rear wheel position. Every other value splits it into
            ' two positions 1.3 / UnitFactor apart, centred on the nominal rear axle Wheelbase
            ' behind the front one.
            If Fordonstyp = 5 Then
                WheelRingLength = 0
            ElseIf Fordonstyp = 7 Then
                WheelRingLength = 0
            ElseIf Fordonstyp = 8 Then
                WheelRingLength = 0
            Else
                ' Example with UnitFactor = 1 and Wheelbase = 4: the first rear tire centre lies
                ' at -4 + 0.65 = -3.35, and the second, built further down, at -4 - 0.65 = -4.65.
                WheelRingLength = 1.3 / UnitFactor
            End If

            'Left Back Wheel to angle res.LeftBackwheelAngle
            RingCenter.x = FrontPoint.x - InData.Wheelbase + WheelRingLength / 2
            ' Left rear pivot: lengthwise at the first rear position, and sideways at Width / 2 -
            ' WheelRingWidth / 2. That is outboard of the tire midline used for the points: 1.18
            ' versus 1.11 with Width 2.5 and UnitFactor 1.
            RingCenter.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth / 2
            RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

            'vänster främre långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            ' Rear tire points follow the front-tire pattern, shifted back by Wheelbase and
            ' forward by WheelRingLength / 2. Unlike the front tires, the rear tires are built for
            ' every segment type, couplings included.
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
            SegmentCorners.L_BackWheelLeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            ' The second step turns the point about the world-space pivot by
            ' res.LeftBackwheelAngle, so the rear tires steer independently of the front ones.
            SegmentCorners.L_BackWheelLeftFront = RotatePoint(SegmentCorners.L_BackWheelLeftFront, RingCenter, res.LeftBackwheelAngle)

            'vänster höger längsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
            SegmentCorners.L_BackWheelRightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRightFront = RotatePoint(SegmentCorners.L_BackWheelRightFront, RingCenter, res.LeftBackwheelAngle)

            'höger höger långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
            SegmentCorners.L_BackWheelRightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRightBack = RotatePoint(SegmentCorners.L_BackWheelRightBack, RingCenter, res.LeftBackwheelAngle)

            'höger vänster långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
            SegmentCorners.L_BackWheelLeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelLeftBack = RotatePoint(SegmentCorners.L_BackWheelLeftBack, RingCenter, res.LeftBackwheelAngle)

            ' Outermost point of the left rear wheel, taken at the nominal axle x - Wheelbase,
            ' without the WheelRingLength shift.
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase
            ' Uses the wider of body and track, so the logged point is the outermost of the two;
            ' with VehicleWidth 2.55 and Width 2.5 it is +1.275. Equal widths take the Width
            ' branch, which gives the same value.
            If InData.VehicleWidth > InData.Width Then
                TempVectorPoint.y = FrontPoint.y + InData.VehicleWidth / 2
            Else
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2
            End If
            SegmentCorners.L_BackWheelCenterOutmost = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            ' The point is then turned about the left rear pivot by the rear steering angle, like
            ' the tire points.
            SegmentCorners.L_BackWheelCenterOutmost = RotatePoint(SegmentCorners.L_BackWheelCenterOutmost, RingCenter, res.LeftBackwheelAngle)

            ' Logged in the same column layout as the body corners, but row 4 is always 1 here,
            ' whatever RibbType holds.
            ReDim Preserve VehicleSweeplinesLeftBackwheel(4, UBound(VehicleSweeplinesLeftBackwheel, 2) + 1)
            VehicleSweeplinesLeftBackwheel(0, UBound(VehicleSweeplinesLeftBackwheel, 2)) = VeichleNum
            VehicleSweeplinesLeftBackwheel(1, UBound(VehicleSweeplinesLeftBackwheel, 2)) = Station
            VehicleSweeplinesLeftBackwheel(2, UBound(VehicleSweeplinesLeftBackwheel, 2)) = SegmentCorners.L_BackWheelCenterOutmost.x
            VehicleSweeplinesLeftBackwheel(3, UBound(VehicleSweeplinesLeftBackwheel, 2)) = SegmentCorners.L_BackWheelCenterOutmost.y
            VehicleSweeplinesLeftBackwheel(4, UBound(VehicleSweeplinesLeftBackwheel, 2)) = 1

            'vänster högra torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor + WheelRingLength / 2
            ' Shortened full-width rectangle of the first left rear tire, extending ±(RingOffset -
            ' 0.15 / UnitFactor) around the first rear position.
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
            SegmentCorners.L_BackWheelLeftFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelLeftFront2 = RotatePoint(SegmentCorners.L_BackWheelLeftFront2, RingCenter, res.LeftBackwheelAngle)

            'vänster vänster torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
            SegmentCorners.L_BackWheelRightFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRightFront2 = RotatePoint(SegmentCorners.L_BackWheelRightFront2, RingCenter, res.LeftBackwheelAngle)

            'höger höger torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
            SegmentCorners.L_BackWheelRightBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRightBack2 = RotatePoint(SegmentCorners.L_BackWheelRightBack2, RingCenter, res.LeftBackwheelAngle)

            'höger vänster torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
            SegmentCorners.L_BackWheelLeftBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelLeftBack2 = RotatePoint(SegmentCorners.L_BackWheelLeftBack2, RingCenter, res.LeftBackwheelAngle)

            'vänster första rib höger sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            ' Tread lines of the first left rear tire: each _0 point is at the front end
            ' (+RingOffset) and each _1 point at the rear end (-RingOffset).
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
            SegmentCorners.L_BackWheelRib1_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib1_0 = RotatePoint(SegmentCorners.L_BackWheelRib1_0, RingCenter, res.LeftBackwheelAngle)

            'höger första rib vänster sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
            SegmentCorners.L_BackWheelRib1_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib1_1 = RotatePoint(SegmentCorners.L_BackWheelRib1_1, RingCenter, res.LeftBackwheelAngle)

            'vänster andra rib mellersta sädeskant
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
            SegmentCorners.L_BackWheelRib2_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib2_0 = RotatePoint(SegmentCorners.L_BackWheelRib2_0, RingCenter, res.LeftBackwheelAngle)

            'höger andra rib mellersta sädeskant
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
            SegmentCorners.L_BackWheelRib2_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib2_1 = RotatePoint(SegmentCorners.L_BackWheelRib2_1, RingCenter, res.LeftBackwheelAngle)

            'vänster tredje rib sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
            SegmentCorners.L_BackWheelRib3_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib3_0 = RotatePoint(SegmentCorners.L_BackWheelRib3_0, RingCenter, res.LeftBackwheelAngle)

            'höger tredje rib sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
            SegmentCorners.L_BackWheelRib3_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.L_BackWheelRib3_1 = RotatePoint(SegmentCorners.L_BackWheelRib3_1, RingCenter, res.LeftBackwheelAngle)

            'Right Back Wheel to angle res.RightBackwheelAngle
            RingCenter.x = FrontPoint.x - InData.Wheelbase + WheelRingLength / 2
            ' Right rear pivot, mirrored to -Width / 2 + WheelRingWidth / 2. The points below
            ' reuse the left-rear offsets with y mirrored and res.RightBackwheelAngle.
            RingCenter.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth / 2
            RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

            'vänster främre långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
            SegmentCorners.R_BackWheelLeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelLeftFront = RotatePoint(SegmentCorners.R_BackWheelLeftFront, RingCenter, res.RightBackwheelAngle)

            'vänster höger långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
            SegmentCorners.R_BackWheelRightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRightFront = RotatePoint(SegmentCorners.R_BackWheelRightFront, RingCenter, res.RightBackwheelAngle)

            'höger höger långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
            SegmentCorners.R_BackWheelRightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRightBack = RotatePoint(SegmentCorners.R_BackWheelRightBack, RingCenter, res.RightBackwheelAngle)

            'höger vänster långsgående torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
            SegmentCorners.R_BackWheelLeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelLeftBack = RotatePoint(SegmentCorners.R_BackWheelLeftBack, RingCenter, res.RightBackwheelAngle)

            'Ytterst högra
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase
            ' Mirror of the left outermost point: the more negative of -VehicleWidth / 2 and
            ' -Width / 2.
            If InData.VehicleWidth > InData.Width Then
                TempVectorPoint.y = FrontPoint.y - InData.VehicleWidth / 2
            Else
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2
            End If
            SegmentCorners.R_BackWheelCenterOutmost = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelCenterOutmost = RotatePoint(SegmentCorners.R_BackWheelCenterOutmost, RingCenter, res.RightBackwheelAngle)

            ' Right rear outermost point, logged the same way with row 4 fixed at 1.
            ReDim Preserve VehicleSweeplinesRightBackwheel(4, UBound(VehicleSweeplinesRightBackwheel, 2) + 1)
            VehicleSweeplinesRightBackwheel(0, UBound(VehicleSweeplinesRightBackwheel, 2)) = VeichleNum
            VehicleSweeplinesRightBackwheel(1, UBound(VehicleSweeplinesRightBackwheel, 2)) = Station
            VehicleSweeplinesRightBackwheel(2, UBound(VehicleSweeplinesRightBackwheel, 2)) = SegmentCorners.R_BackWheelCenterOutmost.x
            VehicleSweeplinesRightBackwheel(3, UBound(VehicleSweeplinesRightBackwheel, 2)) = SegmentCorners.R_BackWheelCenterOutmost.y
            VehicleSweeplinesRightBackwheel(4, UBound(VehicleSweeplinesRightBackwheel, 2)) = 1

            'vänster högra torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor + WheelRingLength / 2
            ' Shortened full-width rectangle of the first right rear tire. Its LeftFront2 and
            ' LeftBack2 points lie on the outer face at -Width / 2.
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
            SegmentCorners.R_BackWheelLeftFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelLeftFront2 = RotatePoint(SegmentCorners.R_BackWheelLeftFront2, RingCenter, res.RightBackwheelAngle)

            'vänster vänster torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
            SegmentCorners.R_BackWheelRightFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRightFront2 = RotatePoint(SegmentCorners.R_BackWheelRightFront2, RingCenter, res.RightBackwheelAngle)

            'höger höger torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
            SegmentCorners.R_BackWheelRightBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRightBack2 = RotatePoint(SegmentCorners.R_BackWheelRightBack2, RingCenter, res.RightBackwheelAngle)

            'höger vänster torus
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
            SegmentCorners.R_BackWheelLeftBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelLeftBack2 = RotatePoint(SegmentCorners.R_BackWheelLeftBack2, RingCenter, res.RightBackwheelAngle)

            'vänster första rib höger sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
            SegmentCorners.R_BackWheelRib1_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib1_0 = RotatePoint(SegmentCorners.R_BackWheelRib1_0, RingCenter, res.RightBackwheelAngle)

            'höger första rib vänster sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
            SegmentCorners.R_BackWheelRib1_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib1_1 = RotatePoint(SegmentCorners.R_BackWheelRib1_1, RingCenter, res.RightBackwheelAngle)

            'vänster andra rib mellersta sädeskant
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
            SegmentCorners.R_BackWheelRib2_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib2_0 = RotatePoint(SegmentCorners.R_BackWheelRib2_0, RingCenter, res.RightBackwheelAngle)

            'höger andra rib mellersta sädeskant
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
            SegmentCorners.R_BackWheelRib2_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib2_1 = RotatePoint(SegmentCorners.R_BackWheelRib2_1, RingCenter, res.RightBackwheelAngle)

            'vänster tredje rib sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
            SegmentCorners.R_BackWheelRib3_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib3_0 = RotatePoint(SegmentCorners.R_BackWheelRib3_0, RingCenter, res.RightBackwheelAngle)

            'höger tredje rib sädesrem
            TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + WheelRingLength / 2
            TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
            SegmentCorners.R_BackWheelRib3_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
            SegmentCorners.R_BackWheelRib3_1 = RotatePoint(SegmentCorners.R_BackWheelRib3_1, RingCenter, res.RightBackwheelAngle)

            'Addera det yttersta främre hörnet till arrayen som sikthinder ska innanför
            If InData.Width > InData.VehicleWidth Then
                If PreviousLeftFrontX <> -99999 Then
                    ' These edges are the sides of the shortened rectangles, so they stop 0.15 /
                    ' UnitFactor short of each tire end.
                    SaveSegmentLines(SegmentCorners.L_BackWheelRightBack2.x, SegmentCorners.L_BackWheelRightBack2.y, SegmentCorners.L_BackWheelRightFront2.x, SegmentCorners.L_BackWheelRightFront2.y, _
                        SegmentCorners.R_BackWheelLeftBack2.x, SegmentCorners.R_BackWheelLeftBack2.y, SegmentCorners.R_BackWheelLeftFront2.x, SegmentCorners.R_BackWheelLeftFront2.y, Station)
                End If
            End If

            'Eventuell dubbsida
            If WheelRingLength <> 0 Then

                ' Second rear position, built only when WheelRingLength is not 0. Its centre is
                ' WheelRingLength / 2 behind the nominal axle, with the same sideways pivot offset
                ' and the same steering angle as the first left rear tire, so both tires on that
                ' side turn together.
                RingCenter.x = FrontPoint.x - InData.Wheelbase - WheelRingLength / 2
                RingCenter.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth / 2
                RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

                ' Same offsets as the first left rear tire, with + WheelRingLength / 2 replaced by
                ' - WheelRingLength / 2. The results go only to the BackWheel2 fields; nothing
                ' from this position is logged to a sweepline array or passed to SaveSegmentLines.
                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                SegmentCorners.L_BackWheel2LeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2LeftFront = RotatePoint(SegmentCorners.L_BackWheel2LeftFront, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                SegmentCorners.L_BackWheel2RightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2RightFront = RotatePoint(SegmentCorners.L_BackWheel2RightFront, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                SegmentCorners.L_BackWheel2RightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2RightBack = RotatePoint(SegmentCorners.L_BackWheel2RightBack, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                SegmentCorners.L_BackWheel2LeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2LeftBack = RotatePoint(SegmentCorners.L_BackWheel2LeftBack, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
                SegmentCorners.L_BackWheel2LeftFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2LeftFront2 = RotatePoint(SegmentCorners.L_BackWheel2LeftFront2, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
                SegmentCorners.L_BackWheel2RightFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2RightFront2 = RotatePoint(SegmentCorners.L_BackWheel2RightFront2, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2
                SegmentCorners.L_BackWheel2RightBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2RightBack2 = RotatePoint(SegmentCorners.L_BackWheel2RightBack2, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2
                SegmentCorners.L_BackWheel2LeftBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2LeftBack2 = RotatePoint(SegmentCorners.L_BackWheel2LeftBack2, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                SegmentCorners.L_BackWheel2Rib1_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib1_0 = RotatePoint(SegmentCorners.L_BackWheel2Rib1_0, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                SegmentCorners.L_BackWheel2Rib1_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib1_1 = RotatePoint(SegmentCorners.L_BackWheel2Rib1_1, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
                SegmentCorners.L_BackWheel2Rib2_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib2_0 = RotatePoint(SegmentCorners.L_BackWheel2Rib2_0, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth
                SegmentCorners.L_BackWheel2Rib2_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib2_1 = RotatePoint(SegmentCorners.L_BackWheel2Rib2_1, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                SegmentCorners.L_BackWheel2Rib3_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib3_0 = RotatePoint(SegmentCorners.L_BackWheel2Rib3_0, RingCenter, res.LeftBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y + InData.Width / 2 - WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                SegmentCorners.L_BackWheel2Rib3_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.L_BackWheel2Rib3_1 = RotatePoint(SegmentCorners.L_BackWheel2Rib3_1, RingCenter, res.LeftBackwheelAngle)

                ' Right tire of the second rear position, with the pivot mirrored to -Width / 2 +
                ' WheelRingWidth / 2 and turned by res.RightBackwheelAngle.
                RingCenter.x = FrontPoint.x - InData.Wheelbase - WheelRingLength / 2
                RingCenter.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth / 2
                RingCenter = RotatePoint(RingCenter, FrontAxleCenter, Vinkel)

                ' Same eight outline points and three tread lines as the right tire of the first
                ' position, shifted back by WheelRingLength.
                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                SegmentCorners.R_BackWheel2LeftFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2LeftFront = RotatePoint(SegmentCorners.R_BackWheel2LeftFront, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                SegmentCorners.R_BackWheel2RightFront = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2RightFront = RotatePoint(SegmentCorners.R_BackWheel2RightFront, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.05 / UnitFactor
                SegmentCorners.R_BackWheel2RightBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2RightBack = RotatePoint(SegmentCorners.R_BackWheel2RightBack, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.05 / UnitFactor
                SegmentCorners.R_BackWheel2LeftBack = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2LeftBack = RotatePoint(SegmentCorners.R_BackWheel2LeftBack, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
                SegmentCorners.R_BackWheel2LeftFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2LeftFront2 = RotatePoint(SegmentCorners.R_BackWheel2LeftFront2, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
                SegmentCorners.R_BackWheel2RightFront2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2RightFront2 = RotatePoint(SegmentCorners.R_BackWheel2RightFront2, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2
                SegmentCorners.R_BackWheel2RightBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2RightBack2 = RotatePoint(SegmentCorners.R_BackWheel2RightBack2, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset + 0.15 / UnitFactor - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2
                SegmentCorners.R_BackWheel2LeftBack2 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2LeftBack2 = RotatePoint(SegmentCorners.R_BackWheel2LeftBack2, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                SegmentCorners.R_BackWheel2Rib1_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib1_0 = RotatePoint(SegmentCorners.R_BackWheel2Rib1_0, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth - OffsetFactor / 2 + 0.065 / UnitFactor
                SegmentCorners.R_BackWheel2Rib1_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib1_1 = RotatePoint(SegmentCorners.R_BackWheel2Rib1_1, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
                SegmentCorners.R_BackWheel2Rib2_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib2_0 = RotatePoint(SegmentCorners.R_BackWheel2Rib2_0, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth
                SegmentCorners.R_BackWheel2Rib2_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib2_1 = RotatePoint(SegmentCorners.R_BackWheel2Rib2_1, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase + RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                SegmentCorners.R_BackWheel2Rib3_0 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib3_0 = RotatePoint(SegmentCorners.R_BackWheel2Rib3_0, RingCenter, res.RightBackwheelAngle)

                TempVectorPoint.x = FrontPoint.x - InData.Wheelbase - RingOffset - WheelRingLength / 2
                TempVectorPoint.y = FrontPoint.y - InData.Width / 2 + WheelRingWidth + OffsetFactor / 2 - 0.065 / UnitFactor
                SegmentCorners.R_BackWheel2Rib3_1 = RotatePoint(TempVectorPoint, FrontAxleCenter, Vinkel)
                SegmentCorners.R_BackWheel2Rib3_1 = RotatePoint(SegmentCorners.R_BackWheel2Rib3_1, RingCenter, res.RightBackwheelAngle)
            End If

            ' Assigned last, so an exception anywhere above skips it. The function then returns
            ' the default value of SegmentCorners, while the shared arrays and Previous* fields
            ' may already hold this call's partial updates.
            CalcSegmentCorners = SegmentCorners

        Catch ex As Exception
            ' Errors are shown in a dialog owned by this form instead of propagating, so the
            ' caller gets no exception, only the default return value.
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Function

#End Region

End Class
