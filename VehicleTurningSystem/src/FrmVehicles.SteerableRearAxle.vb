' Builds the outline points of the rear wheels of a vehicle with a steerable rear axle, for one
' vehicle unit at one station, and returns them in a SegmentCorners value. Each point is first
' placed in an unrotated frame around centerpoi, with x along the wheel's length and y across the
' vehicle. It is then passed to RotatePoint with centerpoi and Angle, so every stored coordinate
' is already turned. Each side gets four inset corners, four chamfer points and three lengthwise
' rib lines per wheel, and a second axle is added only when the vehicle type gives a nonzero axle
' spacing. As a side effect, the rotated outermost point on each side is written into the last
' column of VehicleSweeplinesLeftBackwheel and VehicleSweeplinesRightBackwheel, so both arrays
' must already exist with at least five rows before the call.
Imports VehicleTurningSystem.VehicleData

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

#Region "Rotate for steerable rear axle"

    ''' <summary>
    ''' Rotates all rectangle corners for steerable rear axle vehicles
    ''' </summary>
    ''' <param name="Angle">The angle</param>
    ''' <param name="centerpoi">Center point of rotation</param>
    ''' <param name="InData">Indata for calculation</param>
    ''' <param name="myRes">myRes</param>
    ''' <param name="VeichleNum">Vehicle number</param>
    ''' <param name="Station">Station</param>
    ''' <param name="Fordonstyp">Fordonstyp</param>
    ''' <param name="UnitFactor">The unit factor.</param>
    ''' <returns>Type SegmentCorners</returns>
    ''' <remarks>
    ''' VeichleNum: 1-Vehicle, 2-First Trailer, 3-Second Trailer and so on
    ''' Stations: 0=Startstation, 1-50=All else
    ''' </remarks>
    Private Function Rotate_for_steerable_rear_axle(Angle As Double, centerpoi As SWEEPPOINTAPI,
                        InData As VehicleData, myRes As SegmentCorners, VeichleNum As Double, Station As Double,
                        Fordonstyp As Integer, UnitFactor As Double) As SegmentCorners

        'Sets variables
        Dim FrontLength As Double = 0.51 / UnitFactor
        ' Like FrontLength above, every length constant is divided by UnitFactor so the same shape
        ' scales with the unit system: with UnitFactor 1 a wheel is 2 × 0.51 = 1.02 long and the
        ' track 0.28 wide, and with UnitFactor 0.001 they become 1020 and 280. A UnitFactor of
        ' zero makes these Double divisions give infinity rather than throw, so the points come
        ' out non-finite.
        Dim wheelTrackLength As Double = 0.28 / UnitFactor
        ' Distance from the side edge (Width/2) inward to the wheel's lengthwise centre line;
        ' every left-side y below is built as cy + Width/2 - wheelTrackWidth, plus or minus parts
        ' of wheelTrackLength, and the right side mirrors it.
        Dim wheelTrackWidth As Double = ((InData.VehicleWidth - InData.VehicleWidth) / 2) + (wheelTrackLength / 2)
        Dim AxelLength As Double

        ' Chooses the spacing between two rear axles; it also decides later whether the
        ' second-axle block runs at all.
        Select Case Fordonstyp
            ' Fordonstyp 5, 7 and 8 get a single rear wheel centred on centerpoi: with UnitFactor
            ' 1 it spans x from cx - 0.51 to cx + 0.51.
            Case 5, 7, 8
                AxelLength = 0
            ' Every other value, including ones not listed, gets two axles 1.3/UnitFactor apart,
            ' each shifted by half that spacing from centerpoi.
            Case Else 'Alla andra
                ' With UnitFactor 1 the first axle spans cx - 0.51 + 0.65 = cx + 0.14 to cx + 0.51
                ' + 0.65 = cx + 1.16, and the second spans cx - 1.16 to cx - 0.14.
                AxelLength = 1.3 / UnitFactor
        End Select


        'Sets the centerpoints
        With centerpoi

            ' Front corners sit at x = cx + FrontLength + AxelLength/2, which is cx + 1.16 for
            ' UnitFactor 1 with two axles, or cx + 0.51 with one.
            myRes.L_BackWheelLeftFront.x = .x + FrontLength + AxelLength / 2
            ' Lower long edge of the wheel: centre line minus half the track plus a
            ' 0.05/UnitFactor inset, so the corner is cut back from the track edge; the chamfer
            ' points further down supply the full width.
            myRes.L_BackWheelLeftFront.y = .y + InData.Width / 2 - wheelTrackWidth - wheelTrackLength / 2 + 0.05 / UnitFactor

            ' The unrotated value is overwritten by the rotated one, so no further offset may be
            ' added to this field after this line.
            myRes.L_BackWheelLeftFront = RotatePoint(myRes.L_BackWheelLeftFront, centerpoi, Angle)


            myRes.L_BackWheelRightFront.x = .x + FrontLength + AxelLength / 2
            ' Upper long edge: centre line plus half the track minus the same inset, so "Left" and
            ' "Right" in these names mark the lower and upper y edges in the unrotated frame.
            myRes.L_BackWheelRightFront.y = .y + InData.Width / 2 - wheelTrackWidth + wheelTrackLength / 2 - 0.05 / UnitFactor

            myRes.L_BackWheelRightFront = RotatePoint(myRes.L_BackWheelRightFront, centerpoi, Angle)


            ' Back corners use -FrontLength but keep +AxelLength/2, so the whole first wheel stays
            ' shifted toward +x; with UnitFactor 1 and two axles this is cx + 0.14.
            myRes.L_BackWheelRightBack.x = .x - FrontLength + AxelLength / 2
            myRes.L_BackWheelRightBack.y = .y + InData.Width / 2 - wheelTrackWidth + wheelTrackLength / 2 - 0.05 / UnitFactor

            myRes.L_BackWheelRightBack = RotatePoint(myRes.L_BackWheelRightBack, centerpoi, Angle)


            myRes.L_BackWheelLeftBack.x = .x - FrontLength + AxelLength / 2
            ' Same lower inset edge as the front-left corner, closing the four-corner outline of
            ' the first left wheel.
            myRes.L_BackWheelLeftBack.y = .y + InData.Width / 2 - wheelTrackWidth - wheelTrackLength / 2 + 0.05 / UnitFactor

            myRes.L_BackWheelLeftBack = RotatePoint(myRes.L_BackWheelLeftBack, centerpoi, Angle)


            ' The outermost point stays at x = cx even with two axles, which puts it midway
            ' between them rather than on either wheel.
            myRes.L_BackWheelCenterOutmost.x = .x
            ' Takes the larger of VehicleWidth and Width as the sideways reach; when they are
            ' equal, Width gives the same number. For example, Width 2.5 with VehicleWidth 2.6
            ' places the point at cy + 1.3.
            If InData.VehicleWidth > InData.Width Then
                myRes.L_BackWheelCenterOutmost.y = .y + InData.VehicleWidth / 2  'Here comes special types
            Else
                myRes.L_BackWheelCenterOutmost.y = .y + InData.Width / 2
            End If

            ' Rotated before it is stored, so the sweepline array receives turned coordinates.
            myRes.L_BackWheelCenterOutmost = RotatePoint(myRes.L_BackWheelCenterOutmost, centerpoi, Angle)

            'Snedmaskinlina vänster
            VehicleSweeplinesLeftBackwheel(0, UBound(VehicleSweeplinesLeftBackwheel, 2)) = VeichleNum
            ' Together with the line above, fills the last column: row 0 is the vehicle number,
            ' row 1 the station, rows 2 and 3 the rotated outermost point, and row 4 the constant
            ' 1. The column comes from UBound at call time, so two calls without growing the array
            ' write to the same column.
            VehicleSweeplinesLeftBackwheel(1, UBound(VehicleSweeplinesLeftBackwheel, 2)) = Station
            VehicleSweeplinesLeftBackwheel(2, UBound(VehicleSweeplinesLeftBackwheel, 2)) = myRes.L_BackWheelCenterOutmost.x
            VehicleSweeplinesLeftBackwheel(3, UBound(VehicleSweeplinesLeftBackwheel, 2)) = myRes.L_BackWheelCenterOutmost.y
            VehicleSweeplinesLeftBackwheel(4, UBound(VehicleSweeplinesLeftBackwheel, 2)) = 1

            'Create two more points for the wheels

            myRes.L_BackWheelLeftFront2.x = .x + FrontLength - 0.15 / UnitFactor + AxelLength / 2
            ' Chamfer points lie on the full track edges, with no 0.05 inset, but 0.15/UnitFactor
            ' in from each end; with UnitFactor 1 and two axles the front chamfer x is cx + 0.51 -
            ' 0.15 + 0.65 = cx + 1.01.
            myRes.L_BackWheelLeftFront2.y = .y + InData.Width / 2 - wheelTrackWidth - wheelTrackLength / 2

            myRes.L_BackWheelLeftFront2 = RotatePoint(myRes.L_BackWheelLeftFront2, centerpoi, Angle)


            myRes.L_BackWheelRightFront2.x = .x + FrontLength - 0.15 / UnitFactor + AxelLength / 2
            myRes.L_BackWheelRightFront2.y = .y + InData.Width / 2 - wheelTrackWidth + wheelTrackLength / 2

            myRes.L_BackWheelRightFront2 = RotatePoint(myRes.L_BackWheelRightFront2, centerpoi, Angle)


            ' The back chamfer x is cx - 0.51 + 0.15 + 0.65 = cx + 0.29, so the corner points and
            ' chamfer points alternate to form a cut-cornered outline.
            myRes.L_BackWheelRightBack2.x = .x - FrontLength + 0.15 / UnitFactor + AxelLength / 2
            myRes.L_BackWheelRightBack2.y = .y + InData.Width / 2 - wheelTrackWidth + wheelTrackLength / 2

            myRes.L_BackWheelRightBack2 = RotatePoint(myRes.L_BackWheelRightBack2, centerpoi, Angle)


            myRes.L_BackWheelLeftBack2.x = .x - FrontLength + 0.15 / UnitFactor + AxelLength / 2
            myRes.L_BackWheelLeftBack2.y = .y + InData.Width / 2 - wheelTrackWidth - wheelTrackLength / 2

            myRes.L_BackWheelLeftBack2 = RotatePoint(myRes.L_BackWheelLeftBack2, centerpoi, Angle)


        End With

        'Wheel ribs left

        myRes.L_BackWheelRib1_0.x = centerpoi.x + FrontLength + AxelLength / 2
        ' Rib 1 runs the whole wheel length, front end _0 to back end _1, 0.065/UnitFactor in from
        ' the lower track edge, which is slightly inside the 0.05 corner inset.
        myRes.L_BackWheelRib1_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

        myRes.L_BackWheelRib1_0 = RotatePoint(myRes.L_BackWheelRib1_0, centerpoi, Angle)

        'WHEEL 1 - 1
        myRes.L_BackWheelRib1_1.x = centerpoi.x - FrontLength + AxelLength / 2
        ' Back end of rib 1, with the same y as its front end so the rib lies parallel to the
        ' wheel before rotation.
        myRes.L_BackWheelRib1_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

        myRes.L_BackWheelRib1_1 = RotatePoint(myRes.L_BackWheelRib1_1, centerpoi, Angle)

        'WHEEL 2 - 0
        myRes.L_BackWheelRib2_0.x = centerpoi.x + FrontLength + AxelLength / 2
        ' Rib 2 lies exactly on the wheel's centre line, with no half-track term.
        myRes.L_BackWheelRib2_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth

        myRes.L_BackWheelRib2_0 = RotatePoint(myRes.L_BackWheelRib2_0, centerpoi, Angle)

        'WHEEL 2 - 1
        myRes.L_BackWheelRib2_1.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.L_BackWheelRib2_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth

        myRes.L_BackWheelRib2_1 = RotatePoint(myRes.L_BackWheelRib2_1, centerpoi, Angle)

        'WHEEL 3 - 0
        myRes.L_BackWheelRib3_0.x = centerpoi.x + FrontLength + AxelLength / 2
        ' Rib 3 mirrors rib 1 at 0.065/UnitFactor in from the upper track edge, giving three
        ' evenly placed lengthwise lines.
        myRes.L_BackWheelRib3_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

        myRes.L_BackWheelRib3_0 = RotatePoint(myRes.L_BackWheelRib3_0, centerpoi, Angle)

        'WHEEL 3 - 1
        myRes.L_BackWheelRib3_1.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.L_BackWheelRib3_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

        myRes.L_BackWheelRib3_1 = RotatePoint(myRes.L_BackWheelRib3_1, centerpoi, Angle)

        'Wheelribs right

        myRes.R_BackWheelLeftFront.x = centerpoi.x + FrontLength + AxelLength / 2
        ' The right side mirrors the left around cy: the base line is cy - Width/2 +
        ' wheelTrackWidth, while the ±wheelTrackLength/2 and ±0.05 terms keep the left side's
        ' signs, so LeftFront is still the lower-y edge.
        myRes.R_BackWheelLeftFront.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

        myRes.R_BackWheelLeftFront = RotatePoint(myRes.R_BackWheelLeftFront, centerpoi, Angle)

        myRes.R_BackWheelRightFront.x = centerpoi.x + FrontLength + AxelLength / 2
        myRes.R_BackWheelRightFront.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

        myRes.R_BackWheelRightFront = RotatePoint(myRes.R_BackWheelRightFront, centerpoi, Angle)

        myRes.R_BackWheelRightBack.x = centerpoi.x - FrontLength + AxelLength / 2
        ' Right-side back corners use the same -FrontLength + AxelLength/2 x as the left, so both
        ' first wheels line up along x.
        myRes.R_BackWheelRightBack.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

        myRes.R_BackWheelRightBack = RotatePoint(myRes.R_BackWheelRightBack, centerpoi, Angle)

        myRes.R_BackWheelLeftBack.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.R_BackWheelLeftBack.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

        myRes.R_BackWheelLeftBack = RotatePoint(myRes.R_BackWheelLeftBack, centerpoi, Angle)

        ' The right outermost point is the left one reflected: cy minus the same half of the
        ' larger width, and it is rotated before storing.
        myRes.R_BackWheelCenterOutmost.x = centerpoi.x
        If InData.VehicleWidth > InData.Width Then
            myRes.R_BackWheelCenterOutmost.y = centerpoi.y - (InData.VehicleWidth / 2)  'Here comes special types
        Else
            myRes.R_BackWheelCenterOutmost.y = centerpoi.y - (InData.Width / 2)
        End If

        myRes.R_BackWheelCenterOutmost = RotatePoint(myRes.R_BackWheelCenterOutmost, centerpoi, Angle)

        ' Same five-row layout as the left array, written into the right array's last column as it
        ' exists at call time.
        VehicleSweeplinesRightBackwheel(0, UBound(VehicleSweeplinesRightBackwheel, 2)) = VeichleNum
        VehicleSweeplinesRightBackwheel(1, UBound(VehicleSweeplinesRightBackwheel, 2)) = Station
        VehicleSweeplinesRightBackwheel(2, UBound(VehicleSweeplinesRightBackwheel, 2)) = myRes.R_BackWheelCenterOutmost.x
        VehicleSweeplinesRightBackwheel(3, UBound(VehicleSweeplinesRightBackwheel, 2)) = myRes.R_BackWheelCenterOutmost.y
        VehicleSweeplinesRightBackwheel(4, UBound(VehicleSweeplinesRightBackwheel, 2)) = 1

        'Create two more points for the wheels

        myRes.R_BackWheelLeftFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor + AxelLength / 2
        ' Right-side chamfer points, on the full track edges and 0.15/UnitFactor in from each end,
        ' as on the left.
        myRes.R_BackWheelLeftFront2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2)

        myRes.R_BackWheelLeftFront2 = RotatePoint(myRes.R_BackWheelLeftFront2, centerpoi, Angle)

        myRes.R_BackWheelRightFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor + AxelLength / 2
        myRes.R_BackWheelRightFront2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2)

        myRes.R_BackWheelRightFront2 = RotatePoint(myRes.R_BackWheelRightFront2, centerpoi, Angle)

        myRes.R_BackWheelRightBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor + AxelLength / 2
        myRes.R_BackWheelRightBack2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2)

        myRes.R_BackWheelRightBack2 = RotatePoint(myRes.R_BackWheelRightBack2, centerpoi, Angle)

        myRes.R_BackWheelLeftBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor + AxelLength / 2
        myRes.R_BackWheelLeftBack2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2)

        myRes.R_BackWheelLeftBack2 = RotatePoint(myRes.R_BackWheelLeftBack2, centerpoi, Angle)


        myRes.R_BackWheelRib1_0.x = centerpoi.x + FrontLength + AxelLength / 2
        ' Right-side ribs use the same 0.065/UnitFactor insets and centre line as the left ribs,
        ' measured from the mirrored base line.
        myRes.R_BackWheelRib1_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

        myRes.R_BackWheelRib1_0 = RotatePoint(myRes.R_BackWheelRib1_0, centerpoi, Angle)

        'WHEEL 1 - 1
        myRes.R_BackWheelRib1_1.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.R_BackWheelRib1_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

        myRes.R_BackWheelRib1_1 = RotatePoint(myRes.R_BackWheelRib1_1, centerpoi, Angle)

        'WHEEL 2 - 0
        myRes.R_BackWheelRib2_0.x = centerpoi.x + FrontLength + AxelLength / 2
        myRes.R_BackWheelRib2_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth

        myRes.R_BackWheelRib2_0 = RotatePoint(myRes.R_BackWheelRib2_0, centerpoi, Angle)

        'WHEEL 2 - 1
        myRes.R_BackWheelRib2_1.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.R_BackWheelRib2_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth

        myRes.R_BackWheelRib2_1 = RotatePoint(myRes.R_BackWheelRib2_1, centerpoi, Angle)

        'WHEEL 3 - 0
        myRes.R_BackWheelRib3_0.x = centerpoi.x + FrontLength + AxelLength / 2
        ' Rib 3 on the right, at 0.065/UnitFactor in from the upper track edge.
        myRes.R_BackWheelRib3_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

        myRes.R_BackWheelRib3_0 = RotatePoint(myRes.R_BackWheelRib3_0, centerpoi, Angle)

        'WHEEL 3 - 1
        myRes.R_BackWheelRib3_1.x = centerpoi.x - FrontLength + AxelLength / 2
        myRes.R_BackWheelRib3_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

        myRes.R_BackWheelRib3_1 = RotatePoint(myRes.R_BackWheelRib3_1, centerpoi, Angle)


        ' The second axle is built only when AxelLength is nonzero, which holds for every
        ' Fordonstyp except 5, 7 and 8; otherwise every BackWheel2 field of myRes keeps the value
        ' the caller passed in.
        If Not AxelLength = 0 Then

            ' Second-axle points repeat the first-axle pattern with -AxelLength/2 in place of
            ' +AxelLength/2, placing this wheel one AxelLength behind the first along x.
            myRes.L_BackWheel2LeftFront.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.L_BackWheel2LeftFront.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

            myRes.L_BackWheel2LeftFront = RotatePoint(myRes.L_BackWheel2LeftFront, centerpoi, Angle)

            myRes.L_BackWheel2RightFront.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.L_BackWheel2RightFront.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

            myRes.L_BackWheel2RightFront = RotatePoint(myRes.L_BackWheel2RightFront, centerpoi, Angle)


            ' Back corners of the second axle use -FrontLength - AxelLength/2: with UnitFactor 1
            ' this is cx - 1.16, the rearmost x of all the wheel points.
            myRes.L_BackWheel2RightBack.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.L_BackWheel2RightBack.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

            myRes.L_BackWheel2RightBack = RotatePoint(myRes.L_BackWheel2RightBack, centerpoi, Angle)


            myRes.L_BackWheel2LeftBack.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.L_BackWheel2LeftBack.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

            myRes.L_BackWheel2LeftBack = RotatePoint(myRes.L_BackWheel2LeftBack, centerpoi, Angle)


            'Create two more points for the wheels

            myRes.L_BackWheel2LeftFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor - AxelLength / 2
            ' Second-axle chamfer points; with UnitFactor 1 the front one is at cx + 0.51 - 0.15 -
            ' 0.65 = cx - 0.29.
            myRes.L_BackWheel2LeftFront2.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2)

            myRes.L_BackWheel2LeftFront2 = RotatePoint(myRes.L_BackWheel2LeftFront2, centerpoi, Angle)

            myRes.L_BackWheel2RightFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor - AxelLength / 2
            myRes.L_BackWheel2RightFront2.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2)

            myRes.L_BackWheel2RightFront2 = RotatePoint(myRes.L_BackWheel2RightFront2, centerpoi, Angle)

            ' The back chamfer is at cx - 0.51 + 0.15 - 0.65 = cx - 1.01.
            myRes.L_BackWheel2RightBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor - AxelLength / 2
            myRes.L_BackWheel2RightBack2.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2)

            myRes.L_BackWheel2RightBack2 = RotatePoint(myRes.L_BackWheel2RightBack2, centerpoi, Angle)

            myRes.L_BackWheel2LeftBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor - AxelLength / 2
            myRes.L_BackWheel2LeftBack2.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2)

            myRes.L_BackWheel2LeftBack2 = RotatePoint(myRes.L_BackWheel2LeftBack2, centerpoi, Angle)


            myRes.L_BackWheel2Rib1_0.x = centerpoi.x + FrontLength - AxelLength / 2
            ' Second-axle ribs run from cx + FrontLength - AxelLength/2 to cx - FrontLength -
            ' AxelLength/2, with the same three y offsets as the first axle.
            myRes.L_BackWheel2Rib1_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor


            myRes.L_BackWheel2Rib1_0 = RotatePoint(myRes.L_BackWheel2Rib1_0, centerpoi, Angle)

            'WHEEL 1 - 1
            myRes.L_BackWheel2Rib1_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.L_BackWheel2Rib1_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

            myRes.L_BackWheel2Rib1_1 = RotatePoint(myRes.L_BackWheel2Rib1_1, centerpoi, Angle)

            'WHEEL 2 - 0
            myRes.L_BackWheel2Rib2_0.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.L_BackWheel2Rib2_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth

            myRes.L_BackWheel2Rib2_0 = RotatePoint(myRes.L_BackWheel2Rib2_0, centerpoi, Angle)

            'WHEEL 2 - 1
            myRes.L_BackWheel2Rib2_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.L_BackWheel2Rib2_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth

            myRes.L_BackWheel2Rib2_1 = RotatePoint(myRes.L_BackWheel2Rib2_1, centerpoi, Angle)

            'WHEEL 3 - 0
            myRes.L_BackWheel2Rib3_0.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.L_BackWheel2Rib3_0.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

            myRes.L_BackWheel2Rib3_0 = RotatePoint(myRes.L_BackWheel2Rib3_0, centerpoi, Angle)

            'WHEEL 3 - 1
            myRes.L_BackWheel2Rib3_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.L_BackWheel2Rib3_1.y = centerpoi.y + (InData.Width / 2) - wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

            myRes.L_BackWheel2Rib3_1 = RotatePoint(myRes.L_BackWheel2Rib3_1, centerpoi, Angle)

            'Wheelribs right

            myRes.R_BackWheel2LeftFront.x = centerpoi.x + FrontLength - AxelLength / 2
            ' Right wheel of the second axle, on the mirrored base line cy - Width/2 +
            ' wheelTrackWidth, with the second axle's x shift.
            myRes.R_BackWheel2LeftFront.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

            myRes.R_BackWheel2LeftFront = RotatePoint(myRes.R_BackWheel2LeftFront, centerpoi, Angle)

            myRes.R_BackWheel2RightFront.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.R_BackWheel2RightFront.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

            myRes.R_BackWheel2RightFront = RotatePoint(myRes.R_BackWheel2RightFront, centerpoi, Angle)

            myRes.R_BackWheel2RightBack.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.R_BackWheel2RightBack.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.05 / UnitFactor

            myRes.R_BackWheel2RightBack = RotatePoint(myRes.R_BackWheel2RightBack, centerpoi, Angle)

            myRes.R_BackWheel2LeftBack.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.R_BackWheel2LeftBack.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.05 / UnitFactor

            myRes.R_BackWheel2LeftBack = RotatePoint(myRes.R_BackWheel2LeftBack, centerpoi, Angle)

            'Create two more points for the wheels

            myRes.R_BackWheel2LeftFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor - AxelLength / 2
            myRes.R_BackWheel2LeftFront2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2)

            myRes.R_BackWheel2LeftFront2 = RotatePoint(myRes.R_BackWheel2LeftFront2, centerpoi, Angle)

            myRes.R_BackWheel2RightFront2.x = centerpoi.x + FrontLength - 0.15 / UnitFactor - AxelLength / 2
            myRes.R_BackWheel2RightFront2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2)

            myRes.R_BackWheel2RightFront2 = RotatePoint(myRes.R_BackWheel2RightFront2, centerpoi, Angle)

            ' Back chamfer points for the right second wheel, 0.15/UnitFactor forward of its back
            ' corners.
            myRes.R_BackWheel2RightBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor - AxelLength / 2
            myRes.R_BackWheel2RightBack2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2)

            myRes.R_BackWheel2RightBack2 = RotatePoint(myRes.R_BackWheel2RightBack2, centerpoi, Angle)

            myRes.R_BackWheel2LeftBack2.x = centerpoi.x - FrontLength + 0.15 / UnitFactor - AxelLength / 2
            myRes.R_BackWheel2LeftBack2.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2)

            myRes.R_BackWheel2LeftBack2 = RotatePoint(myRes.R_BackWheel2LeftBack2, centerpoi, Angle)


            myRes.R_BackWheel2Rib1_0.x = centerpoi.x + FrontLength - AxelLength / 2
            ' Right ribs of the second axle, with the same layout as the left ones on the mirrored
            ' base line.
            myRes.R_BackWheel2Rib1_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

            myRes.R_BackWheel2Rib1_0 = RotatePoint(myRes.R_BackWheel2Rib1_0, centerpoi, Angle)

            'WHEEL 1 - 1
            myRes.R_BackWheel2Rib1_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.R_BackWheel2Rib1_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth - (wheelTrackLength / 2) + 0.065 / UnitFactor

            myRes.R_BackWheel2Rib1_1 = RotatePoint(myRes.R_BackWheel2Rib1_1, centerpoi, Angle)

            'WHEEL 2 - 0
            myRes.R_BackWheel2Rib2_0.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.R_BackWheel2Rib2_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth

            myRes.R_BackWheel2Rib2_0 = RotatePoint(myRes.R_BackWheel2Rib2_0, centerpoi, Angle)

            'WHEEL 2 - 1
            myRes.R_BackWheel2Rib2_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.R_BackWheel2Rib2_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth

            myRes.R_BackWheel2Rib2_1 = RotatePoint(myRes.R_BackWheel2Rib2_1, centerpoi, Angle)

            'WHEEL 3 - 0
            myRes.R_BackWheel2Rib3_0.x = centerpoi.x + FrontLength - AxelLength / 2
            myRes.R_BackWheel2Rib3_0.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

            myRes.R_BackWheel2Rib3_0 = RotatePoint(myRes.R_BackWheel2Rib3_0, centerpoi, Angle)

            'WHEEL 3 - 1
            myRes.R_BackWheel2Rib3_1.x = centerpoi.x - FrontLength - AxelLength / 2
            myRes.R_BackWheel2Rib3_1.y = centerpoi.y - (InData.Width / 2) + wheelTrackWidth + (wheelTrackLength / 2) - 0.065 / UnitFactor

            myRes.R_BackWheel2Rib3_1 = RotatePoint(myRes.R_BackWheel2Rib3_1, centerpoi, Angle)
        End If

        ' Returns myRes with every point it assigns already rotated; any fields this call does not
        ' set come back as they were passed in.
        Return myRes

    End Function

#End Region

End Class
