' Draws one vehicle segment into the active MicroStation design file, using corner points already
' computed in a SegmentCorners value. The body is a closed five-point outline. It is added either
' as a filled, transparent shape or as a plain line element, depending on
' My.Settings.VehicleAsShape. An optional hitch point circle follows, then each wheel as a closed
' nine-point outline with three two-point tread lines. Colour, level, line style and line weight
' for body, wheels and treads all come from My.Settings, where the text "ByLevel" picks the
' level's own style or weight. Every element gets myGraphicGroup before it is added to objDoc;
' front wheels are drawn only for trucks, and the second rear pair is skipped when Fordonstyp is
' 5, 7 or 8.
Imports System.Windows.Forms.DataVisualization.Charting
Imports MicroStationDGN
Imports DGNColorSelector.DgnColorFunctions

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' --------------------------------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Procedure     :   Plot segment
    ''' Date created  :   30-09-2011
    ''' Description   :   Plots a segment of the template 
    '''                     Template bodywork for truck, bus and trailer drawn as PolyLine element
    '''                     Wheel rib drawn as line
    '''                     Tread pattern drawn as line
    ''' </summary>
    ''' <param name="res">Vehicle segment object containing vehicle position information</param>
    ''' <param name="myLayer">Layer</param>
    ''' <param name="Fordonstyp">Vehicle type</param>
    ''' <param name="InData">Vehicles dialogue data</param>
    Private Sub PlotSegment(ByVal res As SegmentCorners,
                        ByVal myLayer As String,
                        ByVal InData As VehicleData,
                        ByVal Fordonstyp As Integer,
                        ByVal UnitFactor As Double)

        ' Elements are added to objDoc one by one as they are built. If a step fails partway,
        ' everything added before it stays in the design file, and the Catch at the end only
        ' reports the message.
        Try

            ' One Element variable is reused for every line element in the method. Each use starts
            ' with a fresh CreateLineElement1 call, so no colour, level or style carries over from
            ' the previous figure.
            Dim oEle As MicroStationDGN.Element = Nothing

            ' This array is resized with ReDim before each figure: indices 0 to 4 for the body, 0
            ' to 8 for a wheel outline and 0 to 1 for a tread line. ReDim without Preserve clears
            ' old points, so every slot is filled again before use.
            Dim oPoints() As MicroStationDGN.Point3d
            Dim myPolyLine As MicroStationDGN.ShapeElement
            Dim myAxle As MicroStationDGN.EllipseElement
            Dim myEllipseCenter As MicroStationDGN.Point3d
            Dim RadAxle As Double ' Radius of hitch point circle
            ' Holds the orientation of the hitch point circle. It is later set to the identity
            ' matrix so that the circle lies flat in the XY plane, like every other point here,
            ' which all have Z = 0.
            Dim myHitchPointCircleOrientation As MicroStationDGN.Matrix3d

            ' The transparency setting is read as a whole-number percentage and only divided down
            ' to a fraction when it is applied to the filled body shape.
            Dim vehicletransparencyPercentage As Integer
            vehicletransparencyPercentage = My.Settings.TransparencyVehicle

            ' The status label is set before any drawing starts. Nothing in this method resets it,
            ' so after success or failure it still reads "Plotting Vehicle" until other code
            ' changes it.
            ToolStripStatusLabel1.Text = "Plotting Vehicle"

            ' Colours are kept as integers from the settings and passed straight to Color and
            ' FillColor. The body colour is used for the outline, the fill and the hitch circle
            ' alike.
            Dim bodyColor As Integer
            bodyColor = My.Settings.VehicleBodyOutlineColor
            Dim wheelColor As Integer
            wheelColor = My.Settings.WheelOutlineColor

            Dim treadColor As Integer
            treadColor = My.Settings.TyreTreadColor

            ' Line types and weights are held as Object because a setting may hold either the
            ' literal "ByLevel" or a concrete style name or weight. Each use compares against
            ' "ByLevel" first and only otherwise uses the value directly.
            Dim bodyLineType As Object
            bodyLineType = My.Settings.VehicleBodyOutlineLineType

            ' When the wheel weight is not "ByLevel", it is assigned straight to LineWeight. The
            ' stored value therefore has to convert to a valid weight, or the assignment throws
            ' and the Catch reports it.
            Dim wheelLineWeight As Object
            wheelLineWeight = My.Settings.WheelOutlineLineWeight

            Dim wheelLineType As Object
            wheelLineType = My.Settings.WheelOutlineLineType

            Dim bodyLineWeight As Object
            bodyLineWeight = My.Settings.VehicleBodyOutlineLineWeight

            Dim treadLineType As Object
            treadLineType = My.Settings.TyreTreadLineType

            Dim treadLineWeight As Object
            treadLineWeight = My.Settings.TyreTreadLineWeight

            ' Three levels are looked up or created through Create_MSlayer, one each for body,
            ' wheel outline and tread lines. This is done once per call and reused by every
            ' element of that kind below.
            Dim myLevelVehicleBody As MicroStationDGN.Level
            myLevelVehicleBody = Create_MSlayer(My.Settings.VehicleBodyOutlineLevel)

            Dim myLevelWheelRib As MicroStationDGN.Level
            myLevelWheelRib = Create_MSlayer(My.Settings.WheelOutlineLevel)

            Dim myLevelTyreTread As MicroStationDGN.Level
            myLevelTyreTread = Create_MSlayer(My.Settings.TyreTreadLevel)

            'polyline is closed by repeating first point
            ReDim oPoints(4)
            ' The corners are visited in the order left front, right front, right back, left back
            ' and then left front again. Walking round the rectangle in this order keeps the edges
            ' from crossing, so the shape fill covers the body.
            oPoints(0).X = res.LeftFront.x
            oPoints(0).Y = res.LeftFront.y
            oPoints(0).Z = 0

            oPoints(1).X = res.RightFront.x
            oPoints(1).Y = res.RightFront.y
            oPoints(1).Z = 0

            oPoints(2).X = res.RightBack.x
            oPoints(2).Y = res.RightBack.y
            oPoints(2).Z = 0

            oPoints(3).X = res.LeftBack.x
            oPoints(3).Y = res.LeftBack.y
            oPoints(3).Z = 0

            ' The fifth point equals the first. A line element needs it for its last edge to be
            ' drawn, and the shape element built from the same array gets the same closed outline.
            oPoints(4).X = res.LeftFront.x
            oPoints(4).Y = res.LeftFront.y
            oPoints(4).Z = 0

            'Chassi
            oEle = CADApp.CreateLineElement1(Nothing, oPoints)
            ' This line element is always created and styled, even when a shape is drawn instead.
            ' Its LineStyle and LineWeight are later copied to the shape, so this styling must
            ' stay before the VehicleAsShape branch.
            oEle.Color = bodyColor
            oEle.Level = myLevelVehicleBody
            ' Only the exact text "ByLevel" picks the level's line style. Any other text is
            ' trimmed and looked up by name in the active design file's LineStyles, and an unknown
            ' name makes the lookup throw into the Catch.
            If bodyLineType = "ByLevel" Then
                oEle.LineStyle = CADApp.ByLevelLineStyle
            Else
                oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(bodyLineType))
            End If
            ' Same rule as the line type: "ByLevel" defers to the level's weight, and anything
            ' else is used as the weight value itself.
            If bodyLineWeight = "ByLevel" Then
                oEle.LineWeight = CADApp.ByLevelLineWeight
            Else
                oEle.LineWeight = bodyLineWeight
            End If


            ' Chooses between a filled shape and an open line element for the body. In the shape
            ' case the line element built above is never added to the file.
            If My.Settings.VehicleAsShape = True Then
                'create a shape element
                myPolyLine = CADApp.CreateShapeElement1(Nothing, oPoints, MsdFillMode.msdFillModeFilled)
                ' The percentage is turned into a fraction with floating-point division. For
                ' example, a setting of 40 gives 40 / 100 = 0.4, and 0 gives a fully opaque fill.
                myPolyLine.Transparency = vehicletransparencyPercentage / 100
                myPolyLine.FillColor = bodyColor
                myPolyLine.GraphicGroup = myGraphicGroup
                myPolyLine.Color = bodyColor
                myPolyLine.Level = myLevelVehicleBody
                ' Style and weight are copied from the line element that was just configured, so
                ' both body variants follow the same "ByLevel" rules without repeating the checks.
                myPolyLine.LineStyle = oEle.LineStyle
                myPolyLine.LineWeight = oEle.LineWeight
                objDoc.AddElement(myPolyLine)
            Else
                'create a LineElement (open) after adding myGraphicGroup value
                oEle.GraphicGroup = myGraphicGroup
                ' In the line-element variant, the graphic group is set just before adding. This
                ' matches the shape branch, so the body joins the same group as every wheel and
                ' tread element.
                objDoc.AddElement(oEle)
            End If


            'axle circle
            If InData.ShowHitcPointinGraphic = True Then
                'Set Point for axle
                myEllipseCenter.X = res.HitchPoint.x
                ' The circle is centred on the segment's hitch point in the drawing plane. It is
                ' drawn only when the dialogue data asks for the hitch point to be shown.
                myEllipseCenter.Y = res.HitchPoint.y
                myEllipseCenter.Z = 0
                'Set axle radius
                myHitchPointCircleOrientation = CADApp.Matrix3dIdentity

                ' The radius is 0.1 divided by UnitFactor. For example, UnitFactor 1 gives 0.1
                ' drawing units and UnitFactor 0.001 gives 100, so the circle keeps the same real
                ' size in any unit setting.
                RadAxle = 0.1 / UnitFactor ' value in metres
                'Axle
                myAxle = CADApp.CreateEllipseElement2(Nothing, myEllipseCenter, RadAxle, RadAxle, myHitchPointCircleOrientation, -1)
                ' Both radii are RadAxle, so the ellipse is a circle. It takes the body's colour
                ' and level, not the wheel settings.
                myAxle.Color = bodyColor
                myAxle.Level = myLevelVehicleBody
                ' Line style and weight follow the same "ByLevel" rules as the body outline, so
                ' the circle matches the body in either display mode.
                If bodyLineType = "ByLevel" Then
                    myAxle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    myAxle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(bodyLineType))
                End If

                If bodyLineWeight = "ByLevel" Then
                    myAxle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    myAxle.LineWeight = bodyLineWeight
                End If
                'Add element after adding myGraphicGroup value
                myAxle.GraphicGroup = myGraphicGroup
                ' The circle's fill follows VehicleAsShape, filled with the shaded body and hollow
                ' with the outline-only body. Both branches add the circle to the file.
                If My.Settings.VehicleAsShape = True Then
                    'Fill in the shape element body axle circle
                    myAxle.FillMode = MsdFillMode.msdFillModeFilled
                    'add the circle
                    objDoc.AddElement(myAxle)
                Else
                    'no fill (transparent axle) and add the circle
                    myAxle.FillMode = MsdFillMode.msdFillModeNotFilled
                    objDoc.AddElement(myAxle)
                End If
            End If

            ' Front wheels are drawn only for truck segments. Every other segment type goes
            ' straight to the rear wheels.
            If InData.Type = SegmentType.Truck Then


                'Front Left Wheel
                ReDim oPoints(8)
                ' A wheel outline uses nine points, eight distinct corners plus the first point
                ' repeated at index 8. The order LeftFront2, LeftFront, RightFront, RightFront2,
                ' RightBack2, RightBack, LeftBack, LeftBack2 walks once round the outline.
                oPoints(0).X = res.L_FrontWheelLeftFront2.x
                oPoints(0).Y = res.L_FrontWheelLeftFront2.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_FrontWheelLeftFront.x
                oPoints(1).Y = res.L_FrontWheelLeftFront.y
                oPoints(1).Z = 0

                oPoints(2).X = res.L_FrontWheelRightFront.x
                oPoints(2).Y = res.L_FrontWheelRightFront.y
                oPoints(2).Z = 0

                oPoints(3).X = res.L_FrontWheelRightFront2.x
                oPoints(3).Y = res.L_FrontWheelRightFront2.y
                oPoints(3).Z = 0

                oPoints(4).X = res.L_FrontWheelRightBack2.x
                oPoints(4).Y = res.L_FrontWheelRightBack2.y
                oPoints(4).Z = 0

                oPoints(5).X = res.L_FrontWheelRightBack.x
                oPoints(5).Y = res.L_FrontWheelRightBack.y
                oPoints(5).Z = 0

                oPoints(6).X = res.L_FrontWheelLeftBack.x
                oPoints(6).Y = res.L_FrontWheelLeftBack.y
                oPoints(6).Z = 0

                oPoints(7).X = res.L_FrontWheelLeftBack2.x
                oPoints(7).Y = res.L_FrontWheelLeftBack2.y
                oPoints(7).Z = 0

                oPoints(8).X = res.L_FrontWheelLeftFront2.x
                oPoints(8).Y = res.L_FrontWheelLeftFront2.y
                oPoints(8).Z = 0

                'Front Wheel
                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                ' Wheel outlines are always line elements on the wheel level, whatever
                ' VehicleAsShape says. They are never filled.
                oEle.Color = wheelColor
                oEle.Level = myLevelWheelRib
                If wheelLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                End If
                If wheelLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = wheelLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front left wheel
                ReDim oPoints(1)
                ' Each wheel gets three tread lines. Each one is a separate two-point line from a
                ' Rib…_0 point to the matching Rib…_1 point, drawn in the tread colour on the
                ' tread level.
                oPoints(0).X = res.L_FrontWheelRib1_0.x
                oPoints(0).Y = res.L_FrontWheelRib1_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_FrontWheelRib1_1.x
                oPoints(1).Y = res.L_FrontWheelRib1_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                ' Tread lines use their own type and weight settings, so they can differ from the
                ' wheel outline they sit inside.
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front left wheel
                ReDim oPoints(1)
                ' The second tread line of the front left wheel. Only the source points change
                ' from the first one; colour, level and style handling are identical.
                oPoints(0).X = res.L_FrontWheelRib2_0.x
                oPoints(0).Y = res.L_FrontWheelRib2_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_FrontWheelRib2_1.x
                oPoints(1).Y = res.L_FrontWheelRib2_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front left wheel
                ReDim oPoints(1)
                ' The third and last tread line of the front left wheel, taken from the Rib3 point
                ' pair.
                oPoints(0).X = res.L_FrontWheelRib3_0.x
                oPoints(0).Y = res.L_FrontWheelRib3_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_FrontWheelRib3_1.x
                oPoints(1).Y = res.L_FrontWheelRib3_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Front right wheel
                ReDim oPoints(8)
                ' The front right wheel repeats the front left wheel with the R_ point set,
                ' visiting corners in the same order, so both outlines close the same way.
                oPoints(0).X = res.R_FrontWheelLeftFront2.x
                oPoints(0).Y = res.R_FrontWheelLeftFront2.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_FrontWheelLeftFront.x
                oPoints(1).Y = res.R_FrontWheelLeftFront.y
                oPoints(1).Z = 0

                oPoints(2).X = res.R_FrontWheelRightFront.x
                oPoints(2).Y = res.R_FrontWheelRightFront.y
                oPoints(2).Z = 0

                oPoints(3).X = res.R_FrontWheelRightFront2.x
                oPoints(3).Y = res.R_FrontWheelRightFront2.y
                oPoints(3).Z = 0

                oPoints(4).X = res.R_FrontWheelRightBack2.x
                oPoints(4).Y = res.R_FrontWheelRightBack2.y
                oPoints(4).Z = 0

                oPoints(5).X = res.R_FrontWheelRightBack.x
                oPoints(5).Y = res.R_FrontWheelRightBack.y
                oPoints(5).Z = 0

                oPoints(6).X = res.R_FrontWheelLeftBack.x
                oPoints(6).Y = res.R_FrontWheelLeftBack.y
                oPoints(6).Z = 0

                oPoints(7).X = res.R_FrontWheelLeftBack2.x
                oPoints(7).Y = res.R_FrontWheelLeftBack2.y
                oPoints(7).Z = 0

                oPoints(8).X = res.R_FrontWheelLeftFront2.x
                oPoints(8).Y = res.R_FrontWheelLeftFront2.y
                oPoints(8).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                ' Styled exactly like the front left wheel outline, so both front wheels land on
                ' the wheel level with the same colour, style and weight.
                oEle.Color = wheelColor
                oEle.Level = myLevelWheelRib
                If wheelLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                End If
                If wheelLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = wheelLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front right wheel
                ReDim oPoints(1)
                ' The three tread lines of the front right wheel follow, from the
                ' R_FrontWheelRib1, Rib2 and Rib3 point pairs.
                oPoints(0).X = res.R_FrontWheelRib1_0.x
                oPoints(0).Y = res.R_FrontWheelRib1_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_FrontWheelRib1_1.x
                oPoints(1).Y = res.R_FrontWheelRib1_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front right wheel
                ReDim oPoints(1)
                ' The second tread line of the front right wheel, built from the Rib2 pair.
                oPoints(0).X = res.R_FrontWheelRib2_0.x
                oPoints(0).Y = res.R_FrontWheelRib2_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_FrontWheelRib2_1.x
                oPoints(1).Y = res.R_FrontWheelRib2_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines front right wheel
                ReDim oPoints(1)
                ' The third tread line of the front right wheel, built from the Rib3 pair. This is
                ' the last element inside the truck-only block.
                oPoints(0).X = res.R_FrontWheelRib3_0.x
                oPoints(0).Y = res.R_FrontWheelRib3_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_FrontWheelRib3_1.x
                oPoints(1).Y = res.R_FrontWheelRib3_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

            End If

                'Back left wheel
                ReDim oPoints(8)
                ' This runs outside the truck check despite its indentation, so the first rear
                ' wheel pair is drawn for every segment type.
                oPoints(0).X = res.L_BackWheelLeftFront2.x
                oPoints(0).Y = res.L_BackWheelLeftFront2.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_BackWheelLeftFront.x
                oPoints(1).Y = res.L_BackWheelLeftFront.y
                oPoints(1).Z = 0

                oPoints(2).X = res.L_BackWheelRightFront.x
                oPoints(2).Y = res.L_BackWheelRightFront.y
                oPoints(2).Z = 0

                oPoints(3).X = res.L_BackWheelRightFront2.x
                oPoints(3).Y = res.L_BackWheelRightFront2.y
                oPoints(3).Z = 0

                oPoints(4).X = res.L_BackWheelRightBack2.x
                oPoints(4).Y = res.L_BackWheelRightBack2.y
                oPoints(4).Z = 0

                oPoints(5).X = res.L_BackWheelRightBack.x
                oPoints(5).Y = res.L_BackWheelRightBack.y
                oPoints(5).Z = 0

                oPoints(6).X = res.L_BackWheelLeftBack.x
                oPoints(6).Y = res.L_BackWheelLeftBack.y
                oPoints(6).Z = 0

                oPoints(7).X = res.L_BackWheelLeftBack2.x
                oPoints(7).Y = res.L_BackWheelLeftBack2.y
                oPoints(7).Z = 0

                oPoints(8).X = res.L_BackWheelLeftFront2.x
                oPoints(8).Y = res.L_BackWheelLeftFront2.y
                oPoints(8).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                ' The rear wheel outline uses the same wheel colour, level and style settings as
                ' the front wheels.
                oEle.Color = wheelColor
                oEle.Level = myLevelWheelRib
                If wheelLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                End If
                If wheelLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = wheelLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back left wheel
                ReDim oPoints(1)
                ' The first of three tread lines for the back left wheel, built from the
                ' L_BackWheelRib1 point pair.
                oPoints(0).X = res.L_BackWheelRib1_0.x
                oPoints(0).Y = res.L_BackWheelRib1_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_BackWheelRib1_1.x
                oPoints(1).Y = res.L_BackWheelRib1_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back left wheel
                ReDim oPoints(1)
                ' The second tread line of the back left wheel, built from the Rib2 pair.
                oPoints(0).X = res.L_BackWheelRib2_0.x
                oPoints(0).Y = res.L_BackWheelRib2_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_BackWheelRib2_1.x
                oPoints(1).Y = res.L_BackWheelRib2_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back left wheel
                ReDim oPoints(1)
                ' The third tread line of the back left wheel, built from the Rib3 pair.
                oPoints(0).X = res.L_BackWheelRib3_0.x
                oPoints(0).Y = res.L_BackWheelRib3_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.L_BackWheelRib3_1.x
                oPoints(1).Y = res.L_BackWheelRib3_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Back right wheel
                ReDim oPoints(8)
                ' The back right wheel is built from the R_BackWheel points in the same nine-point
                ' order as the other wheels.
                oPoints(0).X = res.R_BackWheelLeftFront2.x
                oPoints(0).Y = res.R_BackWheelLeftFront2.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_BackWheelLeftFront.x
                oPoints(1).Y = res.R_BackWheelLeftFront.y
                oPoints(1).Z = 0

                oPoints(2).X = res.R_BackWheelRightFront.x
                oPoints(2).Y = res.R_BackWheelRightFront.y
                oPoints(2).Z = 0

                oPoints(3).X = res.R_BackWheelRightFront2.x
                oPoints(3).Y = res.R_BackWheelRightFront2.y
                oPoints(3).Z = 0

                oPoints(4).X = res.R_BackWheelRightBack2.x
                oPoints(4).Y = res.R_BackWheelRightBack2.y
                oPoints(4).Z = 0

                oPoints(5).X = res.R_BackWheelRightBack.x
                oPoints(5).Y = res.R_BackWheelRightBack.y
                oPoints(5).Z = 0

                oPoints(6).X = res.R_BackWheelLeftBack.x
                oPoints(6).Y = res.R_BackWheelLeftBack.y
                oPoints(6).Z = 0

                oPoints(7).X = res.R_BackWheelLeftBack2.x
                oPoints(7).Y = res.R_BackWheelLeftBack2.y
                oPoints(7).Z = 0

                oPoints(8).X = res.R_BackWheelLeftFront2.x
                oPoints(8).Y = res.R_BackWheelLeftFront2.y
                oPoints(8).Z = 0


                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                ' Styled like every other wheel outline. Its graphic group is set before it is
                ' added, so it stays grouped with the body.
                oEle.Color = wheelColor
                oEle.Level = myLevelWheelRib
                If wheelLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                End If
                If wheelLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = wheelLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back right wheel
                ReDim oPoints(1)
                ' The first tread line of the back right wheel, built from the Rib1 pair.
                oPoints(0).X = res.R_BackWheelRib1_0.x
                oPoints(0).Y = res.R_BackWheelRib1_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_BackWheelRib1_1.x
                oPoints(1).Y = res.R_BackWheelRib1_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back right wheel
                ReDim oPoints(1)
                ' The second tread line of the back right wheel, built from the Rib2 pair.
                oPoints(0).X = res.R_BackWheelRib2_0.x
                oPoints(0).Y = res.R_BackWheelRib2_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_BackWheelRib2_1.x
                oPoints(1).Y = res.R_BackWheelRib2_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Tread pattern lines back right wheel
                ReDim oPoints(1)
                ' The third tread line of the back right wheel, built from the Rib3 pair. This
                ' completes the first rear wheel pair.
                oPoints(0).X = res.R_BackWheelRib3_0.x
                oPoints(0).Y = res.R_BackWheelRib3_0.y
                oPoints(0).Z = 0

                oPoints(1).X = res.R_BackWheelRib3_1.x
                oPoints(1).Y = res.R_BackWheelRib3_1.y
                oPoints(1).Z = 0

                oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                oEle.Color = treadColor
                oEle.Level = myLevelTyreTread
                If treadLineType = "ByLevel" Then
                    oEle.LineStyle = CADApp.ByLevelLineStyle
                Else
                    oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                End If
                If treadLineWeight = "ByLevel" Then
                    oEle.LineWeight = CADApp.ByLevelLineWeight
                Else
                    oEle.LineWeight = treadLineWeight
                End If
                oEle.GraphicGroup = myGraphicGroup
                objDoc.AddElement(oEle)

                'Bak left wheel 2
                Select Case Fordonstyp
                    ' For Fordonstyp 5, 7 or 8 this case is empty, so no second rear wheel pair is
                    ' drawn. Any other value, including one not listed anywhere here, falls to
                    ' Case Else and draws it.
                    Case 5, 7, 8
                    Case Else
                        ' The second rear pair uses the BackWheel2 point set with the same
                        ' nine-point outline and three tread lines per wheel as the first pair.
                        ReDim oPoints(8)
                        oPoints(0).X = res.L_BackWheel2LeftFront2.x
                        oPoints(0).Y = res.L_BackWheel2LeftFront2.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.L_BackWheel2LeftFront.x
                        oPoints(1).Y = res.L_BackWheel2LeftFront.y
                        oPoints(1).Z = 0

                        oPoints(2).X = res.L_BackWheel2RightFront.x
                        oPoints(2).Y = res.L_BackWheel2RightFront.y
                        oPoints(2).Z = 0

                        oPoints(3).X = res.L_BackWheel2RightFront2.x
                        oPoints(3).Y = res.L_BackWheel2RightFront2.y
                        oPoints(3).Z = 0

                        oPoints(4).X = res.L_BackWheel2RightBack2.x
                        oPoints(4).Y = res.L_BackWheel2RightBack2.y
                        oPoints(4).Z = 0

                        oPoints(5).X = res.L_BackWheel2RightBack.x
                        oPoints(5).Y = res.L_BackWheel2RightBack.y
                        oPoints(5).Z = 0

                        oPoints(6).X = res.L_BackWheel2LeftBack.x
                        oPoints(6).Y = res.L_BackWheel2LeftBack.y
                        oPoints(6).Z = 0

                        oPoints(7).X = res.L_BackWheel2LeftBack2.x
                        oPoints(7).Y = res.L_BackWheel2LeftBack2.y
                        oPoints(7).Z = 0

                        oPoints(8).X = res.L_BackWheel2LeftFront2.x
                        oPoints(8).Y = res.L_BackWheel2LeftFront2.y
                        oPoints(8).Z = 0


                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        ' The outline of the second back left wheel, on the wheel level with the
                        ' wheel settings.
                        oEle.Color = wheelColor
                        oEle.Level = myLevelWheelRib
                        If wheelLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                        End If
                        If wheelLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = wheelLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back left wheel
                        ReDim oPoints(1)
                        ' The first tread line of the second back left wheel, built from the
                        ' L_BackWheel2Rib1 pair.
                        oPoints(0).X = res.L_BackWheel2Rib1_0.x
                        oPoints(0).Y = res.L_BackWheel2Rib1_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.L_BackWheel2Rib1_1.x
                        oPoints(1).Y = res.L_BackWheel2Rib1_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back left wheel
                        ReDim oPoints(1)
                        ' The second tread line of the second back left wheel, built from the Rib2
                        ' pair.
                        oPoints(0).X = res.L_BackWheel2Rib2_0.x
                        oPoints(0).Y = res.L_BackWheel2Rib2_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.L_BackWheel2Rib2_1.x
                        oPoints(1).Y = res.L_BackWheel2Rib2_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back left wheel
                        ReDim oPoints(1)
                        ' The third tread line of the second back left wheel, built from the Rib3
                        ' pair.
                        oPoints(0).X = res.L_BackWheel2Rib3_0.x
                        oPoints(0).Y = res.L_BackWheel2Rib3_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.L_BackWheel2Rib3_1.x
                        oPoints(1).Y = res.L_BackWheel2Rib3_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Back right wheel 2
                        ReDim oPoints(8)
                        ' The second back right wheel is built from the R_BackWheel2 points in the
                        ' usual corner order.
                        oPoints(0).X = res.R_BackWheel2LeftFront2.x
                        oPoints(0).Y = res.R_BackWheel2LeftFront2.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.R_BackWheel2LeftFront.x
                        oPoints(1).Y = res.R_BackWheel2LeftFront.y
                        oPoints(1).Z = 0

                        oPoints(2).X = res.R_BackWheel2RightFront.x
                        oPoints(2).Y = res.R_BackWheel2RightFront.y
                        oPoints(2).Z = 0

                        oPoints(3).X = res.R_BackWheel2RightFront2.x
                        oPoints(3).Y = res.R_BackWheel2RightFront2.y
                        oPoints(3).Z = 0

                        oPoints(4).X = res.R_BackWheel2RightBack2.x
                        oPoints(4).Y = res.R_BackWheel2RightBack2.y
                        oPoints(4).Z = 0

                        oPoints(5).X = res.R_BackWheel2RightBack.x
                        oPoints(5).Y = res.R_BackWheel2RightBack.y
                        oPoints(5).Z = 0

                        oPoints(6).X = res.R_BackWheel2LeftBack.x
                        oPoints(6).Y = res.R_BackWheel2LeftBack.y
                        oPoints(6).Z = 0

                        oPoints(7).X = res.R_BackWheel2LeftBack2.x
                        oPoints(7).Y = res.R_BackWheel2LeftBack2.y
                        oPoints(7).Z = 0

                        ' The closing point is built in one Point3dFromXYZ call instead of three
                        ' field assignments. It holds the same coordinates as point 0, so this
                        ' outline closes like the others.
                        oPoints(8) = CADApp.Point3dFromXYZ(res.R_BackWheel2LeftFront2.x, res.R_BackWheel2LeftFront2.y, 0)

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        ' Styled like the other wheel outlines, so the second rear pair matches
                        ' the first in colour, level, line style and weight.
                        oEle.Color = wheelColor
                        oEle.Level = myLevelWheelRib
                        If wheelLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(wheelLineType))
                        End If
                        If wheelLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = wheelLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back right wheel
                        ReDim oPoints(1)
                        ' The first tread line of the second back right wheel, built from the Rib1
                        ' pair.
                        oPoints(0).X = res.R_BackWheel2Rib1_0.x
                        oPoints(0).Y = res.R_BackWheel2Rib1_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.R_BackWheel2Rib1_1.x
                        oPoints(1).Y = res.R_BackWheel2Rib1_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back right wheel
                        ReDim oPoints(1)
                        ' The second tread line of the second back right wheel, built from the
                        ' Rib2 pair.
                        oPoints(0).X = res.R_BackWheel2Rib2_0.x
                        oPoints(0).Y = res.R_BackWheel2Rib2_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.R_BackWheel2Rib2_1.x
                        oPoints(1).Y = res.R_BackWheel2Rib2_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                        'Tread pattern lines back right wheel
                        ReDim oPoints(1)
                        ' The third tread line of the second back right wheel, built from the Rib3
                        ' pair. This is the last element this method can add.
                        oPoints(0).X = res.R_BackWheel2Rib3_0.x
                        oPoints(0).Y = res.R_BackWheel2Rib3_0.y
                        oPoints(0).Z = 0

                        oPoints(1).X = res.R_BackWheel2Rib3_1.x
                        oPoints(1).Y = res.R_BackWheel2Rib3_1.y
                        oPoints(1).Z = 0

                        oEle = CADApp.CreateLineElement1(Nothing, oPoints)
                        oEle.Color = treadColor
                        oEle.Level = myLevelTyreTread
                        If treadLineType = "ByLevel" Then
                            oEle.LineStyle = CADApp.ByLevelLineStyle
                        Else
                            oEle.LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(treadLineType))
                        End If
                        If treadLineWeight = "ByLevel" Then
                            oEle.LineWeight = CADApp.ByLevelLineWeight
                        Else
                            oEle.LineWeight = treadLineWeight
                        End If
                        oEle.GraphicGroup = myGraphicGroup
                        objDoc.AddElement(oEle)

                End Select

        Catch ex As Exception
            ' Any failure is shown in a message box owned by this form and is not thrown again.
            ' The caller therefore cannot tell a partly drawn segment from a complete one, and
            ' elements already added stay in the design file.
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error",
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

End Class
