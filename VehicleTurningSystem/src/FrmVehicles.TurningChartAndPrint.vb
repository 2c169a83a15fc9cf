' Draws the vehicle turning chart and prints the chart on the selected tab.
' createHistogram_Turn_II reads the shared arrays Diagramdata and DiagramdataSeg1 to
' DiagramdataSeg3. Each array holds station in row 0 and percent in row 1, one point per column,
' so they must be filled before the chart is drawn. It draws one red main line and then adds a
' thicker line for each segment array that has data. The two print handlers map the selected tab
' to either Chart_Speed_II or Chart_Turn_II and print it with 50-hundredths-inch margins.
Imports System.Data.OleDb
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    'dataset variables that contain data for each vehicle

    '***********************************************************************************
    'Name: createHistogram_Turning II
    'Date: 12-21-2015
    'Creates turning chart on other double control forms
    '***********************************************************************************
    Private Sub createHistogram_Turn_II()

        Try

            ' Removing the old series first means redrawing replaces the lines rather than
            ' stacking new ones on top of them.
            Chart_Turn_II.Series.Clear()

            Chart_Turn_II.ChartAreas(0).AxisX.Minimum = 0
            ' The X axis ends at the station in the second-to-last column, rounded up. For
            ' example, if UBound is 10 and Diagramdata(0, 9) is 47.3, the maximum becomes 48. The
            ' last column is left unplotted by the loop below.
            Chart_Turn_II.ChartAreas(0).AxisX.Maximum = Math.Ceiling(Diagramdata(0, UBound(Diagramdata, 2) - 1))
            Chart_Turn_II.ChartAreas(0).AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount

            ' Positive values mean turning left and negative values mean turning right, both as a
            ' percent of the maximum angle. Zero is straight ahead.
            Chart_Turn_II.ChartAreas(0).AxisY.Minimum = -100
            Chart_Turn_II.ChartAreas(0).AxisY.Maximum = 100
            Chart_Turn_II.ChartAreas(0).AxisY.Interval = 10
            Chart_Turn_II.ChartAreas(0).AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount

            ' Clearing the labels keeps their indexes starting at 0 on every redraw. The colouring
            ' loops below rely on those indexes.
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Clear()
            ' Each label covers a band 10 units wide centred on its value. For example, 95 to 105
            ' places "Left 100%" at 100.
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(95, 105, "Left 100%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(75, 85, "80%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(55, 65, "60%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(35, 45, "40%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(15, 25, "20%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-10, 10, "Ahead", 0, LabelMarkStyle.None, GridTickTypes.All)

            Dim labelIndex As Integer

            ' Indexes 0 to 4 are the five left labels added above. Adding or reordering labels
            ' changes which ones turn red.
            For labelIndex = 0 To 4
                Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels(labelIndex).ForeColor = Color.Red
            Next

            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels(5).ForeColor = Color.Black

            ' These right-side labels are added after "Ahead", which sits at index 5, so they take
            ' indexes 6 to 10 for the green loop.
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-15, -25, "20%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-35, -45, "40%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-55, -65, "60%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-75, -85, "80%", 0, LabelMarkStyle.None, GridTickTypes.All)
            Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels.Add(-95, -105, "Right 100%", 0, LabelMarkStyle.None, GridTickTypes.All)

            For labelIndex = 6 To 10
                Chart_Turn_II.ChartAreas(0).AxisY.CustomLabels(labelIndex).ForeColor = Color.Green
            Next

            Chart_Turn_II.BackColor = Color.FromArgb(211, 223, 240)
            Chart_Turn_II.BorderSkin.SkinStyle = System.Windows.Forms.DataVisualization.Charting.BorderSkinStyle.Emboss
            Chart_Turn_II.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom

            Dim point As Integer

            Dim diaplot1 As Series = New Series("#1, Truck")
            diaplot1.ChartType = DataVisualization.Charting.SeriesChartType.Line
            diaplot1.BorderWidth = 2
            diaplot1.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
            diaplot1.Color = Color.Red

            Chart_Turn_II.ChartAreas(0).AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDotDot
            Chart_Turn_II.ChartAreas(0).AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDotDot

            Dim DiaplotS1 = New Series
            ' The loop starts at column 1, so column 0 is never plotted. It stops at UBound - 1,
            ' so the last column is skipped as well.
            For point = 1 To UBound(Diagramdata, 2) - 1
                Dim dataPoint1 As New DataVisualization.Charting.DataPoint()
                dataPoint1.SetValueXY(Diagramdata(0, point), Diagramdata(1, point))
                ' The tooltip shows the raw station and percent values of the point under the
                ' mouse.
                dataPoint1.ToolTip = "Station: " + Diagramdata(0, point).ToString + " %: " + Diagramdata(1, point).ToString
                diaplot1.Points.Add(dataPoint1)
            Next

            Chart_Turn_II.Series.Add(diaplot1)


            ' A segment line is added only if its array has more than one column. With UBound
            ' equal to 1 the loop runs from 1 to 0, so the series is added with no points but
            ' still appears in the legend.
            If UBound(DiagramdataSeg1, 2) > 0 Then

                Dim diaplot2 As Series = New Series("#2")
                diaplot2.ChartType = DataVisualization.Charting.SeriesChartType.Line
                diaplot2.BorderWidth = 4
                diaplot2.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                diaplot2.Color = Color.Green

                For point = 1 To UBound(DiagramdataSeg1, 2) - 1 ' dont use last empty row so -1
                    Dim dataPoint2 As New DataVisualization.Charting.DataPoint()
                    dataPoint2.SetValueXY(DiagramdataSeg1(0, point), DiagramdataSeg1(1, point))
                    dataPoint2.ToolTip = "Station: " + DiagramdataSeg1(0, point).ToString + " %: " + DiagramdataSeg1(1, point).ToString
                    diaplot2.Points.Add(dataPoint2)
                Next

                Chart_Turn_II.Series.Add(diaplot2)

            End If

            If UBound(DiagramdataSeg2, 2) > 0 Then

                Dim diaplot3 As Series = New Series("#3")
                diaplot3.ChartType = DataVisualization.Charting.SeriesChartType.Line
                diaplot3.BorderWidth = 4
                diaplot3.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                diaplot3.Color = Color.Magenta

                For point = 1 To UBound(DiagramdataSeg2, 2) - 1
                    Dim dataPoint3 As New DataVisualization.Charting.DataPoint()
                    dataPoint3.SetValueXY(DiagramdataSeg2(0, point), DiagramdataSeg2(1, point))
                    dataPoint3.ToolTip = "Station: " + DiagramdataSeg2(0, point).ToString + " %: " + DiagramdataSeg2(1, point).ToString
                    diaplot3.Points.Add(dataPoint3)
                Next

                Chart_Turn_II.Series.Add(diaplot3)

            End If

            If UBound(DiagramdataSeg3, 2) > 0 Then

                ' This is the third optional segment and is handled the same way as #2 and #3,
                ' drawn in blue.
                Dim diaplot4 As Series = New Series("#4")
                diaplot4.ChartType = DataVisualization.Charting.SeriesChartType.Line
                diaplot4.BorderWidth = 4
                diaplot4.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
                diaplot4.Color = Color.Blue

                For point = 1 To UBound(DiagramdataSeg3, 2) - 1
                    Dim dataPoint4 As New DataVisualization.Charting.DataPoint()
                    dataPoint4.SetValueXY(DiagramdataSeg3(0, point), DiagramdataSeg3(1, point))
                    dataPoint4.ToolTip = "Station: " + DiagramdataSeg3(0, point).ToString + " %: " + DiagramdataSeg3(1, point).ToString
                    diaplot4.Points.Add(dataPoint4)
                Next

                Chart_Turn_II.Series.Add(diaplot4)

            End If

            ' The title is created only the first time. Later calls reuse it, so its font is set
            ' just once and only its text is updated.
            If Chart_Turn_II.Titles.Count < 1 Then
                Chart_Turn_II.Titles.Add("")
                Chart_Turn_II.Titles(0).Font = New System.Drawing.Font("Verdana", 12, FontStyle.Bold)
            End If

            Chart_Turn_II.Titles(0).Text = "Turning"


            ' This line assumes the chart already has at least one legend and one chart area. If
            ' either is missing, indexing with 0 throws and the error is caught below.
            Chart_Turn_II.Legends(0).Docking = Docking.Bottom

            Chart_Turn_II.ChartAreas(0).AxisX.TitleForeColor = Color.Black
            Chart_Turn_II.ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Verdana", 10, FontStyle.Bold)
            Chart_Turn_II.ChartAreas(0).AxisX.Title = "Station"
            Chart_Turn_II.ChartAreas(0).AxisX.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal

            Chart_Turn_II.ChartAreas(0).AxisY.TitleForeColor = Color.Black
            Chart_Turn_II.ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Verdana", 10, FontStyle.Bold)
            Chart_Turn_II.ChartAreas(0).AxisY.Title = "Percent of Max Turning Angle"
            Chart_Turn_II.ChartAreas(0).AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270

        Catch ex As Exception
            ' Before showing the error, the window is restored to normal and the progress bar is
            ' hidden so the message box can be seen.
            Me.WindowState = FormWindowState.Normal
            ToolStripProgressBar1.Visible = False
            Me.Focus()

            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub


    ''' <summary>
    ''' This uses the same tab-to-chart mapping as the Print menu item.
    ''' </summary>
    Private Sub ToolStripButton_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Print.Click

        Dim myMargins As Printing.Margins
        ' Subtracting 1 maps tab index 1 to the speed chart and tab index 2 to the turning chart.
        ' Tab 0 gives -1 and any tab past 2 gives more than 1, so both reach Case Else and print
        ' nothing.
        Select Case TabControl1.SelectedIndex - 1
            Case 0
                ' Margins are left, right, top and bottom in hundredths of an inch, so each is
                ' half an inch.
                myMargins = New Printing.Margins(50, 50, 50, 50)
                Chart_Speed_II.Printing.PrintDocument.DefaultPageSettings.Margins = myMargins
                ' Passing True shows the print dialog first rather than sending the page straight
                ' to the default printer.
                Chart_Speed_II.Printing.Print(True)
            Case 1
                myMargins = New Printing.Margins(50, 50, 50, 50)
                Chart_Turn_II.Printing.PrintDocument.DefaultPageSettings.Margins = myMargins
                Chart_Turn_II.Printing.Print(True)
            Case Else
                ' This message is shown instead of printing when no chart tab is selected.
                MessageBox.Show(Me, "Select Lock To Lock tab or Turning Chart tab Before Printing", "Nothing to Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Select
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click

        ' Any exception raised while setting up or running the print is shown as a warning instead
        ' of propagating out of the menu handler.
        Try

            Dim myMargins As Printing.Margins
            ' The mapping matches the toolbar handler: tab 1 prints the speed chart and tab 2
            ' prints the turning chart.
            Select Case TabControl1.SelectedIndex - 1
                Case 0
                    myMargins = New Printing.Margins(50, 50, 50, 50)
                    ' Default is 100ths of a inch - margins are: left right top bottom
                    Chart_Speed_II.Printing.PrintDocument.DefaultPageSettings.Margins = myMargins
                    Chart_Speed_II.Printing.Print(True)
                Case 1
                    myMargins = New Printing.Margins(50, 50, 50, 50)
                    ' Default is 100ths of a inch - margins are: left right top bottom
                    Chart_Turn_II.Printing.PrintDocument.DefaultPageSettings.Margins = myMargins
                    Chart_Turn_II.Printing.Print(True)
                Case Else
                    MessageBox.Show(Me, "Select Lock To Lock tab or Turning Chart tab Before Printing", "Nothing to Print", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select


        Catch ex As Exception

            ' The exception text is shown under the same caption used by the chart-drawing error
            ' handler.
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
