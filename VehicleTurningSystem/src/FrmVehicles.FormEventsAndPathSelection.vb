' Handles the vehicle form's events. It totals the segment lengths entered for the selected
' vehicle type and shows that total with a unit name, plus a minimum turning radius. It also lets
' the user pick a MicroStation element to use as the vehicle path. Path selection runs from
' ButtonPath_Click to LocateElement, which starts a CAD locate; ProcessSelection then marshals the
' accepted element to ExaminePath, which checks it and stores it in VehiclePath and
' MySelectedElementID. CreatepathArrayFromElement samples VehiclePath every calcdist into
' LinePointsArray, so a path must be accepted first. The expand toggle and ExaminePath both move
' three buttons by 25 pixels, so the layout has to stay in step with
' ToolStripButton_expand.Checked.
Imports VehicleTurningSystem.Module1


Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its SelectedValue picks the unit name that sumSegments appends to the total length and to
    ''' the turning radius.
    ''' </summary>
    Public WithEvents ComboVehicleUnits As System.Windows.Forms.ComboBox

#Region "Form Events"

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    'new procedure to calculate and display total vehicle lenght while selecting a vehicle and enter a vehicles dimensions, showing the result in a label in the top right corner
    Private Function sumSegments(ByVal Vtype As Integer) As Double

        ' Starts from zero so that every early exit returns 0. A Vtype of 0 returns before the Try
        ' block and leaves both labels unchanged.
        sumSegments = 0
        If Vtype = 0 Then Exit Function
        Try

            'if there is no vehicle selected, exit function 
            If VehicleTypeComboBox.SelectedValue < 0 Then
                sumSegments = 0
                Exit Function
            End If

            Dim summe As Double = 0
            Dim radius As Double
            Dim factor As Double
            Dim unitstring As String

            sumSegments = 0
            ' Each vehicle type adds only the text boxes it uses and skips empty ones. The strings
            ' are converted to Double implicitly, so non-numeric text throws and ends in the Catch
            ' block. For example, Vtype 1 with front 1.2, wheelbase 4.5 and back 2 gives 7.7.
            Select Case Vtype
                Case 1, 6, 7
                    'Vtype 1 $$$$$$$$$$$
                    If Not Me.txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txt_Back.Text = "" Then
                        summe = summe + txt_Back.Text
                    End If
                    sumSegments = summe
                Case 2
                    '  Vtype 2$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txt_Back2.Text = "" Then
                        summe = summe + txt_Back2.Text
                    End If
                    sumSegments = summe
                Case 3
                    '  Vtype 3$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txtHitch2.Text = "" Then
                        summe = summe + txtHitch2.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txt_Back2.Text = "" Then
                        summe = summe + txt_Back2.Text
                    End If
                    sumSegments = summe
                ' Types 4, 5 and 8 add the same five boxes as type 2, so the two branches must be
                ' changed together.
                Case 4, 5, 8
                    '  Vtype 4,5,8$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txt_Back2.Text = "" Then
                        summe = summe + txt_Back2.Text
                    End If
                    sumSegments = summe
                Case 9
                    ' Vtype 9$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txt_Back2.Text = "" Then
                        summe = summe + txt_Back2.Text
                    End If
                    If Not txtHitch3.Text = "" Then
                        summe = summe + txtHitch3.Text
                    End If
                    If Not txt_Wheelbase3.Text = "" Then
                        summe = summe + txt_Wheelbase3.Text
                    End If
                    If Not txt_Back3.Text = "" Then
                        summe = summe + txt_Back3.Text
                    End If
                    sumSegments = summe
                Case 10
                    ' Vtype 10$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txt_Back2.Text = "" Then
                        summe = summe + txt_Back2.Text
                    End If
                    If Not txtHitch3.Text = "" Then
                        summe = summe + txtHitch3.Text
                    End If
                    If Not txt_Wheelbase3.Text = "" Then
                        summe = summe + txt_Wheelbase3.Text
                    End If
                    If Not txt_Back3.Text = "" Then
                        summe = summe + txt_Back3.Text
                    End If
                    If Not txtHitch4.Text = "" Then
                        summe = summe + txtHitch4.Text
                    End If
                    If Not txt_Wheelbase4.Text = "" Then
                        summe = summe + txt_Wheelbase4.Text
                    End If
                    If Not txt_Back4.Text = "" Then
                        summe = summe + txt_Back4.Text
                    End If
                    sumSegments = summe

                ' These types add txtHitch2 between the second and third wheelbases and have no
                ' txt_Back2. The order of the additions does not change the sum.
                Case 11, 12, 13
                    ' Vtype 11,12,13$$$$$$$$$$$$
                    If Not txt_Front.Text = "" Then
                        summe = summe + txt_Front.Text
                    End If
                    If Not txt_Wheelbase.Text = "" Then
                        summe = summe + txt_Wheelbase.Text
                    End If
                    If Not txtHitch.Text = "" Then
                        summe = summe + txtHitch.Text
                    End If
                    If Not txt_Wheelbase2.Text = "" Then
                        summe = summe + txt_Wheelbase2.Text
                    End If
                    If Not txtHitch2.Text = "" Then
                        summe = summe + txtHitch2.Text
                    End If
                    If Not txt_Wheelbase3.Text = "" Then
                        summe = summe + txt_Wheelbase3.Text
                    End If
                    If Not txt_Back3.Text = "" Then
                        summe = summe + txt_Back3.Text
                    End If
                    sumSegments = summe
                ' An unknown type exits here, before the unit lookup, so the labels keep their
                ' earlier text.
                Case Else
                    sumSegments = 0
                    Exit Function
            End Select

            ' Maps the unit selection to a metres-per-unit factor and a display name; for example,
            ' feet gives 0.3048. Zero and any value outside 1 to 6 fall back to a factor of 1 and
            ' a "not set" name.
            Select Case ComboVehicleUnits.SelectedValue
                Case 0
                    factor = 1
                    unitstring = " Unit not set"
                Case 1
                    factor = 1
                    unitstring = "meter"

                Case 2
                    factor = 0.1
                    unitstring = "decimeter"

                Case 3
                    factor = 0.01
                    unitstring = "centimeter"

                Case 4
                    factor = 0.001
                    unitstring = "Millimeter"

                Case 5
                    factor = 0.3048
                    unitstring = "feet"

                Case 6
                    factor = 0.0254
                    unitstring = "inches"
                Case Else
                    factor = 1
                    unitstring = " not set"
            End Select

            ' The total is shown as entered, in the user's units; the factor is not applied here.
            Label2.Text = "Total Length: " & sumSegments & " " & unitstring
            Label2.Refresh()
            ' The status text is cleared first, so any early exit below leaves it blank instead of
            ' showing a stale radius.
            ToolStripStatusLabel1.Text = ""
            If txt_Wheelbase.Text = "" Then Exit Function
            If txt_MaxTurning.Text = "" Then Exit Function
            ' A zero angle is rejected here because the sine below would be zero and the division
            ' would not give a finite radius.
            If txt_MaxTurning.Text = 0 Then Exit Function
            'Turning radius is calculated to the centerline of the front outer wheel
            radius = Trim(txt_Wheelbase.Text) / Math.Sin(CRads(Trim(txt_MaxTurning.Text)))
            ToolStripStatusLabel1.Text = "Min Turning Radius (Centerline): " & String.Format(Math.Round(radius, 2), "###.00") & " " & unitstring
        Catch ex As Exception
            ' Any conversion or lookup failure inside the Try block ends here, with a 0 result and
            ' an error shown in the length label.
            sumSegments = 0
            Label2.Text = "Total Length: Error"
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Math.Sin expects radians, so the steering angle entered in degrees passes through here
    ''' first.
    ''' </summary>
    Public Function CRads(ByVal dblDegrees As Double) As Double
        ' For example, 90 degrees gives about 1.5708 radians.
        CRads = dblDegrees / 180 * Math.PI
    End Function

#End Region

#Region "Process Selection"

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SettingsToolStripMenuItem.Click

        ' The settings dialog is only opened while MicroStation is running.
        If Not isMicrostationRunning() Then
            MessageBox.Show(Me, "Microstation is not running! Start Microstation and try again", "Microstation Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The wait cursor stays on while the modal dialog is open, because ShowDialog blocks until
        ' the dialog closes.
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        Dim mysettingsWindow As New frmSettings
        mysettingsWindow.ShowDialog()

        'after closing the settings window
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ToolStripButton_expand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_expand.Click
        ' When checked, the form shrinks to a height of 112 and the three buttons shift 25 pixels
        ' left. When unchecked, the height returns to Initial_WindowHeight and the buttons shift
        ' back. Both branches must keep equal offsets, or the buttons drift on each toggle.
        If ToolStripButton_expand.Checked Then
            Me.Height = 112
            ' Brought to the front so the status strip stays visible after the resize.
            Me.StatusStrip1.BringToFront()
            Me.ButtonExit.Left = Me.ButtonExit.Left - 25
            Me.ButtonExecute.Left = Me.ButtonExecute.Left - 25
            Me.ButtonPath.Left = Me.ButtonPath.Left - 25
        Else
            Me.Height = Initial_WindowHeight
            Me.StatusStrip1.BringToFront()
            Me.ButtonExit.Left = Me.ButtonExit.Left + 25
            Me.ButtonExecute.Left = Me.ButtonExecute.Left + 25
            Me.ButtonPath.Left = Me.ButtonPath.Left + 25
        End If
    End Sub

    Private Sub ButtonPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPath.Click
        ' The same MicroStation check as the settings menu, made before a locate is started.
        If Not isMicrostationRunning() Then
            MessageBox.Show(Me, "Microstation is not running! Start Microstation and try again", "Microstation Status", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        LocateElement()

    End Sub

    ''' <summary>
    ''' Starts the CAD locate command with a locator that hands the accepted element back to
    ''' ProcessSelection.
    ''' </summary>
    Private Sub LocateElement()
        CADApp = GetMicrostationApplicationObject()
        ' The locator is kept in a field and given this form, so that it can hand the accepted
        ' element back to ProcessSelection.
        m_ElementSelector = New myElementLocator
        m_ElementSelector.caller(Me) = Me
        CADApp.CommandState.StartLocate(m_ElementSelector)
    End Sub

    'gets invoked to end the locate via form.focus in the module
    Public Sub ProcessSelection(ByRef oElement As MicroStationDGN.Element)
        ' Invoke runs ExaminePath on the thread that owns the form, so the controls are only
        ' touched there. The argument array must match ExaminePath's parameter order: the 64-bit
        ' ID first, then the element.
        Me.Invoke(New ILocateAcceptedElementDelegate(AddressOf ExaminePath), New Object() {oElement.ID64, oElement})
    End Sub

    Private Sub ExaminePath(ByVal ElementId As Long, ByVal myElement As MicroStationDGN.Element)
        Try
            Me.Focus()
            Dim chainableElement = DirectCast(myElement, MicroStationDGN.ChainableElement)

            ' Only chainable elements have the length and the point-at-distance lookup that path
            ' sampling needs. Any other element clears VehiclePath.
            If Not myElement.IsChainableElement Then
                MessageBox.Show("Selected Element can not be used as a Vehicle Path!", "Wrong Type", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                VehiclePath = Nothing
            Else
                ' The length divided by calcdist is roughly the number of sample points
                ' CreatepathArrayFromElement will make. For example, a length of 3000 with
                ' calcdist 0.5 gives 6000, which is over the limit, so the path is refused.
                If chainableElement.Length / (calcdist) > 4990.0 Then
                    MessageBox.Show("Selected Vehicle Path is to long! (Limitation by developer)" & vbLf & vbLf & "Selected Vehicle path would generate over 4990 calculations! Please use a shorter path!", "To long Vehicle Path", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    VehiclePath = Nothing
                Else
                    ' The element and its ID are only stored once both checks pass; a refused path
                    ' leaves VehiclePath empty.
                    VehiclePath = chainableElement
                    MySelectedElementID = ElementId
                    ToolStripStatusLabel1.Text = "Vehicle Path Length: " & Math.Round(chainableElement.Length, 1)
                End If

            End If

            ' If the form was collapsed, it is restored exactly as the expand button's unchecked
            ' branch does. The button is then unchecked, so the next toggle shifts the buttons the
            ' right way.
            If ToolStripButton_expand.Checked Then
                Me.Height = Initial_WindowHeight
                Me.StatusStrip1.BringToFront()
                Me.ButtonExit.Left = Me.ButtonExit.Left + 25
                Me.ButtonExecute.Left = Me.ButtonExecute.Left + 25
                Me.ButtonPath.Left = Me.ButtonPath.Left + 25
                ToolStripButton_expand.Checked = False
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Private Sub CreatepathArrayFromElement()

        Try

            ' Without an accepted path there is nothing to sample, so the method stops after
            ' warning the user.
            If IsNothing(VehiclePath) Then
                MessageBox.Show(Me, "No Vehicle Path selected!", "Missing data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            Dim chainableElement = VehiclePath
            ' NumPoints is the path length divided by the sampling step, passed through
            ' RoundToValue.
            Dim NumPoints = RoundToValue(chainableElement.Length / calcdist, 1, False)
            ' Row 0 holds the distance along the path and row 1 holds the Point3d at that
            ' distance. The second bound NumPoints gives columns 0 to NumPoints.
            ReDim LinePointsArray(1, NumPoints)

            'Show pathsegmentation
            Dim distanceFromPathStart As Double
            Dim tEvaluate As MicroStationDGN.Point3d
            ToolStripStatusLabel1.Text = "Evaluating path"
            ToolStripProgressBar1.Visible = True
            ' The maximum is NumPoints + 1 because the loop sets Value to cntr + 1, which reaches
            ' the maximum on the last pass.
            ToolStripProgressBar1.Maximum = NumPoints + 1

            ' The distance starts at the Double default of 0, so the first sample is the path
            ' start. For example, a length of 10 with calcdist 2 gives NumPoints 5 and samples at
            ' 0, 2, 4, 6, 8 and 10.
            For cntr As Double = 0 To NumPoints
                ToolStripProgressBar1.Value = cntr + 1
                tEvaluate = chainableElement.PointAtDistance(distanceFromPathStart)
                LinePointsArray(0, cntr) = distanceFromPathStart
                LinePointsArray(1, cntr) = tEvaluate
                distanceFromPathStart += calcdist
            Next

            ' After sampling, the progress bar is hidden and the status line shows the path length
            ' again, as it did after selection.
            ToolStripProgressBar1.Visible = False
            ToolStripStatusLabel1.Text = "Vehicle Path Length: " & Math.Round(chainableElement.Length, 1)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region


End Class
