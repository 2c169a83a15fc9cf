' Builds a vehicle's swept envelope from recorded outline segments and draws it into the active
' MicroStation design file. SaveSegmentLines collects left and right outline segments, each tagged
' with a station, into OuterLeftArray and OuterRightArray. FindOutermostPoints then trims and
' station-sorts both arrays with MyQuickSort_Single. It walks PathArray, probing each path segment
' sideways with rotated lines to find the farthest crossing on each side. The two point chains are
' joined into one line or filled shape on a level from Create_MSlayer, and ListIndexToColor maps
' colour list indexes to colour numbers.
Imports System.Math
Imports System.IO
Imports MicroStationDGN
Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects SaveSegmentLines to have filled both outline arrays and PathArray to hold x, y and
    ''' station in rows 0 to 2. Nothing is drawn if the user cancels or either side yields three or
    ''' fewer points.
    ''' </summary>
    Private Sub FindOutermostPoints(ByVal myPath)
        'Finds the outermost points for the trailer
        Dim SegmentStation As Double, SegmentAngle As Double, distance As Double

        Dim L1Point As Long
        Dim L2Point As Long
        Dim LineIntersect As Boolean
        Dim index As Long
        Dim loopindex As Integer
        Dim loopindex2 As Long

        Dim ver0 As TDPoint
        Dim myLine As TDLine, ViewLine As TDLine
        Dim tempVal As Double, LineAngleL As Double, LineAngleR As Double
        Dim TempRay() As Double, TempV() As Double, InterSectArray() As Double
        Dim TempPoint As Point3d
        Dim myMaxHalfWidth As Double
        Dim VehicleArray() As Point3d
        Dim VehicleArrayL() As Point3d
        Dim OLLine As LineElement
        Dim DragVertex() As Double
        Dim pointchecked, pointchecked2 As Boolean
        Dim SP1, SP2 As Long
        Dim TempsweepP, TempsweepP2 As SWEEPPOINTAPI
        Dim transPar As Integer = My.Settings.TransparencySweep
        OLLine = Nothing
        SP1 = -1
        SP2 = -1

        Dim ENVcolor As Integer = My.Settings.VehicleSweptEnvelopeColor
        Dim ENVlevel As Level
        Dim ENVlineType As String = My.Settings.EnvelopeLineType
        Dim ENVlineStyle As MicroStationDGN.LineStyle

        ' "ByLevel" selects the design file's by-level style; any other setting is looked up by
        ' its trimmed name among the file's line styles.
        If ENVlineType = "ByLevel" Then
            ENVlineStyle = CADApp.ByLevelLineStyle
        Else
            ENVlineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(ENVlineType))
        End If
        Dim ENVlineW
        Dim ShapePoint() As Point3d
        Dim ShapeHatch As ShapeElement

        ENVlineW = My.Settings.EnvelopeLineWeight
        ' A "ByLevel" weight setting becomes the by-level weight; otherwise the setting value is
        ' used as it stands.
        If ENVlineW = "ByLevel" Then
            ENVlineW = CADApp.ByLevelLineWeight
        Else
            ENVlineW = ENVlineW

        End If
        ENVlevel = Create_MSlayer(My.Settings.EnvelopeLevel)

        ' Cleared before the loop so only a cancel requested during this run, picked up through
        ' DoEvents, stops it.
        cancelsweep = False
        Dim Tempsweep As New SWEEPPOINTAPI
        ver0 = New TDPoint
        TempsweepP2 = New SWEEPPOINTAPI
        myLine = New TDLine
        ViewLine = New TDLine

        ReDim TempV(2)
        ReDim TempRay(2)
        ReDim InterSectArray(0)
        ReDim DragVertex(0)
        myMaxHalfWidth = 0.0
        ' The probe length is twice the larger of the widest VehicleWidth and the widest Width,
        ' but at least half of fordonslen. Example: widths 1.3 and 2.5 with fordonslen 12 give 5,
        ' which is raised to 6. tempVal starts at 0 here because it has not been assigned yet.
        For i = 0 To UBound(vehicleCombination)
            If vehicleCombination(i).VehicleWidth > myMaxHalfWidth Then myMaxHalfWidth = vehicleCombination(i).VehicleWidth
            If vehicleCombination(i).Width > tempVal Then tempVal = vehicleCombination(i).Width
        Next
        If tempVal > myMaxHalfWidth Then myMaxHalfWidth = tempVal
        myMaxHalfWidth = myMaxHalfWidth * 2
        If myMaxHalfWidth < fordonslen * 0.5 Then myMaxHalfWidth = fordonslen * 0.5

        L1Point = 0
        L2Point = 0

        StatusStrip1.Text = "Sorting..."

        ' SaveSegmentLines always leaves an unwritten trailing column, so one column is dropped
        ' from each array before sorting.
        ReDim Preserve OuterRightArray(6, UBound(OuterRightArray, 2) - 1)
        ReDim Preserve OuterLeftArray(6, UBound(OuterLeftArray, 2) - 1)


        ' Sorting on row 4 (station) ascending lets L1Point and L2Point act as start cursors that
        ' only move forward along the arrays.
        MyQuickSort_Single(OuterLeftArray, 0, UBound(OuterLeftArray, 2), 4, True)
        MyQuickSort_Single(OuterRightArray, 0, UBound(OuterRightArray, 2), 4, True)

        StatusStrip1.Text = "Evaluating Envelope..."
        ToolStripProgressBar1.Visible = True
        ToolStripProgressBar1.Maximum = UBound(PathArray, 2)
        ReDim VehicleArray(0), VehicleArrayL(0)

        ' Columns are taken in pairs: index is the segment start and index + 1 gives its
        ' direction, so the loop advances by 2.
        For index = 0 To (UBound(PathArray, 2) - 2) Step 2
            ToolStripProgressBar1.Value = index
            SegmentStation = PathArray(2, index)
            ' DoEvents keeps the form responsive and lets cancelsweep be set mid-run; exiting here
            ' draws nothing.
            System.Windows.Forms.Application.DoEvents()
            If cancelsweep = True Then
                Exit Sub
            End If
            SegmentAngle = ATan2((PathArray(1, index + 1) - PathArray(1, index)), (PathArray(0, index + 1) - PathArray(0, index)))
            'Define "central vector" from origo in the center of envelope. BOTH SIDES OF ENVELOPE

            Tempsweep.x = PathArray(0, index)
            Tempsweep.y = PathArray(1, index)
            TempsweepP = New SWEEPPOINTAPI
            TempsweepP2.x = Tempsweep.x
            ' The offset (0, -myMaxHalfWidth) rotated by SegmentAngle about the path point gives a
            ' probe line perpendicular to the segment.
            TempsweepP2.y = Tempsweep.y - myMaxHalfWidth
            TempsweepP2 = Me.RotatePoint(TempsweepP2, Tempsweep, SegmentAngle)


            myLine.x2 = TempsweepP2.x
            myLine.y2 = TempsweepP2.y
            myLine.x = Tempsweep.x
            myLine.y = Tempsweep.y

            'LEFT PART
            tempVal = 0.0
            LineIntersect = False
            pointchecked = False
            ' Starting at L1Point skips outline segments that stopped intersecting at earlier path
            ' points. Segments whose station lies beyond SegmentStation + 1.25 * fordonslen are
            ' ignored, for example beyond 55 when the station is 40 and fordonslen is 12.
            For loopindex2 = L1Point To UBound(OuterLeftArray, 2)
                'Only make comparison if within 1.25 * longest Vehicle
                If OuterLeftArray(4, loopindex2) <= SegmentStation + fordonslen * 1.25 Then
                    'compare the envelope with the "central vector"
                    ViewLine.x = OuterLeftArray(0, loopindex2)
                    ViewLine.y = OuterLeftArray(1, loopindex2)
                    ViewLine.x2 = OuterLeftArray(2, loopindex2)
                    ViewLine.y2 = OuterLeftArray(3, loopindex2)

                    LineAngleL = ATan2((ViewLine.x - ViewLine.x2), (ViewLine.y - ViewLine.y2))
                    'Check if the comparing line segment is normal to the path segment, if so skip
                    If LineAngleL - 0.5 * Pi > SegmentAngle And LineAngleL + 0.5 * Pi < SegmentAngle Then GoTo skipLinesegmentL
                    ' Only results flagged cross count as hits.
                    ver0 = FindLineIntersection_Sweep(myLine, ViewLine)
                    If ver0.cross = True Then
                        LineIntersect = True
                        ' The first hit for this path point becomes the new start cursor for the
                        ' next path point.
                        If pointchecked = False Then
                            L1Point = loopindex2
                            pointchecked = True
                        End If
                        TempV(0) = ver0.x
                        TempV(1) = ver0.y
                        ' When the probe crosses several outline segments, only the crossing with
                        ' the largest computed distance is kept.
                        distance = ((Tempsweep.x - TempV(0)) ^ 2 + ((Tempsweep.y - TempV(1)) ^ 2) ^ 0.5)
                        If distance > tempVal Then
                            tempVal = distance
                            TempRay(0) = TempV(0)
                            TempRay(1) = TempV(1)
                            TempRay(2) = 0.0
                        End If
                    End If
                End If
skipLinesegmentL:
            Next
            ' At most one point is appended per path point, and only when a crossing was found.
            ' SP1 starts at -1, so the first hit lands in slot 0.
            If LineIntersect = True Then
                SP1 = SP1 + 1
                ReDim Preserve VehicleArray(SP1)
                TempPoint.x = TempRay(0)
                TempPoint.y = TempRay(1)
                TempPoint.z = 0
                VehicleArray(SP1) = TempPoint
            End If

            'RIGHT PART
            Tempsweep.x = PathArray(0, index)
            Tempsweep.y = PathArray(1, index)
            TempsweepP2.x = Tempsweep.x
            ' The same probe is mirrored to +myMaxHalfWidth to reach the other outline.
            TempsweepP2.y = Tempsweep.y + myMaxHalfWidth
            TempsweepP2 = Me.RotatePoint(TempsweepP2, Tempsweep, SegmentAngle)
            myLine.x2 = TempsweepP2.x
            myLine.y2 = TempsweepP2.y
            myLine.x = Tempsweep.x
            myLine.y = Tempsweep.y
            tempVal = 0.0
            LineIntersect = False
            pointchecked2 = False
            ' Same cursor scheme as the first side, using L2Point and OuterRightArray.
            For loopindex2 = L2Point To UBound(OuterRightArray, 2)
                'Only make comparison if within 1.25 * longest Vehicle
                If OuterRightArray(4, loopindex2) <= SegmentStation + fordonslen * 1.25 Then
                    ViewLine.x = OuterRightArray(0, loopindex2)
                    ViewLine.y = OuterRightArray(1, loopindex2)
                    ViewLine.x2 = OuterRightArray(2, loopindex2)
                    ViewLine.y2 = OuterRightArray(3, loopindex2)

                    LineAngleR = ATan2((ViewLine.x - ViewLine.x2), (ViewLine.y - ViewLine.y2))
                    'Check if the comparing line segment is normal to the path segment, if so skip
                    If LineAngleR - 0.5 * Pi > SegmentAngle And LineAngleR + 0.5 * Pi < SegmentAngle Then GoTo skipLinesegment2R


                    ver0 = FindLineIntersection_Sweep(myLine, ViewLine)
                    If ver0.cross = True Then
                        LineIntersect = True
                        If pointchecked2 = False Then
                            L2Point = loopindex2
                            pointchecked2 = True
                        End If
                        TempV(0) = ver0.x
                        TempV(1) = ver0.y
                        'Get the longest distance, in case there are several intersections
                        distance = ((Tempsweep.x - TempV(0)) ^ 2 + ((Tempsweep.y - TempV(1)) ^ 2) ^ 0.5)
                        If distance > tempVal Then
                            tempVal = distance
                            TempRay(0) = TempV(0)
                            TempRay(1) = TempV(1)
                            TempRay(2) = 0.0
                        End If
                    End If
                End If
skipLinesegment2R:
            Next
            ' Points from OuterRightArray go into VehicleArrayL, which is appended to the outline
            ' in reverse order.
            If LineIntersect = True Then
                SP2 = SP2 + 1
                ReDim Preserve VehicleArrayL(SP2)
                TempPoint.x = TempRay(0)
                TempPoint.y = TempRay(1)
                TempPoint.z = 0
                VehicleArrayL(SP2) = TempPoint
            End If

        Next
        ' Each chain needs more than two points before anything is drawn.
        If UBound(VehicleArray) > 1 And UBound(VehicleArrayL) > 1 Then
            OLLine = CADApp.CreateLineElement1(Nothing, VehicleArray)
            loopindex = UBound(VehicleArray)
            ' Walking VehicleArrayL backwards after VehicleArray's last vertex makes the outline
            ' go out along one side and return along the other.
            For index = UBound(VehicleArrayL) To 0 Step -1
                loopindex = loopindex + 1
                OLLine.InsertVertex(loopindex, VehicleArrayL(index))
            Next
            ' In shape mode the joined vertices become a filled shape. The transparency setting is
            ' divided by 100, so a setting of 40 gives 0.4.
            If My.Settings.EnvelopeAsShape Then
                ShapePoint = OLLine.AsVertexList.GetVertices
                ShapeHatch = CADApp.CreateShapeElement1(Nothing, ShapePoint, MsdFillMode.msdFillModeFilled)
                With ShapeHatch
                    .FillColor = ENVcolor
                    .Transparency = transPar / 100
                    .Color = ENVcolor
                    .Level = ENVlevel
                    .LineStyle = ENVlineStyle
                    .LineWeight = ENVlineW
                    .GraphicGroup = myGraphicGroup

                    objDoc.AddElement(ShapeHatch)

                End With
            Else
                With OLLine
                    .Color = ENVcolor
                    .Level = ENVlevel
                    .LineStyle = ENVlineStyle
                    .LineWeight = ENVlineW
                    .GraphicGroup = myGraphicGroup

                    objDoc.AddElement(OLLine)

                End With

            End If
        End If

    End Sub
    ''' <summary>
    ''' Rotates pPoint counter-clockwise by Angle radians about pOrigin. Example: a point 5 below
    ''' the origin rotated by Pi/2 ends up 5 to its right.
    ''' </summary>
    Private Function RotatePoint(ByRef pPoint As SWEEPPOINTAPI, ByRef pOrigin As SWEEPPOINTAPI, ByVal Angle As Double) As SWEEPPOINTAPI
        'Rotate points within a plane.
        Dim newPoint As New SWEEPPOINTAPI

        newPoint.x = pOrigin.x + (Cos(Angle) * (pPoint.x - pOrigin.x) - Sin(Angle) * (pPoint.y - pOrigin.y))
        newPoint.y = pOrigin.y + (Sin(Angle) * (pPoint.x - pOrigin.x) + Cos(Angle) * (pPoint.y - pOrigin.y))
        RotatePoint = newPoint

    End Function
    ''' <summary>
    ''' Stores one right segment (myX, myY to myX2, myY2) and one left segment (myLX, myLY to myLX2,
    ''' myLY2) with a shared station. Both arrays must already have rows 0 to 6.
    ''' </summary>
    Public Sub SaveSegmentLines(ByVal myX As Double, ByVal myY As Double, ByVal myX2 As Double, ByVal myY2 As Double, ByVal myLX As Double, ByVal myLY As Double, ByVal myLX2 As Double, ByVal myLY2 As Double, ByVal Station As Double)
        OuterRightArray(0, UBound(OuterRightArray, 2)) = myX
        OuterRightArray(1, UBound(OuterRightArray, 2)) = myY
        OuterRightArray(2, UBound(OuterRightArray, 2)) = myX2
        OuterRightArray(3, UBound(OuterRightArray, 2)) = myY2
        OuterRightArray(4, UBound(OuterRightArray, 2)) = Station
        OuterRightArray(5, UBound(OuterRightArray, 2)) = False
        ' Each write fills the current last column and then adds a new empty one, which
        ' FindOutermostPoints later removes.
        ReDim Preserve OuterRightArray(6, UBound(OuterRightArray, 2) + 1)

        OuterLeftArray(0, UBound(OuterLeftArray, 2)) = myLX
        OuterLeftArray(1, UBound(OuterLeftArray, 2)) = myLY
        OuterLeftArray(2, UBound(OuterLeftArray, 2)) = myLX2
        OuterLeftArray(3, UBound(OuterLeftArray, 2)) = myLY2
        OuterLeftArray(4, UBound(OuterLeftArray, 2)) = Station
        OuterLeftArray(5, UBound(OuterLeftArray, 2)) = False
        ReDim Preserve OuterLeftArray(6, UBound(OuterLeftArray, 2) + 1)


    End Sub

    ''' <summary>
    ''' Index 0 maps to -1, indexes 1 to 7 map to the fixed values below, and any other index maps
    ''' to 256.
    ''' </summary>
    Public Function ListIndexToColor(ByVal myListIndex As Integer) As Integer
        Dim myListIndexColor As Integer
        Select Case myListIndex
            Case 0 'Invisible
                myListIndexColor = -1
            Case 1 'Red
                myListIndexColor = 3
            Case 2
                myListIndexColor = 4
            Case 3
                myListIndexColor = 2
            Case 4
                myListIndexColor = 7
            Case 5
                myListIndexColor = 1
            Case 6
                myListIndexColor = 5
            Case 7
                myListIndexColor = 0

            Case Else
                myListIndexColor = 256
        End Select

        ListIndexToColor = myListIndexColor

    End Function
    ''' <summary>
    ''' Returns the level with the given name, creating it when Find returns Nothing.
    ''' </summary>
    Public Function Create_MSlayer(ByVal myLayer As String)
        'Define layer name
        Dim myMS_layer As Level
        'Check if myMS_layer exist
        myMS_layer = CADApp.ActiveDesignFile.Levels.Find(myLayer, Nothing)
        'If layer does not exist... then add layer
        If myMS_layer Is Nothing Then
            myMS_layer = CADApp.ActiveDesignFile.AddNewLevel(myLayer)
            ' Rewrites the level table so the newly added level is stored in the file.
            CADApp.ActiveDesignFile.RewriteLevels()
        End If

        'Return the layer
        Create_MSlayer = myMS_layer

    End Function
    ''' <summary>
    ''' Sorts the columns of a 2-D array between First and Last by the value in row PrimeSort,
    ''' moving whole columns so each record stays together. The order is not stable.
    ''' </summary>
    Public Sub MyQuickSort_Single(ByRef SortArray As Object, ByVal First As Long, ByVal Last As Long, ByVal PrimeSort As Integer, ByVal Ascending As Boolean)

        Dim S_idx As Long
        Dim E_idx As Long
        Dim S_Value As Object
        Dim P_Value As Object
        Dim idx As Long
        Dim Dummy
        P_Value = Nothing
        S_Value = Nothing
        ' Holds one column during a swap, so its size matches the first dimension.
        Dim LargeDummy(UBound(SortArray, 1)) As Object
        S_idx = First

        E_idx = Last
        ' The pivot is the key of the middle column; (First + Last) / 2 is a Double that is
        ' converted to a whole index.
        P_Value = SortArray(PrimeSort, (First + Last) / 2)

        Do
            If Ascending = True Then
                'Find first element which is greater or equal than the partition element starting from Left Index.
                While SortArray(PrimeSort, S_idx) < P_Value
                    S_idx = S_idx + 1
                End While

                'Find first element which is smaller or equal than the partition element starting from Right Index.
                While SortArray(PrimeSort, E_idx) > P_Value
                    E_idx = E_idx - 1
                End While
            Else
                'Find first element which is SMALLER or equal than the partition element starting from Left Index.
                While SortArray(PrimeSort, S_idx) > P_Value
                    S_idx = S_idx + 1
                End While

                'Find first element which is greater or equal than the partition element starting from Right Index.
                While SortArray(PrimeSort, E_idx) < P_Value
                    E_idx = E_idx - 1
                End While
            End If
            ' Swaps every row of the two columns, then steps both indexes inward so the partition
            ' keeps moving.
            If S_idx <= E_idx Then
                For idx = LBound(SortArray, 1) To UBound(SortArray, 1)
                    LargeDummy(idx) = SortArray(idx, S_idx)
                Next idx
                For idx = LBound(SortArray, 1) To UBound(SortArray, 1)
                    SortArray(idx, S_idx) = SortArray(idx, E_idx)
                    SortArray(idx, E_idx) = LargeDummy(idx)
                Next idx
                S_idx = S_idx + 1
                E_idx = E_idx - 1
            End If
        Loop While S_idx <= E_idx

        ' After partitioning, the left part runs from First to E_idx and the right part from S_idx
        ' to Last, and each is sorted only if it holds more than one column.
        If First < E_idx Then Call MyQuickSort_Single(SortArray, First, E_idx, PrimeSort, Ascending)
        If S_idx < Last Then Call MyQuickSort_Single(SortArray, S_idx, Last, PrimeSort, Ascending)
    End Sub
End Class
