' Validates the turning-simulation inputs when Execute is pressed, looks up the chosen path
' element in the active MicroStation model and passes it, with the form's settings, to
' Execute_Sweep. After that call it reports the turning-limit flags and values it reads back. It
' also adds circles to the drawing and builds the speed chart from DiagramdataSpeed, which must
' already hold data when the chart is built. The fields hold state shared by the form's parts: the
' selected element ID, the sweep-line arrays, the vehicle data objects and the front and back
' position arrays.
Imports MicroStationDGN
Imports System.Math

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any value below zero means no path has been picked, so Execute stops with a message until
    ''' the ID is set.
    ''' </summary>
    Public MySelectedElementID As Long = -1
    ''' <summary>
    ''' Folder that holds the running assembly.
    ''' </summary>
    Dim strPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    Dim calcdist As Double = 0.2
    ''' <summary>
    ''' Object array with indices 0 to 1 in the first dimension and a single column.
    ''' </summary>
    Dim LinePointsArray(,) As Object = New Object(1, 0) {}

    ''' <summary>
    ''' Each sweep-line array here has five rows (indices 0 to 4) and starts with a single column.
    ''' </summary>
    Dim VehicleSweeplinesLeftFront(4, 0) As Double
    Dim VehicleSweeplinesRightFront(4, 0) As Double
    Dim VehicleSweeplinesLeftBack(4, 0) As Double
    Dim VehicleSweeplinesRightBack(4, 0) As Double

    Dim VehicleSweeplinesRightFrontwheel(4, 0) As Double
    Dim VehicleSweeplinesLeftFrontwheel(4, 0) As Double
    Dim VehicleSweeplinesRightBackwheel(4, 0) As Double
    Dim VehicleSweeplinesLeftBackwheel(4, 0) As Double

    Dim vdata1 As New VehicleData
    Dim vdata2 As New VehicleData
    Dim vdata3 As New VehicleData
    Dim vdata4 As New VehicleData
    Dim vdata5 As New VehicleData
    Dim vdata6 As New VehicleData
    ''' <summary>
    ''' Starts with one element, at index 0.
    ''' </summary>
    Dim myResHistory(0) As SegmentCorners

    ''' <summary>
    ''' Two rows (0 and 1), one column, for the current and previous front and the previous back
    ''' positions.
    ''' </summary>
    Dim Front(1, 0) As Double
    Dim PrevFront(1, 0) As Double
    Dim PrevBack(1, 0) As Double

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order and the first failing one shows its message and exits, so the
    ''' sweep runs only when every check has passed.
    ''' </summary>
    Private Sub ButtonExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExecute.Click


        Try

            If Trim(txt_Speed.Text) = "" Then
                MessageBox.Show(Me, "Missing value for Speed!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Trim(txt_LockToLock.Text) = "" Then
                MessageBox.Show(Me, "Missing value for Lock to lock!" & vbLf & vbLf & "(A common value is 6-8 seconds)", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Trim(txt_MaxTurning.Text) = "" Then
                MessageBox.Show(Me, "Missing value for Max turning angle!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If Trim(txt_MaxTurning.Text) = "0" Then
                MessageBox.Show(Me, "Value for Max turning angle can not be zero!", "Wrong value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If ComboPathUnits.SelectedIndex = -1 Then
                MessageBox.Show(Me, "Please select Vehicle path units!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If ComboVehicleUnits.SelectedIndex = -1 Then
                MessageBox.Show(Me, "Please select Vehicle units for selected Vehicle. Save it after selecting units!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Units are matched by list position, so both combo boxes must list their units in the
            ' same order for this test to mean the same unit.
            If Not ComboPathUnits.SelectedIndex = ComboVehicleUnits.SelectedIndex Then
                MessageBox.Show(Me, "Your selected Vehicle units is not equal to the Vehicle path units!" & vbLf & vbLf & "You need to use same unit for booth", "Value Mismatch", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If


            ' The negative test is what catches the default of -1.
            If IsNothing(MySelectedElementID) Or MySelectedElementID < 0 Then
                MessageBox.Show(Me, "Please select a Vehicle path! (Use the Select Path button)", "Vehicle Path Missing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

            ' CInt narrows the Long ID, so an ID beyond the Int32 range throws OverflowException,
            ' which the Catch below reports.
            VehiclePath = CADApp.ActiveModelReference.GetElementByID(CADApp.DLongFromLong(CInt(MySelectedElementID)))

            ' Values from the text boxes are passed as text, and the checkboxes as Booleans.
            Execute_Sweep(VehiclePath, VehicleTypeComboBox.SelectedValue, txt_plotSpacing.Text, chk_PlotVehicle.Checked, chk_plotSweep.Checked, chk_onlyFirstandLast.Checked, Chk_reverse.Checked, txt_LockToLock.Text, txt_Speed.Text, chk_plotEnvelope.Checked, ComboBoxLastAxleSteeringType.SelectedValue)


            ' This test and the segment test below are separate, so one run can show both
            ' messages. The angle is rounded first and then made positive, so -37.46 is shown as
            ' 37.5.
            If MaxTurningExceeded Then
                Dim MyBadStationText As String = "Max turning angle exceeded at station: " & Round(MaxTurningExceededStation, 1) & vbLf
                MyBadStationText &= "Vehicle stopped at position for exceeded turn angle." & vbLf & vbLf
                MyBadStationText &= "Evaluated average angle for truck wheels at this station is " & Abs(Round(MaxTurningExceededValue, 1)) & " Degrees"

                MessageBox.Show(Me, MyBadStationText, "Exceeded Wheel Angle!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            If MaxSegmentTurningExceeded Then
                Dim MyBadStationText As String = "Max turning angle between segments exceeded at station: " & Round(MaxSegmentTurningExceededStation, 1) & vbLf
                MyBadStationText &= "Vehicle stopped at position for exceeded turn angle." & vbLf & vbLf
                MyBadStationText &= "Evaluated angle between two segments is " & Abs(Round(MaxSegmentTurningExceededValue, 1)) & " Degrees"

                MessageBox.Show(Me, MyBadStationText, "Exceeded Segment Angle!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            ' Any exception from validation, element lookup or the sweep ends up here. The form
            ' returns to its normal window state and the progress bar is hidden before the error
            ' text is shown.
            Me.WindowState = FormWindowState.Normal
            Me.ToolStripProgressBar1.Visible = False
            Me.Focus()
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Draws a full circle: equal major and minor radii, identity rotation so it lies flat in the
    ''' XY plane at height z, and fill taken from the active settings. The new element is added to
    ''' objDoc.
    ''' </summary>
    Public Sub ritaencirkel(ByVal x As Double, ByVal y As Double, ByVal z As Double, ByVal rad As Double)
        Dim vec2 As MicroStationDGN.EllipseElement
        Dim org As Point3d
        org.X = x
        org.Y = y
        org.Z = z
        Dim rotmat As Matrix3d = CADApp.Matrix3dIdentity
        Dim radie As Double = rad
        vec2 = CADApp.CreateEllipseElement2(Nothing, org, radie, radie, rotmat, MsdFillMode.msdFillModeUseActive)
        objDoc.AddElement(vec2)
    End Sub

    ''' <summary>
    ''' Rebuilds the speed chart from DiagramdataSpeed, where row 0 holds stations and row 1 holds
    ''' speeds. Columns 1 to UBound-1 are plotted, so column 0 and the last column are never drawn.
    ''' </summary>
    Private Sub createHistogram_Speed_II()
        Dim MySeries As System.Windows.Forms.DataVisualization.Charting.Series
        Try
            ' Clearing first stops a repeated run from stacking a second Speed series on the
            ' first.
            Chart_Speed_II.Series.Clear()

            Chart_Speed_II.ChartAreas(0).AxisX.Minimum = 0
            Chart_Speed_II.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount

            ' The X axis ends at the rounded-up station of the last plotted column. For example,
            ' with UBound 10 the station in column 9, say 123.4, gives a maximum of 124. With
            ' fewer than two columns the index is -1, and the throw goes to the Catch.
            Chart_Speed_II.ChartAreas(0).AxisX.Maximum = Math.Ceiling(DiagramdataSpeed(0, UBound(DiagramdataSpeed, 2) - 1))

            ' The Y range is fixed at 0 to 30, so any speed above 30 lies beyond the top of the
            ' axis.
            Chart_Speed_II.ChartAreas(0).AxisY.Minimum = 0
            Chart_Speed_II.ChartAreas(0).AxisY.Maximum = 30
            Chart_Speed_II.ChartAreas(0).AxisY.Interval = 10

            Chart_Speed_II.ChartAreas(0).AxisY.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount


            MySeries = New System.Windows.Forms.DataVisualization.Charting.Series("Speed")
            MySeries.ChartType = DataVisualization.Charting.SeriesChartType.Line
            MySeries.BorderWidth = 2
            MySeries.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            MySeries.Color = System.Drawing.Color.Red
            Chart_Speed_II.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDotDot
            Chart_Speed_II.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.DashDotDot

            ' One data point per column, whose tooltip repeats the station and the speed.
            For ir As Integer = 1 To UBound(DiagramdataSpeed, 2) - 1
                Dim dp As New DataVisualization.Charting.DataPoint

                dp.SetValueXY(DiagramdataSpeed(0, ir), DiagramdataSpeed(1, ir))
                dp.ToolTip = "Station: " & DiagramdataSpeed(0, ir).ToString & " Speed: " & DiagramdataSpeed(1, ir).ToString

                MySeries.Points.Add(dp)
            Next

            Chart_Speed_II.BackColor = Color.FromArgb(211, 223, 240)
            Chart_Speed_II.BorderSkin.SkinStyle = DataVisualization.Charting.BorderSkinStyle.Emboss
            Chart_Speed_II.BackGradientStyle = DataVisualization.Charting.GradientStyle.TopBottom

            Chart_Speed_II.Series.Add(MySeries)

            ' Each label spans 5 units on either side of its value, so the text sits centred on 0,
            ' 10, 20 and 30. The top one reads ">30". An earlier run's labels are cleared first.
            Chart_Speed_II.ChartAreas(0).AxisY.CustomLabels.Clear()
            Chart_Speed_II.ChartAreas(0).AxisY.CustomLabels.Add(25, 35, ">30", 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
            Chart_Speed_II.ChartAreas(0).AxisY.CustomLabels.Add(15, 25, "20", 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
            Chart_Speed_II.ChartAreas(0).AxisY.CustomLabels.Add(5, 15, "10", 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)
            Chart_Speed_II.ChartAreas(0).AxisY.CustomLabels.Add(-5, 5, "0", 0, DataVisualization.Charting.LabelMarkStyle.None, DataVisualization.Charting.GridTickTypes.All)

            Chart_Speed_II.Legends.Clear()

            ' The title is created and its font set only on the first build. Later builds reuse it
            ' and change only its text.
            If Chart_Speed_II.Titles.Count < 1 Then
                Chart_Speed_II.Titles.Add("")
                Chart_Speed_II.Titles(0).Font = New Drawing.Font("Verdana", 12, Drawing.FontStyle.Bold)
            End If

            ' The same messSpeedSort text is used in the title and as the Y axis title.
            Chart_Speed_II.Titles(0).Text = "Max Speed while turning (" & Trim(messSpeedSort) & ")"

            Chart_Speed_II.ChartAreas(0).AxisX.TitleForeColor = System.Drawing.Color.Black
            Chart_Speed_II.ChartAreas(0).AxisX.TitleFont = New Drawing.Font("Verdana", 10, Drawing.FontStyle.Bold)
            Chart_Speed_II.ChartAreas(0).AxisX.Title = "Station"
            Chart_Speed_II.ChartAreas(0).AxisX.TextOrientation = DataVisualization.Charting.TextOrientation.Horizontal

            Chart_Speed_II.ChartAreas(0).AxisY.TitleForeColor = System.Drawing.Color.Black
            Chart_Speed_II.ChartAreas(0).AxisY.TitleFont = New Drawing.Font("Verdana", 10, Drawing.FontStyle.Bold)
            Chart_Speed_II.ChartAreas(0).AxisY.Title = Trim(messSpeedSort)
            Chart_Speed_II.ChartAreas(0).AxisY.TextOrientation = DataVisualization.Charting.TextOrientation.Rotated270

        Catch ex As Exception
            ' Same recovery as in the Execute handler: a chart error is shown in a message box and
            ' is not raised to the caller.
            Me.WindowState = FormWindowState.Normal
            Me.ToolStripProgressBar1.Visible = False
            Me.Focus()
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub

End Class
