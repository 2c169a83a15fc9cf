' Draws the computed sweep lines into the active MicroStation design as line elements, in eight
' sets: vehicle sweep and wheel sweep at left front, right front, left back and right back. Each
' set is a form-level two-dimensional array whose columns are points. Row 0 holds the combination
' index, rows 2 and 3 hold X and Y, and a 0 in row 4 suppresses that combination's line. Colour,
' line style, line weight and level for each set come from My.Settings, and levels are resolved
' through Create_MSlayer before any drawing. Every element is added to objDoc under myGraphicGroup
' while the progress bar steps through the passes.
Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    'Modify colours as set in settings
    Public Sub PlotSweeplines(ByVal LayerLeft As String, ByVal LayerRight As String, ByVal Layerwheel As String)



        ' i is the combination index being drawn, and it is also the value matched against row 0
        ' of each sweep array.
        Dim i As Integer

        ' j is the index of the last vertex stored for the current combination, and it is reset to
        ' -1 at the start of every combination.
        Dim j As Long
        ' LineVertices is rebuilt for each combination and passed whole to CreateLineElement1, so
        ' its length is the vertex count of the drawn line.
        Dim LineVertices() As MicroStationDGN.Point3d
        ' One lineElement variable is reused across all passes, and each combination assigns it a
        ' fresh element before its properties are set.
        Dim lineElement As MicroStationDGN.LineElement
        ' u walks the columns of the current sweep array starting at 1, so column 0 is never read
        ' as a point.
        Dim u As Long

        ' An exception from settings, level creation, line style lookup or element creation jumps
        ' to the Catch below. Elements added by earlier passes stay in the document, and the
        ' remaining passes do not run.
        Try
            ToolStripProgressBar1.Visible = True
            ' Eight matches the eight drawing passes below, and each pass sets Value to its own
            ' number, 1 to 8, just before it starts.
            ToolStripProgressBar1.Maximum = 8

            ' Colours for the four vehicle sweep lines, each assigned unchanged to the Color of
            ' the matching element.
            Dim FrontRightColour As Integer
            Dim FrontLeftColour As Integer
            Dim BackRightColour As Integer
            Dim BackLeftColour As Integer

            ' Colours for the four wheel sweep lines, taken from the WheelSweep settings rather
            ' than the VehicleSweep ones.
            Dim FrontRightwheelColour As Integer
            Dim FrontLeftwheelColour As Integer
            Dim BackRightwheelColour As Integer
            Dim BackLeftwheelColour As Integer

            Dim FrontRightLayer As MicroStationDGN.Level
            Dim FrontLeftLayer As MicroStationDGN.Level
            Dim BackRightLayer As MicroStationDGN.Level
            Dim BackLeftLayer As MicroStationDGN.Level

            Dim FrontRightwheelLayer As MicroStationDGN.Level
            Dim FrontLeftwheelLayer As MicroStationDGN.Level
            Dim BackRightwheelLayer As MicroStationDGN.Level
            Dim BackLeftwheelLayer As MicroStationDGN.Level

            ' Each line type setting holds either the exact text ByLevel or the name of a line
            ' style in the active design file.
            Dim FrontRightLinetype As String
            Dim FrontLeftLinetype As String
            Dim BackRightLinetype As String
            Dim BackLeftLinetype As String

            Dim FrontRightwheelLinetype As String
            Dim FrontLeftwheelLinetype As String
            Dim BackRightwheelLinetype As String
            Dim BackLeftwheelLinetype As String

            ' Line weights are held as Object: each value is compared with the text ByLevel and,
            ' when it differs, assigned to LineWeight as it stands.
            Dim FrontRightLineWeight As Object
            Dim FrontLeftLineWeight As Object
            Dim BackRightLineWeight As Object
            Dim BackLeftLineWeight As Object

            Dim FrontRightwheelLineWeight As Object
            Dim FrontLeftwheelLineWeight As Object
            Dim BackRightwheelLineWeight As Object
            Dim BackLeftwheelLineWeight As Object

            ' All settings are read once here, and the eight passes below use only these locals.
            FrontRightColour = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightFrontColor
            FrontLeftColour = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftFrontColor
            BackRightColour = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightBackColor
            BackLeftColour = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftBackColor

            FrontRightwheelColour = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightFrontColor
            FrontLeftwheelColour = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftFrontColor
            BackRightwheelColour = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightBackColor
            BackLeftwheelColour = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftBackColor

            FrontRightLinetype = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightFrontLineType
            FrontLeftLinetype = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftFrontLineType
            BackRightLinetype = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightBackLineType
            BackLeftLinetype = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftBackLineType

            FrontRightwheelLinetype = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightFrontLineType
            FrontLeftwheelLinetype = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftFrontLineType
            BackRightwheelLinetype = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightBackLineType
            BackLeftwheelLinetype = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftBackLineType


            FrontRightLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightFrontLineWeight
            FrontLeftLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftFrontLineWeight
            BackRightLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightBackLineWeight
            BackLeftLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftBackLineWeight

            FrontRightwheelLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightFrontLineWeight
            FrontLeftwheelLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftFrontLineWeight
            BackRightwheelLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightBackLineWeight
            BackLeftwheelLineWeight = Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftBackLineWeight


            ' Create_MSlayer runs for all eight level names before any element is drawn, so an
            ' exception here leaves the design without any sweep line from this call.
            FrontRightLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightFrontLevel)
            FrontLeftLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftFrontLevel)
            BackRightLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepRightBackLevel)
            BackLeftLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.VehicleSweepLeftBackLevel)

            FrontRightwheelLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightFrontLevel)
            FrontLeftwheelLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftFrontLevel)
            BackRightwheelLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepRightBackLevel)
            BackLeftwheelLayer = Create_MSlayer(Global.VehicleTurningSystem.My.MySettings.Default.WheelSweepLeftBackLevel)

            lineElement = Nothing

            ToolStripProgressBar1.Value = 1
            ' Pass 1 is the left front vehicle sweep. It draws one line per combination index from
            ' 0 to UBound(vehicleCombination), built from the columns of
            ' VehicleSweeplinesLeftFront whose row 0 equals that index.
            For i = 0 To UBound(vehicleCombination)


                ' Resetting j and shrinking LineVertices to one slot starts a fresh vertex list,
                ' and the first matching column sets j to 0 and overwrites that slot.
                j = -1
                ReDim LineVertices(0)
                ' Columns are read in array order, so vertex order follows column order. For
                ' example, with row 0 values 0, 0, 1, 0 in columns 1 to 4 and nonzero row 4
                ' throughout, combination 0 gets columns 1, 2 and 4 as vertices 0, 1 and 2, and
                ' combination 1 gets column 3 alone.
                For u = 1 To UBound(VehicleSweeplinesLeftFront, 2) 'go through all the lines

                    If VehicleSweeplinesLeftFront(0, u) = i Then

                        ' A 0 in row 4 of any matching column jumps to NextLeftFront just before
                        ' Next i. That drops the vertices gathered so far and draws nothing for
                        ' this combination. Row 4 is checked only on columns whose row 0 matches
                        ' i.
                        If VehicleSweeplinesLeftFront(4, u) = 0 Then GoTo NextLeftFront
                        j = j + 1 'add array index
                        ' ReDim Preserve grows the array by one slot per kept column and keeps the
                        ' earlier vertices.
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesLeftFront(2, u)
                        LineVertices(j).Y = VehicleSweeplinesLeftFront(3, u)
                        ' Sweep lines are flat: Z is set to 0 and only rows 2 and 3 supply
                        ' coordinates.
                        LineVertices(j).Z = 0
                    End If
                Next u

                ' If no column matched i, LineVertices still holds the single default point left
                ' by ReDim LineVertices(0), and that one point is what CreateLineElement1
                ' receives.
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = FrontLeftColour
                    .Level = FrontLeftLayer
                    ' The comparison uses the untrimmed setting, so only an exact ByLevel selects
                    ' the level's line style. Any other text is trimmed and looked up by name in
                    ' the active design file's LineStyles.
                    If FrontLeftLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(FrontLeftLinetype))
                    End If
                    ' A weight setting other than ByLevel is assigned to LineWeight unchanged.
                    If FrontLeftLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = FrontLeftLineWeight
                    End If
                    ' Every element from this call gets the same myGraphicGroup value, so all
                    ' sweep lines of one plot share a graphic group.
                    .GraphicGroup = myGraphicGroup
                    ' AddElement puts the element into objDoc right away, so it remains there even
                    ' if a later pass raises an exception.
                    objDoc.AddElement(lineElement)
                End With
' This label sits inside the For i loop, so a skip moves on to the next combination rather than
' leaving the pass.
NextLeftFront:
            Next i

            ToolStripProgressBar1.Value = 2
            ' Pass 2 is the right front vehicle sweep and repeats the steps of pass 1 with
            ' VehicleSweeplinesRightFront and the right front settings.
            For i = 0 To UBound(vehicleCombination)


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesRightFront, 2) 'go through all the lines

                    If VehicleSweeplinesRightFront(0, u) = i Then

                        ' Each pass has its own skip label, so a zero flag here never jumps into
                        ' another pass's loop.
                        If VehicleSweeplinesRightFront(4, u) = 0 Then GoTo NextRightFront
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesRightFront(2, u)
                        LineVertices(j).Y = VehicleSweeplinesRightFront(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                ' lineElement is replaced for each combination, and the previous element is
                ' already in objDoc by this point.
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = FrontRightColour
                    .Level = FrontRightLayer

                    If FrontRightLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(FrontRightLinetype))
                    End If
                    If FrontRightLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = FrontRightLineWeight
                    End If
                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextRightFront:
            Next i

            ToolStripProgressBar1.Value = 3
            ' Front-wheel paths are drawn only for combination 0, whatever the upper bound of
            ' vehicleCombination.
            For i = 0 To 0


                ' With i fixed at 0, only columns of VehicleSweeplinesRightFrontwheel whose row 0
                ' is 0 become vertices.
                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesRightFrontwheel, 2) 'go through all the lines

                    If VehicleSweeplinesRightFrontwheel(0, u) = i Then

                        ' Combination 0 is the only iteration here, so one zero flag in row 4
                        ' leaves this whole pass without a line.
                        If VehicleSweeplinesRightFrontwheel(4, u) = 0 Then GoTo NextRightFrontwheel
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesRightFrontwheel(2, u)
                        LineVertices(j).Y = VehicleSweeplinesRightFrontwheel(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    ' The right front wheel line takes colour, level, style and weight from the
                    ' WheelSweepRightFront settings.
                    .Color = FrontRightwheelColour
                    .Level = FrontRightwheelLayer

                    If FrontRightwheelLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(FrontRightwheelLinetype))
                    End If

                    If FrontRightwheelLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = FrontRightwheelLineWeight
                    End If

                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextRightFrontwheel:
            Next i

            ToolStripProgressBar1.Value = 4
            ' Pass 4 is the left front wheel path and mirrors pass 3, also limited to combination
            ' 0.
            For i = 0 To 0


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesLeftFrontwheel, 2) 'go through all the lines

                    If VehicleSweeplinesLeftFrontwheel(0, u) = i Then

                        ' As in pass 3, a single zero flag in row 4 means no left front wheel line
                        ' is drawn at all.
                        If VehicleSweeplinesLeftFrontwheel(4, u) = 0 Then GoTo NextLeftFrontwheel
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesLeftFrontwheel(2, u)
                        LineVertices(j).Y = VehicleSweeplinesLeftFrontwheel(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = FrontLeftwheelColour
                    .Level = FrontLeftwheelLayer

                    If FrontLeftwheelLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(FrontLeftwheelLinetype))
                    End If

                    If FrontLeftwheelLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = FrontLeftwheelLineWeight
                    End If

                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextLeftFrontwheel:
            Next i

            ToolStripProgressBar1.Value = 5
            ' Pass 5 is the left back vehicle sweep and again covers every combination index, like
            ' passes 1 and 2.
            For i = 0 To UBound(vehicleCombination)


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesLeftBack, 2) 'go through all the lines

                    If VehicleSweeplinesLeftBack(0, u) = i Then

                        ' The skip is decided per combination, so a zeroed flag for one index does
                        ' not stop the lines of the other indexes in this pass.
                        If VehicleSweeplinesLeftBack(4, u) = 0 Then GoTo NextLeftBack
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesLeftBack(2, u)
                        LineVertices(j).Y = VehicleSweeplinesLeftBack(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = BackLeftColour
                    .Level = BackLeftLayer
                    ' The left back line uses its own line type setting, so it can differ from the
                    ' front lines even on a shared level.
                    If BackLeftLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(BackLeftLinetype))
                    End If
                    If BackLeftLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = BackLeftLineWeight
                    End If
                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextLeftBack:
            Next i

            ToolStripProgressBar1.Value = 6
            ' Pass 6 is the right back vehicle sweep and takes its points from
            ' VehicleSweeplinesRightBack.
            For i = 0 To UBound(vehicleCombination)


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesRightBack, 2) 'go through all the lines

                    If VehicleSweeplinesRightBack(0, u) = i Then

                        If VehicleSweeplinesRightBack(4, u) = 0 Then GoTo NextRightBack
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesRightBack(2, u)
                        LineVertices(j).Y = VehicleSweeplinesRightBack(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                ' One element is created per combination index that is not skipped, so a pass adds
                ' at most UBound(vehicleCombination) + 1 lines.
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = BackRightColour
                    .Level = BackRightLayer
                    If BackRightLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(BackRightLinetype))
                    End If
                    If BackRightLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = BackRightLineWeight
                    End If
                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextRightBack:
            Next i

            ToolStripProgressBar1.Value = 7
            ' Pass 7 is the right back wheel path. Unlike the front wheel passes, it loops over
            ' every combination index.
            For i = 0 To UBound(vehicleCombination)


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesRightBackwheel, 2) 'go through all the lines

                    If VehicleSweeplinesRightBackwheel(0, u) = i Then

                        ' A zero flag skips only this combination's right back wheel line, and the
                        ' other combinations in the pass are still drawn.
                        If VehicleSweeplinesRightBackwheel(4, u) = 0 Then GoTo NextRightBackwheel
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesRightBackwheel(2, u)
                        LineVertices(j).Y = VehicleSweeplinesRightBackwheel(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = BackRightwheelColour
                    .Level = BackRightwheelLayer
                    If BackRightwheelLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(BackRightwheelLinetype))
                    End If
                    If BackRightwheelLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = BackRightwheelLineWeight
                    End If
                    .GraphicGroup = myGraphicGroup
                    objDoc.AddElement(lineElement)
                End With
NextRightBackwheel:
            Next i

            ' Value reaches the Maximum of 8 as the last pass, the left back wheel path, starts.
            ToolStripProgressBar1.Value = 8
            For i = 0 To UBound(vehicleCombination)


                j = -1
                ReDim LineVertices(0)
                For u = 1 To UBound(VehicleSweeplinesLeftBackwheel, 2) 'go through all the lines

                    If VehicleSweeplinesLeftBackwheel(0, u) = i Then

                        ' Zero-flagged combinations get no left back wheel line, and their
                        ' gathered vertices are dropped.
                        If VehicleSweeplinesLeftBackwheel(4, u) = 0 Then GoTo NextLeftBackwheel
                        j = j + 1 'add array index
                        ReDim Preserve LineVertices(j)
                        LineVertices(j).X = VehicleSweeplinesLeftBackwheel(2, u)
                        LineVertices(j).Y = VehicleSweeplinesLeftBackwheel(3, u)
                        LineVertices(j).Z = 0
                    End If
                Next u
                lineElement = CADApp.CreateLineElement1(Nothing, LineVertices)
                With lineElement
                    .Color = BackLeftwheelColour
                    .Level = BackLeftwheelLayer
                    If BackLeftwheelLinetype = "ByLevel" Then
                        .LineStyle = CADApp.ByLevelLineStyle
                    Else
                        .LineStyle = CADApp.ActiveDesignFile.LineStyles(Trim(BackLeftwheelLinetype))
                    End If
                    If BackLeftwheelLineWeight = "ByLevel" Then
                        .LineWeight = CADApp.ByLevelLineWeight
                    Else
                        .LineWeight = BackLeftwheelLineWeight
                    End If
                    .GraphicGroup = myGraphicGroup
                    ' The element goes into objDoc directly, and nothing in this method redraws or
                    ' saves the design afterwards.
                    objDoc.AddElement(lineElement)
                End With
NextLeftBackwheel:
            Next i

        Catch ex As Exception
            ' The error is shown as a warning owned by this form, and the method then returns
            ' normally, so callers see no exception.
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Class
