''' <summary>
''' Execute: the chosen vehicle runs along the path that Select Path picked in the CAD stand-in's
''' design file, is drawn into that file, and the two chart tabs show and print the run.
''' </summary>
Public Class ExecuteTests
    Implements IDisposable

    ''' <summary>66.4 m: straight, a left quarter circle of radius 20, straight.</summary>
    Private Const Road As String = "level Road 3" & vbLf & "chain level=Road" & vbLf & "line 0,10 20,10" & vbLf & "arc 20,30 20 -90 90" & vbLf & "line 40,30 40,45" & vbLf & "end" & vbLf

    ''' <summary>The run changes these settings through their bound boxes, in memory only.</summary>
    Private ReadOnly settings As Global.VehicleTurningSystem.My.MySettings = Global.VehicleTurningSystem.My.MySettings.Default
    Private ReadOnly pathUnits As Integer = settings.ComboPathUnitsSelectedIndex
    Private ReadOnly speed As Integer = settings.Speed

    Public Sub Dispose() Implements IDisposable.Dispose
        settings.ComboPathUnitsSelectedIndex = pathUnits
        settings.Speed = speed
    End Sub

    ''' <summary>The stations of a chart series, from the points' tooltips ("Station: 12.4 ...").</summary>
    Private Shared Function Stations(ByVal series As Object) As Double()
        Return CType(series.Points, IEnumerable(Of Object)).Select(Function(p) CDbl(p.ToolTip.Split(" "c)(1))).ToArray()
    End Function

    <Theory>
    <InlineData("Truck 12.0 m", 1)>
    <InlineData("Truck and full trailer 19.2 m", 2)>
    Public Sub RunsAlongACurvedRoadAndDrawsOnTheLevelsOfTheSettings(ByVal vehicle As String, ByVal chartedUnits As Integer)
        Using form = Choose(Start(), vehicle)
            Dim added = Run(form, Road)
            Dim s = settings
            Assert.StartsWith("Truck Max Turning Angle", form.ToolStripStatusLabel1.Text)
            Dim levels = {s.VehicleBodyOutlineLevel, s.WheelOutlineLevel, s.TyreTreadLevel, s.VehicleSweepLeftFrontLevel, s.VehicleSweepRightFrontLevel,
                          s.VehicleSweepLeftBackLevel, s.VehicleSweepRightBackLevel, s.WheelSweepLeftFrontLevel, s.WheelSweepRightFrontLevel,
                          s.WheelSweepLeftBackLevel, s.WheelSweepRightBackLevel, s.EnvelopeLevel}
            Assert.Equal(levels.Distinct().OrderBy(Function(l) l),
                         added.Where(Function(l) Not l.StartsWith("level ")).Select(Function(l) Text.RegularExpressions.Regex.Match(l, "level=(\S+)").Groups(1).Value).Distinct().OrderBy(Function(l) l))
            Assert.Contains(added, Function(l) l.Contains("level=" & s.VehicleBodyOutlineLevel & " color=" & s.VehicleBodyOutlineColor & " "))
            Assert.Single(added, Function(l) l.Contains("level=" & s.EnvelopeLevel & " color=" & s.VehicleSweptEnvelopeColor & " "))

            ' Every 0.2 m station from the start to the end of the road.
            Dim speedStations = Stations(form.Chart_Speed_II.Series.Cast(Of Object).Single())
            Assert.Equal(0.0, speedStations.First())
            Assert.All(speedStations.Skip(1).Zip(speedStations, Function(b, a) b - a), Sub(d) Assert.Equal(0.2, d, 6))
            Assert.InRange(speedStations.Last(), 66.0, 66.4)
            Assert.Equal(chartedUnits, form.Chart_Turn_II.Series.Count)
            Assert.All(form.Chart_Turn_II.Series.Cast(Of Object), Sub(sr) Assert.InRange(Stations(sr).Last(), 66.0, 66.4))
        End Using
    End Sub

    ''' <summary>Adds a car in metres and types into its shown boxes: name, F, WB, B, wheel and vehicle
    ''' width, lock to lock and max turning angle.</summary>
    Private Shared Sub AddCar(ByVal form As FrmVehicles, ByVal ParamArray values As String())
        form.BindingNavigatorAddNewItem.PerformClick()
        form.VehicleTypeComboBox.SelectedValue = 7
        form.ComboVehicleUnits.SelectedIndex = 1
        Application.DoEvents()
        For Each typed In {form.VehicleNameTextBox, form.txt_Front, form.txt_Wheelbase, form.txt_Back, form.txt_WheelWidth, form.txt_VeichleWidth, form.txt_LockToLock, form.txt_MaxTurning}.
            Zip(values, Function(box, text) New KeyValuePair(Of TextBox, String)(box, text))
            TypeInto(typed.Key, typed.Value)
        Next
    End Sub

    <Fact>
    Public Sub ACarAddedWithItsShownBoxesFilledRuns()
        Using form = Start(), unexpected = OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK, every:=True)
            AddCar(form, "Small car", "0.9", "2.7", "1", "1.5", "1.8", "3", "40")
            Dim added = Run(form, "line 0,10 30,10" & vbLf)
            Assert.StartsWith("Truck Max Turning Angle", form.ToolStripStatusLabel1.Text)
            Assert.Contains(added, Function(l) l.Contains("level=" & settings.VehicleBodyOutlineLevel & " "))
        End Using
    End Sub

    <Fact>
    Public Sub AShortWideVehicleOnAUTurnHasItsWholeSweepInTheEnvelope()
        Using form = Start(), unexpected = OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK, every:=True)
            ' Twice its width, 4, lies between half its length, 2.1, and its length.
            AddCar(form, "Yard tug", "0.1", "4", "0.1", "2", "2", "3", "45")
            Dim added = Run(form, "chain" & vbLf & "line 0,10 20,10" & vbLf & "arc 20,16 6 -90 180" & vbLf & "line 20,22 0,22" & vbLf & "end" & vbLf)
            ' In the U-turn of radius 6 about (20,16) the rear runs about 2.5 inside the path.
            Dim envelope = added.Single(Function(l) l.Contains("level=" & settings.EnvelopeLevel & " ")).Split(" "c).Where(Function(p) p.Contains(","))
            Assert.InRange(envelope.Select(Function(p) p.Split(","c)).Where(Function(p) Val(p(0)) > 20).Min(Function(p) Math.Sqrt((Val(p(0)) - 20) ^ 2 + (Val(p(1)) - 16) ^ 2)), 3.0, 3.8)
        End Using
    End Sub

    <Fact>
    Public Sub SteeringOverFromOneSideToTheOtherGetsFasterStepByStepThroughStraightAhead()
        Using form = Choose(Start(), "Truck 12.0 m")
            ' A left curve and then a right curve, both of radius 30: from station 44 to 50.4 the wheels
            ' turn from left to right, more slowly as they go.
            Run(form, "chain" & vbLf & "line 0,10 20,10" & vbLf & "arc 20,40 30 -90 45" & vbLf & "arc 62.4264,-2.4264 30 135 -45" & vbLf & "end" & vbLf)
            Dim speeds = CType(form.Chart_Speed_II.Series(0).Points, IEnumerable(Of Object)).Select(Function(p) CStr(p.ToolTip).Split(" "c)).
                Where(Function(p) CDbl(p(1)) >= 44 AndAlso CDbl(p(1)) < 50.4).Select(Function(p) CDbl(p(3))).ToArray()
            Assert.Equal(speeds.OrderBy(Function(v) v), speeds)
        End Using
    End Sub

    <Theory>
    <InlineData("Tractor and semitrailer 16.5 m", 2, "txt_Front")>
    <InlineData("Tractor, semitrailer and centre-axle trailer 21.6 m", 12, "txt_Front3")>
    <InlineData("Tractor, semitrailer and centre-axle trailer 21.6 m", 11, Nothing)>
    <InlineData("Tractor, semitrailer and centre-axle trailer 21.6 m", 13, Nothing)>
    Public Sub AMissingValueIsReportedAndNothingRunsNotEvenTheVehicleOfTheRunBefore(ByVal vehicle As String, ByVal type As Integer, ByVal emptied As String)
        Using form = Choose(Start(), "Truck 12.0 m")
            Run(form, "line 0,10 30,10" & vbLf)
            Choose(form, vehicle).VehicleTypeComboBox.SelectedValue = type
            Application.DoEvents()
            ' As types 11 and 13 this vehicle has no values in the columns of their third unit.
            If emptied IsNot Nothing Then TypeInto(Control(Of TextBox)(form, emptied), "")
            Dim captions As New List(Of String)
            Using answer = OnNextDialog(Sub(f)
                                            captions.Add(f.Text)
                                            f.DialogResult = DialogResult.OK
                                        End Sub, every:=True)
                Assert.Empty(Run(form, "line 0,10 30,10" & vbLf))
            End Using
            Assert.Equal("Missing value", captions.First())
        End Using
    End Sub

    <Fact>
    Public Sub AThreeUnitCombinationChosenAfterAnotherShowsItsOwnHitchAndWidths()
        Using form = Choose(Choose(Start(), "Truck and full trailer 19.2 m"), "Tractor, semitrailer and centre-axle trailer 21.6 m")
            Assert.Equal({"1.6", "2.1", "2.55"}, {form.txtHitch2.Text, form.txt_WheelWidth_3.Text, form.txt_VeichleWidth_3.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ATightCurveStopsTheRunWhereTheTurningAngleIsExceeded()
        Using form = Choose(Start(), "Truck 12.0 m")
            AnswerNextDialog(DialogResult.OK)
            Dim added = Run(form, "chain" & vbLf & "line 0,10 40,10" & vbLf & "arc 40,15 5 -90 90" & vbLf & "line 45,15 45,50" & vbLf & "end" & vbLf)
            ' The largest angle reached is over the truck's 42 degrees only when the run stopped on it.
            Assert.InRange(CDbl(form.ToolStripStatusLabel1.Text.Split(" "c)(4)), 42.01, 45)
            ' The run ends in the curve (stations 40 to 47.9), and no envelope is drawn.
            Assert.InRange(Stations(form.Chart_Turn_II.Series(0)).Last(), 40.0, 47.9)
            Assert.DoesNotContain(added, Function(l) l.Contains("level=" & settings.EnvelopeLevel & " "))
        End Using
    End Sub

    <Fact>
    Public Sub ATrailerOnASharpTurnStopsOnTheSegmentAngleAndMarksIt()
        Using form = Choose(Start(), "Car and caravan 11.1 m")
            form.txt_MaxSegAngle.Text = "30"
            ' In feet: the angle written at the marker is the same in every unit.
            form.ComboVehicleUnits.SelectedIndex = 5
            AnswerNextDialog(DialogResult.OK)
            Dim added = Run(form, "chain" & vbLf & "line 0,10 40,10" & vbLf & "arc 40,15 5 -90 180" & vbLf & "line 40,20 0,20" & vbLf & "end" & vbLf, 5)
            Dim marker = added.Where(Function(l) l.Contains(" level=MSTurn_ErrNotes color=3 ")).ToArray()
            Assert.Equal({"line", "text"}, marker.Select(Function(l) l.Split(" "c)(0)))
            Assert.InRange(CDbl(marker(1).Split(""""c)(1)), 30.01, 40)
            Assert.InRange(Stations(form.Chart_Turn_II.Series(1)).Last(), 40.0, 55.7)
            Assert.DoesNotContain(added, Function(l) l.Contains("level=" & settings.EnvelopeLevel & " "))
        End Using
    End Sub

    <Fact>
    Public Sub PrintingTheTurningChartTabPrintsOnePageOfThatChart()
        Using form = Choose(Start(), "Truck 12.0 m")
            Run(form, "line 0,10 30,10" & vbLf)
            ' A preview sends nothing to the printer; Mono still wants one installed (.ci/run adds the PDF printer).
            Dim speedPages As New Drawing.Printing.PreviewPrintController, turnPages As New Drawing.Printing.PreviewPrintController
            form.Chart_Speed_II.Printing.PrintDocument.PrintController = speedPages
            form.Chart_Turn_II.Printing.PrintDocument.PrintController = turnPages
            form.TabControl1.SelectedIndex = 2
            AnswerNextDialog(DialogResult.OK)
            form.ToolStripButton_Print.PerformClick()
            Assert.Empty(speedPages.GetPreviewPageInfo())
            Dim page = CType(turnPages.GetPreviewPageInfo().Single().Image, Bitmap)
            Assert.NotEqual(Color.White.ToArgb(), page.GetPixel(page.Width \ 2, page.Height \ 10).ToArgb())
        End Using
    End Sub

End Class
