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

    <Fact>
    Public Sub ACarAddedWithItsShownBoxesFilledRuns()
        Using form = Start(), unexpected = OnNextDialog(Sub(f) f.DialogResult = DialogResult.OK, every:=True)
            form.BindingNavigatorAddNewItem.PerformClick()
            form.VehicleTypeComboBox.SelectedValue = 7
            form.ComboVehicleUnits.SelectedIndex = 1
            Application.DoEvents()
            For Each typed In {form.VehicleNameTextBox, form.txt_Front, form.txt_Wheelbase, form.txt_Back, form.txt_WheelWidth, form.txt_VeichleWidth, form.txt_LockToLock, form.txt_MaxTurning}.
                Zip({"Small car", "0.9", "2.7", "1", "1.5", "1.8", "3", "40"}, Function(box, text) New KeyValuePair(Of TextBox, String)(box, text))
                TypeInto(typed.Key, typed.Value)
            Next
            Dim added = Run(form, "line 0,10 30,10" & vbLf)
            Assert.StartsWith("Truck Max Turning Angle", form.ToolStripStatusLabel1.Text)
            Assert.Contains(added, Function(l) l.Contains("level=" & settings.VehicleBodyOutlineLevel & " "))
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
            AnswerNextDialog(DialogResult.OK)
            Dim added = Run(form, "chain" & vbLf & "line 0,10 40,10" & vbLf & "arc 40,15 5 -90 180" & vbLf & "line 40,20 0,20" & vbLf & "end" & vbLf)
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
