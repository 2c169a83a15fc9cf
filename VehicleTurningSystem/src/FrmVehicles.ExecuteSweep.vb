' Runs a chosen vehicle combination along a selected CAD path in fixed calculation steps, checks
' the front vehicle's turning angle, the angle between segments and the lock to lock steering
' speed at each step, and then draws the vehicle outlines, sweep lines and the swept envelope. The
' path is first sampled into LinePointsArray, optionally reversed, and every segment is laid out
' straight behind the start so it has a previous front and back position. Each station then feeds
' segments in order through SweepPath and CalcSegmentCorners, and each hitch point becomes the
' next segment's front. Results live in form-level arrays and flags (Front, PrevFront, PrevBack,
' myResHistory, the Diagramdata arrays, the exceeded flags) that the plotting and histogram
' routines read after the loop.
Imports System.Environment
Imports System.Runtime.InteropServices
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.IO


Imports DialogResult = System.Windows.Forms.DialogResult

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

#Region "--------------------Execute Vehicle Sweep--------------------------------------------"


    ''' <summary>
    ''' Stops at the first exceeded limit and jumps to PlotResults, so the rest of the path is
    ''' not evaluated. A missing path, a path shorter than one calculation step, or a vehicle value
    ''' that Setup_Vehicle_Before_Sweep reports, exits before anything is drawn. A cancel jumps
    ''' to FinishSweep and skips all result plotting.
    ''' </summary>
    Private Sub Execute_Sweep(ByVal VPath As MicroStationDGN.ChainableElement, ByVal VehicleTypeID As Integer, ByVal PlotSpacing As Double, ByVal PlotVehicle As Boolean, ByVal PlotSweep As Boolean, ByVal PlotOnlyFirstandLast As Boolean, ByVal Reverse As Boolean, ByVal LockToLock As Double, ByVal VehicleSpeed As Double, ByVal plotPerimeter As Boolean, ByVal ActiveSteeringType As Integer)

        'this sub runs the chosen vehicle combination along the selected path
        'it checks the turning angle, the segment angles and the lock to lock speed
        'and plots the vehicle, the sweep lines and the swept envelope

        Dim objectModel As Object

        Dim ii As Long

        Dim dblTurningAngle As Double

        Dim jjj As Long

        Dim CurrentLengthunitsindex As Double
        ' True only for the stations at which the vehicle outline is drawn; it is cleared at the
        ' end of each station.
        Dim Plotfirst As Boolean
        Dim MaxTruckTurningAngle As Double
        Dim MaxSegmentAngle As Double
        ' Distance travelled between two drawn vehicle outlines, in path units.
        Dim veryLongLength As Double
        Dim numberOfSweeps As Double
        ' Counts the non-coupling trailer segments within one station, to pick which segment-angle
        ' chart series gets the value.
        Dim ObjectCounter As Integer

        Dim previousuttbb() As Double
        Dim previousprofile() As Double
        Dim previousconsolidatedwheelTrack() As Double

        CADApp = GetMicrostationApplicationObject()
        objDoc = CADApp.ActiveModelReference

        ' Starts far above any real speed so the first computed lock to lock speed replaces it.
        Dim minVehicleSpeed As Double = 9.88065780494209E+35
        Dim lngSpeedUnits As Integer = ComboSpeed.SelectedIndex

        ' Calculation step in metres; it is converted to path units below.
        calcdist = 0.2

        Try

            ' The unit factor is metres per path unit, chosen by the combo index minus one; index
            ' 0 and any index past the list fall back to 1.
            If ComboPathUnits.SelectedIndex - 1 = 0 Then
                CurrentLengthunitsindex = 1
            ElseIf ComboPathUnits.SelectedIndex - 1 = 1 Then
                CurrentLengthunitsindex = 0.1
            ElseIf ComboPathUnits.SelectedIndex - 1 = 2 Then
                CurrentLengthunitsindex = 0.01
            ElseIf ComboPathUnits.SelectedIndex - 1 = 3 Then
                CurrentLengthunitsindex = 0.001
            ElseIf ComboPathUnits.SelectedIndex - 1 = 4 Then
                CurrentLengthunitsindex = 0.3048
            ElseIf ComboPathUnits.SelectedIndex - 1 = 5 Then
                CurrentLengthunitsindex = 0.0254
            Else
                CurrentLengthunitsindex = 1
            End If

            ' For example a factor of 0.3048 gives a step of 0.2 / 0.3048, about 0.656 path units,
            ' so each step stays 0.2 m on the ground.
            calcdist = calcdist / CurrentLengthunitsindex

            ' Form-level result arrays are redimensioned without Preserve, so nothing of an
            ' earlier run is carried into this one.
            ReDim OuterLeftArray(6, 0)
            ReDim OuterRightArray(6, 0)
            ReDim PathArray(3, 0)

            PreviousLeftFrontX = -99999

            ReDim previousuttbb(2)
            ReDim previousprofile(2)
            ReDim previousconsolidatedwheelTrack(2)
            ' Starts below any absolute angle so the first front-vehicle angle replaces it.
            MaxTruckTurningAngle = -9999

            Dim oldcorners As New SegmentCorners

            Dim hit_point As SWEEPPOINTAPI
            Dim hit_pointCS As SWEEPPOINTAPI

            hit_point = New SWEEPPOINTAPI()
            hit_pointCS = New SWEEPPOINTAPI()

            Dim sweepturnresult As SweepResult = New SweepResult()

            ' Each chart array starts with one column that is never written; every value is
            ' appended by growing the array by one column and writing the new last one.
            ReDim Diagramdata(1, 0)
            ReDim DiagramdataSeg1(1, 0)
            ReDim DiagramdataSeg2(1, 0)
            ReDim DiagramdataSeg3(1, 0)
            ReDim DiagramdataSpeed(1, 0)

            ' These flags are reset per run; once set they end their checks and, after the loop,
            ' suppress the swept envelope.
            MaxTurningExceeded = False
            MaxTurningExceededStation = 0
            MaxTurningExceededValue = 0

            MaxSegmentTurningExceeded = False
            MaxSegmentTurningExceededStation = 0
            MaxSegmentTurningExceededValue = 0

            Plotfirst = True

            CADApp = GetMicrostationApplicationObject()
            objectModel = CADApp.ActiveModelReference

            ActivateMicrostation(CADApp.Caption.ToString)

            'convert speed units to m/s

            If ComboSpeed.SelectedIndex - 1 = 0 Then
                ' Index 1 is taken as mph: dividing by 0.62137 gives km/h and by 3.6 gives m/s, so
                ' 22.37 becomes about 36 km/h and then 10 m/s; index 2 is left as entered and
                ' every other index is taken as km/h.
                VehicleSpeed = VehicleSpeed / 0.62137 / 3.6
            ElseIf ComboSpeed.SelectedIndex - 1 <> 1 Then
                VehicleSpeed = VehicleSpeed / 3.6
            End If

            If IsNothing(VPath) = True Then
                Me.Focus()
                MessageBox.Show(Me, "This function requires a selected Vehicle path!" & vbLf & vbLf & _
                            "Klick on the Select Path button and the locate a path in " & vbLf & _
                            "the drawing before you try to execute!", "Nothing to process!", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Exit Sub
            End If


            ' With fewer than one step there would be no second path point to give the start
            ' direction.
            If VPath.Length < calcdist Then
                Me.Focus()
                MessageBox.Show(Me, "Path is shorter than calculation step!(0.2) Check if you using correct Path/Vehicle units!", "Wrong unit?", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim stepdist As Double = 0

            ' Number of whole steps along the path; the loop below stores stationNo + 1 points, so
            ' a 10 m path with 0.2 m steps that comes out at 50 gives points at 0, 0.2, up to 10.
            Dim stationNo As Double = RoundToValue(VPath.Length / calcdist, 1, False)

            ' Row 0 holds the distance along the path and row 1 the Point3d at that distance.
            ReDim LinePointsArray(1, CInt(stationNo))


            ToolStripStatusLabel1.Text = "Evaluating path"

            ToolStripProgressBar1.Visible = True
            ' One more than stationNo so the value iiv + 1 of the last point still fits.
            ToolStripProgressBar1.Maximum = CInt(stationNo + 1)

            ' store the path points at every calculation step
            For iiv As Integer = 0 To stationNo

                ToolStripProgressBar1.Value = iiv + 1

                Dim pathcoord As MicroStationDGN.Point3d
                pathcoord = VPath.PointAtDistance(stepdist)

                LinePointsArray(0, iiv) = stepdist
                LinePointsArray(1, iiv) = pathcoord

                stepdist = stepdist + calcdist
            Next

            ToolStripProgressBar1.Visible = False


            ToolStripStatusLabel1.Text = ""

            ReDim VehicleSweeplinesLeftFront(4, 0)
            ReDim VehicleSweeplinesRightFront(4, 0)
            ReDim VehicleSweeplinesLeftBack(4, 0)
            ReDim VehicleSweeplinesRightBack(4, 0)

            ReDim VehicleSweeplinesRightBackwheel(4, 0)
            ReDim VehicleSweeplinesLeftBackwheel(4, 0)
            ReDim VehicleSweeplinesRightFrontwheel(4, 0)
            ReDim VehicleSweeplinesLeftFrontwheel(4, 0)

            ' Setup builds the combination only when every value is there; after its warning
            ' nothing is run, not even an earlier run's combination.
            vehicleCombination = Nothing
            Call Setup_Vehicle_Before_Sweep(VehicleTypeID)
            If vehicleCombination Is Nothing Then GoTo FinishSweep

            Dim start_workingpoint As New MicroStationDGN.Point3d

            Dim myrandom As Integer
            Dim randomnumber As Integer

            Dim sweeppointfront As New SWEEPPOINTAPI()
            sweeppointfront.x = 0
            sweeppointfront.y = 0
            sweeppointfront.z = 0

            Dim mylongstring As String

            mylongstring = Now

            Dim myOtherRandom = New Random

            myrandom = myOtherRandom.Next(1, 999)
            Dim strFormat As String = "yyMMddhhmmss"
            Dim secondHalf As Date = Now

            ' Block name built from a random number and a timestamp; the second assignment below
            ' replaces it with a number from 999 to 1998.
            SweepResBlkName = myrandom.ToString + secondHalf.ToString(strFormat)

            myrandom = myOtherRandom.Next(999, 1999)
            SweepResBlkName = myrandom.ToString + secondHalf.ToString(strFormat)

            myGraphicGroup = GetNextGraphicGroupName()


            ' Reversing rebuilds the array end to start; row 0 then holds descending distances,
            ' while the stations used for results below are computed as ii * calcdist from the new
            ' start.
            If Reverse = True Then
                'reverse the path points

                Dim reversetempLinePointsArray(,) As Object
                ReDim reversetempLinePointsArray(1, UBound(LinePointsArray, 2))

                Dim reversecounter As Long
                Dim iicount As Long

                reversecounter = -1

                For iicount = UBound(reversetempLinePointsArray, 2) To 0 Step -1

                    reversecounter = reversecounter + 1
                    reversetempLinePointsArray(0, reversecounter) = LinePointsArray(0, iicount)
                    reversetempLinePointsArray(1, reversecounter) = LinePointsArray(1, iicount)
                Next
                LinePointsArray = reversetempLinePointsArray
            End If

            ' The second path point gives the direction of the first step; inpoint keeps it for
            ' laying out the vehicle behind the start.
            start_workingpoint = LinePointsArray(1, 1) 'CType(LinePointsArray(1, 1), MicroStationDGN.Point3d)

            Dim inpoint As New MicroStationDGN.Point3d

            inpoint = start_workingpoint
            inpoint.X = start_workingpoint.X
            inpoint.Y = start_workingpoint.Y
            inpoint.Z = start_workingpoint.Z

            ' Total length of the combination, used to fit whole vehicle intervals into the path.
            fordonslen = sumSegments(VehicleTypeID)

            If PlotOnlyFirstandLast = True Then
                ' plot gate at the end of the path
                veryLongLength = VPath.Length
            Else
                ' Example: a 100 unit path, an 18 unit vehicle and spacing 10 give 100 / 28, about
                ' 3.57; if that rounds to 4, spacing becomes (100 - 72) / 4 = 7 and a vehicle is
                ' drawn every 18 + 7 - 0.2 = 24.8 units. A vehicle longer than the path makes the
                ' spacing negative.
                numberOfSweeps = VPath.Length / (fordonslen + PlotSpacing)
                ' round to a whole number of sweeps
                numberOfSweeps = RoundToValue(numberOfSweeps, 1, False)

                ' at least one sweep
                If numberOfSweeps = 0 Then numberOfSweeps = 1

                ' recalculate plot spacing for the number of sweeps
                PlotSpacing = (VPath.Length - (numberOfSweeps * fordonslen)) / numberOfSweeps

                ' now calculate the maximum length for plotting
                veryLongLength = fordonslen + PlotSpacing - calcdist

            End If

            glbTurningAngle = 180

            Dim pathpoint As New MicroStationDGN.Point3d

            Dim Frontdistance As Double


            Dim cumulative_vehicle_length As Double
            Dim trailer_id As Integer

            ' Every segment is placed on the straight line through the first two path points, as
            ' it would stand one step before the start.
            start_workingpoint = LinePointsArray(1, 0)
            pathpoint = start_workingpoint

            ' set the front and previous (back) coordinates of every segment before the first step
            cumulative_vehicle_length = vehicleCombination(0).Wheelbase + calcdist

            ' Points are placed by scaling the first step vector: since inpoint lies one calcdist
            ' from pathpoint, pathpoint minus (d / calcdist) times that vector lies d behind the
            ' start.
            Frontdistance = calcdist


            Front(0, 0) = pathpoint.X
            Front(1, 0) = pathpoint.Y

            PrevFront(0, 0) = pathpoint.X - (Frontdistance / calcdist) * (inpoint.X - pathpoint.X)
            PrevFront(1, 0) = pathpoint.Y - (Frontdistance / calcdist) * (inpoint.Y - pathpoint.Y)

            ' Example: start (0,0), inpoint (0.2,0), calcdist 0.2 and wheelbase 5 give PrevFront
            ' (-0.2,0) and PrevBack (-5.2,0).
            PrevBack(0, 0) = pathpoint.X - (cumulative_vehicle_length / calcdist) * (inpoint.X - pathpoint.X)
            PrevBack(1, 0) = pathpoint.Y - (cumulative_vehicle_length / calcdist) * (inpoint.Y - pathpoint.Y)

            ' A trailer's previous front lies the previous segment's Hitch behind that segment's
            ' back axle, and its previous back one trailer wheelbase further; continuing the
            ' example, Hitch 1 and wheelbase 8 give -6.2 and -14.2, and the running length becomes
            ' 14.2.
            For trailer_id = 1 To UBound(vehicleCombination) ' each trailer in the combination
                ' the segment before the first trailer is the vehicle itself
                PrevFront(0, trailer_id) = pathpoint.X - (cumulative_vehicle_length + vehicleCombination(trailer_id - 1).Hitch) / calcdist * (inpoint.X - pathpoint.X)
                PrevFront(1, trailer_id) = pathpoint.Y - (cumulative_vehicle_length + vehicleCombination(trailer_id - 1).Hitch) / calcdist * (inpoint.Y - pathpoint.Y)

                Frontdistance = cumulative_vehicle_length + vehicleCombination(trailer_id - 1).Hitch

                PrevBack(0, trailer_id) = pathpoint.X - (Frontdistance + vehicleCombination(trailer_id).Wheelbase) / calcdist * (inpoint.X - pathpoint.X)
                PrevBack(1, trailer_id) = pathpoint.Y - (Frontdistance + vehicleCombination(trailer_id).Wheelbase) / calcdist * (inpoint.Y - pathpoint.Y)

                cumulative_vehicle_length = cumulative_vehicle_length + vehicleCombination(trailer_id - 1).Hitch + vehicleCombination(trailer_id).Wheelbase
            Next


            sweepturnresult.LeftBackwheelAngle = 0

            sweepturnresult.RightBackwheelAngle = 0

            ' main loop

            Dim lastframedist As Double

            ' Stations are processed in order and, within a station, segments from front to back,
            ' because each segment needs the hitch point its predecessor computed at the same
            ' station.
            For ii = 0L To UBound(LinePointsArray, 2)

                ToolStripProgressBar1.Value = ii
                ToolStripStatusLabel1.Text = "Calculating Sweep " & Math.Round(ii, 0) & " (" & UBound(LinePointsArray, 2) & ")"

                ' Distance since the last drawn vehicle; it already equals calcdist at the first
                ' station.
                lastframedist = lastframedist + calcdist

                Dim startendpoint(2) As Double

                start_workingpoint = LinePointsArray(1, ii)

                startendpoint(0) = start_workingpoint.X
                startendpoint(1) = start_workingpoint.Y
                startendpoint(2) = 0

                Dim firstpoint2 As Object
                firstpoint2 = startendpoint

                ' set the front of the vehicle from the new path point

                Front(0, 0) = firstpoint2(0)
                Front(1, 0) = firstpoint2(1)

                ' The station's point is written into the last column and the array then grows by
                ' one, so after the loop PathArray ends with one unwritten column.
                PathArray(0, UBound(PathArray, 2)) = firstpoint2(0)
                PathArray(1, UBound(PathArray, 2)) = firstpoint2(1)
                PathArray(2, UBound(PathArray, 2)) = ii * calcdist

                ReDim Preserve PathArray(3, UBound(PathArray, 2) + 1)

                ' At the first station this reads the result before any SweepPath call, so the
                ' first angle change is measured against the fresh SweepResult's TurningAngle.
                If ii = 0 Then
                    dblTurningAngle = Math.Round(sweepturnresult.TurningAngle, 2)
                End If


                ' With veryLongLength 24.8 and steps of 0.2 this turns Plotfirst on about every
                ' 124 stations; with PlotOnlyFirstandLast it is the path length, so only the start
                ' and the end are drawn.
                If lastframedist >= veryLongLength Then
                    Plotfirst = True
                    lastframedist = 0
                End If

                ObjectCounter = 0
                ' Cleared at each station, so only a value set while DoEvents below lets the form
                ' handle events ends the run.
                cancelsweep = False

                ' each segment of the vehicle combination
                For jjj = 0 To UBound(vehicleCombination)

                    ' Lets the form repaint and react to input between segments during a long run.
                    Application.DoEvents()

                    If cancelsweep Then GoTo FinishSweep

                    Dim FirstVehicleSegment As Boolean
                    Dim LastVehicleSegment As Boolean

                    Dim sweepturndirection As Integer

                    If jjj = UBound(vehicleCombination) Then
                        LastVehicleSegment = True
                    Else
                        LastVehicleSegment = False
                    End If

                    If jjj = 0 Then
                        FirstVehicleSegment = True
                    Else
                        FirstVehicleSegment = False
                    End If

                    Dim i As Integer

                    ' SweepPath moves this segment from its previous front and back to the new
                    ' front and returns, among others, the new back axle centre and the turning
                    ' angle.
                    sweepturnresult = SweepPath(Front(0, jjj), Front(1, jjj), vehicleCombination(jjj).Wheelbase, PrevFront(0, jjj), PrevFront(1, jjj), PrevBack(0, jjj), PrevBack(1, jjj), vehicleCombination(jjj).Width, FirstVehicleSegment, LastVehicleSegment, ActiveSteeringType, VehicleTypeID, ii)

                    hit_point.x = Front(0, jjj)
                    hit_point.y = Front(1, jjj)

                    hit_pointCS.x = sweepturnresult.CenterBackpoint.x
                    hit_pointCS.y = sweepturnresult.CenterBackpoint.y

                    ' Builds the segment's corners, axle centres and hitch point from the new
                    ' front and back positions.
                    oldcorners = CalcSegmentCorners(hit_point, hit_pointCS, vehicleCombination(jjj), sweepturnresult, jjj, (ii * calcdist), VehicleTypeID, CurrentLengthunitsindex, ActiveSteeringType)

                    If jjj = 0 Then
                        ' add the turning angle of the front vehicle to the diagram data
                        ReDim Preserve Diagramdata(1, UBound(Diagramdata, 2) + 1)

                        Diagramdata(0, UBound(Diagramdata, 2)) = ii * calcdist

                        If vdata1.MaxTurningAngle > 0 Then
                            ' Chart value as a percentage of the limit: 20 degrees with a 40
                            ' degree maximum gives 50.
                            Diagramdata(1, UBound(Diagramdata, 2)) = (sweepturnresult.TurningAngle / vdata1.MaxTurningAngle) * 100
                        Else
                            Diagramdata(1, UBound(Diagramdata, 2)) = 0
                        End If

                        ' Calculate the lock to lock speed from the change of turning angle

                        Dim dblTurningAngleChange As Double

                        Dim dblLocktoLockSpeed As Double

                        ' The change in turning angle since the last station. Zero is
                        ' replaced by a tiny value so the speed below does not divide by zero;
                        ' it then comes out huge and is charted as 30.
                        dblTurningAngleChange = dblTurningAngle - sweepturnresult.TurningAngle
                        If dblTurningAngleChange = 0 Then
                            dblTurningAngleChange = 0.00000000000001
                        End If

                        dblTurningAngle = Math.Round(sweepturnresult.TurningAngle, 2)

                        ' Steering can turn 2 x MaxTurningAngle in LockToLock; dividing that rate
                        ' by the angle change per length gives the highest speed. With factor 1,
                        ' 40 degrees and 4 gives 20 per unit time, a 1 degree change over 0.2 m is
                        ' 5 per metre, so 4 m/s, then converted to the display unit.
                        dblLocktoLockSpeed = MsToMySpeed(Math.Abs((vdata1.MaxTurningAngle * 2) / LockToLock / (dblTurningAngleChange / calcdist / CurrentLengthunitsindex)), lngSpeedUnits)

                        If dblLocktoLockSpeed < minVehicleSpeed Then
                            minVehicleSpeed = dblLocktoLockSpeed
                        End If

                        ReDim Preserve DiagramdataSpeed(1, UBound(DiagramdataSpeed, 2) + 1)

                        DiagramdataSpeed(0, UBound(DiagramdataSpeed, 2)) = ii * calcdist
                        ' The speed chart is capped at 30 so near-zero angle changes do not
                        ' flatten it.
                        If dblLocktoLockSpeed < 30 Then
                            DiagramdataSpeed(1, UBound(DiagramdataSpeed, 2)) = dblLocktoLockSpeed
                        Else
                            DiagramdataSpeed(1, UBound(DiagramdataSpeed, 2)) = 30
                        End If

                        ' A speed of zero turns this stop check off; only the lowest speed is
                        ' reported then.
                        If VehicleSpeed > 0 Then
                            Dim dblMaxangle As Double
                            ' Largest angle change allowed in one step at the set speed: a rate of
                            ' 20 per unit time at 10 m/s with 0.2 m steps allows 0.4 degrees.
                            dblMaxangle = (vdata1.MaxTurningAngle * 2) / LockToLock / (VehicleSpeed / calcdist / CurrentLengthunitsindex)
                            If Math.Abs(dblTurningAngleChange) > dblMaxangle Then
                                Me.Focus()
                                MessageBox.Show(Me, "Lock to Lock exceeded at station: " & Math.Round(ii * calcdist, 1) & vbLf & vbLf & _
                                            "Set speed to Zero to prevent any stop, max speed is displayed after simulation.", "Decrease speed", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                                ' The vehicle is drawn from myResHistory, which for this segment
                                ' still holds the last accepted station because it is only updated
                                ' further down.
                                PlotVehicle = True

                                'plot the other segments first, then the current one
                                For iii As Integer = 0 To UBound(vehicleCombination)
                                    If iii <> jjj Then PlotSegment(myResHistory(iii), "CadTools_Vehicle", vehicleCombination(iii), VehicleTypeID, CurrentLengthunitsindex)
                                Next

                                PlotSegment(myResHistory(jjj), "CadTools_Vehicle", vehicleCombination(jjj), VehicleTypeID, CurrentLengthunitsindex)

                                GoTo PlotResults

                            End If
                        End If

                    End If


                    ' Only the front vehicle is checked, and the maximum is only tracked until the
                    ' limit is first exceeded.
                    If MaxTurningExceeded = False Then
                        If jjj = 0 Then

                            If Math.Abs(sweepturnresult.TurningAngle) > MaxTruckTurningAngle Then
                                MaxTruckTurningAngle = Math.Abs(sweepturnresult.TurningAngle)
                            End If

                            If Math.Abs(sweepturnresult.TurningAngle) > vehicleCombination(0).MaxTurningAngle Then

                                MaxTurningExceeded = True
                                MaxTurningExceededStation = ii * calcdist
                                MaxTurningExceededValue = Math.Abs(sweepturnresult.TurningAngle)

                                PlotVehicle = True
                                'plot the other segments first, then the current one
                                For iii As Integer = 0 To UBound(vehicleCombination)
                                    If iii <> jjj Then PlotSegment(myResHistory(iii), "MSTurn_Vehicle", vehicleCombination(iii), VehicleTypeID, CurrentLengthunitsindex)
                                Next

                                PlotSegment(myResHistory(jjj), "MSTurn_Vehicle", vehicleCombination(jjj), VehicleTypeID, CurrentLengthunitsindex)

                                GoTo PlotResults
                            End If
                        End If
                    End If

                    If MaxSegmentTurningExceeded = False Then
                        ' Segment angles need a previous segment and start from the second
                        ' station; myResHistory(jjj - 1) already holds this station's result for
                        ' the segment in front.
                        If ii > 0 Then
                            If jjj > 0 Then

                                Dim SegmentTurnAngle As Double

                                ' segment angle between the front axle of this segment, the front axle of the
                                ' previous segment and the back axle of this segment
                                SegmentTurnAngle = CDegrees(SegmentAngle(oldcorners.FrontAxleCenter, myResHistory(jjj - 1).FrontAxleCenter, oldcorners.BackAxleCenter))

                                glbTurningAngle = SegmentAngle(oldcorners.FrontAxleCenter, myResHistory(jjj - 1).FrontAxleCenter, oldcorners.BackAxleCenter)

                                ' Coupling segments get no chart series; the first three other
                                ' trailers go to Seg1 to Seg3 with the limits of vdata2 to vdata4,
                                ' and any further trailer is not charted.
                                If (vehicleCombination(jjj).Type <> SegmentType.Coupling) Then

                                    ObjectCounter = ObjectCounter + 1
                                    If ObjectCounter = 1 Then

                                        ReDim Preserve DiagramdataSeg1(1, UBound(DiagramdataSeg1, 2) + 1)

                                        DiagramdataSeg1(0, UBound(DiagramdataSeg1, 2)) = ii * calcdist

                                        If Math.Abs(SegmentTurnAngle) > 0 Then
                                            DiagramdataSeg1(1, UBound(DiagramdataSeg1, 2)) = (SegmentTurnAngle / vdata2.MaxSegmentTurningAngle) * 100
                                        Else
                                            DiagramdataSeg1(1, UBound(DiagramdataSeg1, 2)) = 0
                                        End If

                                    End If

                                    If ObjectCounter = 2 Then
                                        ReDim Preserve DiagramdataSeg2(1, UBound(DiagramdataSeg2, 2) + 1)

                                        DiagramdataSeg2(0, UBound(DiagramdataSeg2, 2)) = ii * calcdist

                                        If Math.Abs(SegmentTurnAngle) > 0 Then
                                            DiagramdataSeg2(1, UBound(DiagramdataSeg2, 2)) = (SegmentTurnAngle / vdata3.MaxSegmentTurningAngle) * 100
                                        Else
                                            DiagramdataSeg2(1, UBound(DiagramdataSeg2, 2)) = 0
                                        End If
                                    End If

                                    If ObjectCounter = 3 Then
                                        ReDim Preserve DiagramdataSeg3(1, UBound(DiagramdataSeg3, 2) + 1)

                                        DiagramdataSeg3(0, UBound(DiagramdataSeg3, 2)) = ii * calcdist

                                        If Math.Abs(SegmentTurnAngle) > 0 Then
                                            DiagramdataSeg3(1, UBound(DiagramdataSeg3, 2)) = (SegmentTurnAngle / vdata4.MaxSegmentTurningAngle) * 100
                                        Else
                                            DiagramdataSeg3(1, UBound(DiagramdataSeg3, 2)) = 0
                                        End If
                                    End If
                                End If

                                ' Max Segment Angle

                                If (Math.Abs(SegmentTurnAngle) > MaxSegmentAngle) Then
                                    MaxSegmentAngle = Math.Abs(SegmentTurnAngle)
                                End If

                                ' The reported maximum is taken before this fold, so it can exceed
                                ' 180 while the limit check uses the folded value.
                                If SegmentTurnAngle > 180 Then SegmentTurnAngle = SegmentTurnAngle - 180

                                If Math.Abs(SegmentTurnAngle) > vehicleCombination(jjj).MaxSegmentTurningAngle Then

                                    MaxSegmentTurningExceeded = True
                                    MaxSegmentTurningExceededStation = (ii * calcdist)
                                    MaxSegmentTurningExceededValue = SegmentTurnAngle

                                    PlotVehicle = True
                                    'plot the other segments first, then the current one
                                    For iii As Integer = 0 To UBound(vehicleCombination)
                                        If iii <> jjj Then PlotSegment(myResHistory(iii), "MSTurn_Vehicle", vehicleCombination(iii), VehicleTypeID, CurrentLengthunitsindex)
                                    Next


                                    PlotSegment(myResHistory(jjj), "MSTurn_Vehicle", vehicleCombination(jjj), VehicleTypeID, CurrentLengthunitsindex)

                                    ' mark the exceeded segment angle in the drawing
                                    PlotAngleExceed(myResHistory(jjj - 1).FrontAxleCenter, oldcorners.FrontAxleCenter, oldcorners.BackAxleCenter, SegmentTurnAngle, "MSTurn_ErrNotes", CurrentLengthunitsindex)

                                    GoTo PlotResults

                                End If
                            End If
                        End If
                    End If

                    ' Stored after all checks pass, so a stop leaves the last accepted position
                    ' here for plotting.
                    myResHistory(jjj) = oldcorners

                    previousSegmentAngle = sweepturnresult.SegmentAngle

                    If PlotVehicle = True Then
                        If Plotfirst = True Then
                            PlotSegment(oldcorners, "MSTurn_Vehicle", vehicleCombination(jjj), VehicleTypeID, CurrentLengthunitsindex)
                        End If
                    End If

                    ' This station's front and back become the previous positions SweepPath needs
                    ' at the next station.
                    PrevFront(0, jjj) = Front(0, jjj)
                    PrevFront(1, jjj) = Front(1, jjj)
                    PrevBack(0, jjj) = sweepturnresult.CenterBackpoint.x
                    PrevBack(1, jjj) = sweepturnresult.CenterBackpoint.y

                    ' the hitch point is the front of the next segment
                    If jjj < UBound(vehicleCombination) Then
                        ' The next segment's front is set here before the loop reaches it in the
                        ' same station.
                        Front(0, jjj + 1) = oldcorners.HitchPoint.x
                        Front(1, jjj + 1) = oldcorners.HitchPoint.y
                    End If
                Next

                ' Only the station that turned Plotfirst on draws outlines.
                Plotfirst = False

            Next

PlotResults:

            ' Reached after the last station or from any limit stop; a cancel never gets here.
            If PlotSweep = True Then
                ToolStripStatusLabel1.Text = "Plotting sweep lines....Please wait"
                PlotSweeplines("MSTurn_LeftSweep", "MSTurn_RightSweep", "MSTurn_WheelSweep")
            End If


            If plotPerimeter = True Then
                ' The swept envelope is only evaluated when neither turning limit was exceeded; a
                ' lock to lock stop still draws it.
                If MaxTurningExceeded = False Then
                    If MaxSegmentTurningExceeded = False Then
                        ToolStripStatusLabel1.Text = "Evaluating Swept Envelope"
                        FindOutermostPoints(PathArray)
                    End If
                End If
            End If


            ' Label indexes match the speed conversion at the start: 1 is mph, 2 is m/s, anything
            ' else km/h.
            If ComboSpeed.SelectedIndex - 1 = 0 Then
                messSpeedSort = " mph"
            ElseIf ComboSpeed.SelectedIndex - 1 = 1 Then
                messSpeedSort = " m/s"
            Else
                messSpeedSort = " km/h"
            End If

            Dim mySpeedSort As Object

            mySpeedSort = minVehicleSpeed

            ' Speeds above the chart cap, including the initial value when no speed was computed,
            ' are reported as text.
            If mySpeedSort > 30 Then
                mySpeedSort = " Over 30"
            End If

            Dim myMessage As String

            myMessage = "Truck Max Turning Angle " & Math.Round(MaxTruckTurningAngle, 1) & "  Lowest speed along path: " & mySpeedSort & messSpeedSort

            ' The segment angle is only reported when the combination has a trailer.
            If UBound(vehicleCombination) > 0 Then
                myMessage = "Truck Max Turning Angle: " & Math.Round(MaxTruckTurningAngle, 1) & "  Max Segment Angle: " & Math.Round(MaxSegmentAngle, 1) & "  Lowest speed along path: " & mySpeedSort & messSpeedSort
            End If


            ' Create the speed and turning angle histograms

            createHistogram_Speed_II()

            createHistogram_Turn_II()


            ' The summary replaces the progress text once the histograms are built.
            ToolStripStatusLabel1.Text = myMessage
            ToolStripProgressBar1.Visible = False

' Reached on normal completion, on cancel and when vehicle setup fails; restores the window and
' hides the progress bar.
FinishSweep:

            Me.WindowState = FormWindowState.Normal

            ToolStripProgressBar1.Visible = False

            Exit Sub
        Catch ex As Exception

            ' Any error ends the run with a message; anything already drawn stays in the drawing.
            Me.WindowState = FormWindowState.Normal


            ToolStripProgressBar1.Visible = False

            Me.Focus()

            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Exit Sub
        End Try

    End Sub

#End Region

End Class
