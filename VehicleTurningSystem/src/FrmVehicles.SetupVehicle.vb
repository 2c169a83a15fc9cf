Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks speed and lock to lock first, then the fields that VType needs, and only rebuilds
    ''' vehicleCombination, myResHistory, Front, PrevFront and PrevBack when every check passes.
    ''' Because the checks form one ElseIf chain, a call shows at most one warning, for the first
    ''' gap in the order written. After a warning no array is resized or overwritten, so
    ''' vehicleCombination stays as the caller left it. A VType outside the listed cases also
    ''' changes nothing; it shows a message only for an empty truck field.
    ''' </summary>
    Private Sub Setup_Vehicle_Before_Sweep(ByVal VType As Integer)
        ' Trim makes an entry of only spaces count as missing. Speed is only validated here and is
        ' never written into any segment.
        If Trim(txt_Speed.Text) = "" Then
            ' Speed is tested first, so when Speed and every other field are empty only this
            ' message appears. The user sees one warning per call and has to fix the fields one at
            ' a time. No array or segment is touched, because the rebuild lives only in the final
            ' Else.
            MessageBox.Show(Me, "Missing value for Speed!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf Not IsNumeric(txt_Speed.Text) Then
            ' This test must stay after the emptiness test. IsNumeric returns False for an empty
            ' string, so moving it first would show "Bad value" for an empty box instead of
            ' "Missing value".
            MessageBox.Show(Me, "Bad value for Speed!", "Bad value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf CDbl(txt_Speed.Text) > 30 Then
            ' CDbl only runs on text that IsNumeric accepted, because an ElseIf chain stops at its
            ' first true branch. The bound is inclusive: 30 passes and 30.1 is refused. Only the
            ' upper bound is tested, so 0 also passes.
            MessageBox.Show(Me, "I refuse to maneuver at this speed! Lower speed to 30 or less", "Bad value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        ElseIf Trim(txt_LockToLock.Text) = "" Then
            ' The two vbLf characters put a blank line between the message and the hint in the
            ' dialog. Lock to lock, like Speed, is read here only to validate it and goes into no
            ' segment.
            MessageBox.Show(Me, "Missing value for Lock to lock!" & vbLf & vbLf & "(A common value is 6-8 seconds)", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Every failure branch ends the method before any array is touched. The speed branches
            ' do this by falling through to the end, and the rest do it with Exit Sub, with the
            ' same effect.
            Exit Sub
        ElseIf Not IsNumeric(txt_LockToLock.Text) OrElse CDbl(txt_LockToLock.Text) <= 0 Then
            ' OrElse short-circuits, so CDbl is never called on text that IsNumeric rejected,
            ' which would throw. The bound is strict: 0 is refused, 0.5 passes, and a negative
            ' entry such as -6 is refused as well.
            MessageBox.Show(Me, "Bad value for Lock to lock! Must be above zero!" & vbLf & vbLf & "(A common value is 6-8 seconds)", "Bad value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ' Types 1, 6 and 7 check the truck's fields one by one in their own case below.
        ElseIf VType <> 1 And VType <> 6 And VType <> 7 And (Trim(txt_Front.Text) = "" Or Trim(txt_Wheelbase.Text) = "" Or Trim(txt_Back.Text) = "" Or Trim(txt_WheelWidth.Text) = "" Or Trim(txt_VeichleWidth.Text) = "" Or Trim(txt_MaxSegAngle.Text) = "") Then
            ' And and Or do not short-circuit, so every Trim in this test runs even when VType is
            ' 1, 6 or 7. For any other type, one empty field among the six shows this single
            ' combined message, which does not say which field is empty.
            MessageBox.Show(Me, "Missing value for the truck (F, WB, B, Wheel Width or Vehicle Width) or for Max Angle between Segments!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Past this point, for every type except 1, 6 and 7, the truck's F, WB, B, both widths
            ' and the max segment angle are known to be non-empty. Types 1, 6 and 7 test those
            ' fields in their own case instead.
            Exit Sub
        Else
            ' Each case tests its own extra fields and resizes the arrays only in its final Else.
            ' A case that shows a message therefore leaves every array and every vdata variable
            ' exactly as it was before the call.
            Select Case VType
                ' Types 1, 6 and 7 build a single truck segment with no hitch value. In every case
                ' index 0 of vehicleCombination holds the truck, and only the truck gets
                ' MaxTurningAngle.
                Case 1, 6, 7
                    ' Every test here uses Trim, so an entry of spaces counts as empty. Nothing in
                    ' this case checks that the text is numeric. Only emptiness decides whether
                    ' the segment is built.
                    If Trim(txt_Front.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front (F)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back.Text) = "" Then
                        ' The order of the tests decides which single message the user sees. For
                        ' example, with B and WB both empty, only the B message appears, because B
                        ' is tested before WB.
                        MessageBox.Show(Me, "Missing value for Front (B)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front (WB)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_MaxTurning.Text) = "" Then
                        ' Types 1, 6 and 7 pass the same checks and build the same single segment.
                        ' The value of VType therefore makes no difference to the data stored by
                        ' this case.
                        MessageBox.Show(Me, "Missing value for Front Turning Angle!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_MaxSegAngle.Text) = "" Then
                        ' For the other types, MaxSegAngle is tested in the combined check
                        ' together with the truck fields. Here it is tested last, after the
                        ' turning angle.
                        MessageBox.Show(Me, "Missing value for Front Max Angle between SegmentsWheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' ReDim without Preserve discards the previous contents. All five arrays
                        ' are resized together so their sizes match one segment: index 0 only in
                        ' vehicleCombination and myResHistory, and a 2 by 1 shape for Front,
                        ' PrevFront and PrevBack.
                        ReDim vehicleCombination(0)
                        ' PlotSweeplines loops i from 0 to UBound(vehicleCombination) for most of
                        ' its sweep sets. The size set here therefore fixes how many combination
                        ' indices it looks up in row 0, and one segment means one pass per set.
                        ReDim myResHistory(0)
                        ReDim Front(1, 0)
                        ReDim PrevFront(1, 0)
                        ReDim PrevBack(1, 0)
                        ' The Text strings are assigned as they stand. This case writes no Hitch
                        ' into vdata1, so vdata1.Hitch keeps whatever value it held before this
                        ' call.
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        ' The lone truck is the only combination that sets the hitch marker flag
                        ' to False.
                        vdata1.ShowHitcPointinGraphic = False
                        ' vdata1 is stored only after all its fields are set, so index 0 receives
                        ' the finished truck values, including the False hitch flag.
                        vehicleCombination(0) = vdata1

                    End If

                ' Types 2, 4, 5 and 8 share one layout, with the truck at index 0 and a trailer at
                ' index 1. They differ only in the sign of F2.
                Case 2, 4, 5, 8
                    ' Both segment #2 widths are tested before the hitch and the F2, WB2 and B2
                    ' lengths. An empty width is therefore reported first, even when those lengths
                    ' are empty too.
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        ' H belongs to the truck. It is the only entry from this group that is
                        ' stored in vdata1. The trailer's own hitch is a constant.
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' With two segments, vehicleCombination and myResHistory use indices 0 to
                        ' 1. Front, PrevFront and PrevBack are 2 by 3, with upper bounds 1 and 2.
                        ReDim vehicleCombination(1)
                        ' With two segments, PlotSweeplines makes two passes, i = 0 and i = 1, for
                        ' each sweep set that loops up to UBound(vehicleCombination).
                        ReDim myResHistory(1)
                        ReDim Front(1, 2)
                        ReDim PrevFront(1, 2)
                        ReDim PrevBack(1, 2)
                        ' Every case with more than one segment writes H into vdata1.Hitch. Only
                        ' types 1, 6 and 7 leave it unwritten.
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(0) = vdata1
                        vdata1.ShowHitcPointinGraphic = True
                        ' The trailer is the last segment, so its hitch is fixed at 0 rather than
                        ' read from a field.
                        vdata2.Hitch = 0
                        ' Only types 4, 5 and 8 flip the sign of F2, so an entry of 1.5 is stored
                        ' as -1.5. Type 2 stores F2 as entered. Multiplying by -1 makes VB convert
                        ' the text to Double before the sign change.
                        If VType = 4 Or VType = 5 Or VType = 8 Then
                            ' Only emptiness was tested for F2. A non-numeric F2 such as "x" makes
                            ' this multiplication throw, and this method has no Try, so the
                            ' exception leaves the method. By then the arrays have been resized
                            ' and index 0 has been stored.
                            vdata2.Front = -1 * txt_Front2.Text
                        Else
                            ' Type 2 assigns the text unchanged, so it keeps whatever sign the
                            ' user typed. For example, -1.5 stays -1.5.
                            vdata2.Front = txt_Front2.Text
                        End If
                        vdata2.Back = txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        ' The trailer takes its widths from the _2 fields, while the truck keeps
                        ' the unnumbered width fields.
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        ' Every segment takes the same maximum angle between segments from
                        ' txt_MaxSegAngle. Trailers get no MaxTurningAngle of their own.
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        ' Both slots of vehicleCombination are now written. myResHistory, Front,
                        ' PrevFront and PrevBack were only resized here. ReDim without Preserve
                        ' leaves their elements at default values.
                        vehicleCombination(1) = vdata2

                    End If


                ' Type 3 places a coupling segment between the truck and the trailer, giving three
                ' segments. H2 is checked last here because it supplies the coupling length.
                Case 3
                    ' Apart from the final H2 test, these tests and their order match case 2. The
                    ' same missing fields therefore give the same messages in both cases.
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        ' In this case H2 is required in addition to the case 2 fields. With only
                        ' H2 empty, this is the message shown and nothing is rebuilt.
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' With three segments, the one-dimensional arrays use indices 0 to 2.
                        ' Front, PrevFront and PrevBack are 2 by 4.
                        ReDim vehicleCombination(2)
                        ' There are three slots: the truck at 0, the coupling at 1 and the trailer
                        ' at 2. A plot of the results therefore passes over i = 0 to 2.
                        ReDim myResHistory(2)
                        ReDim Front(1, 3)
                        ReDim PrevFront(1, 3)
                        ReDim PrevBack(1, 3)
                        ' As in case 2, H is stored only on the truck. The coupling and the
                        ' trailer after it both get the constant 0 as their Hitch.
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.ShowHitcPointinGraphic = True
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(0) = vdata1

                        ' The coupling stores 0 for Hitch, Front and Back. Its Wheelbase comes
                        ' from H2 rather than from a wheelbase field.
                        vdata2.Hitch = 0
                        ' These constants are the only values in the coupling that come from no
                        ' form field. Changing a form entry therefore never alters them.
                        vdata2.Front = 0
                        vdata2.Back = 0
                        vdata2.Wheelbase = txtHitch2.Text
                        ' The coupling and the trailer both reuse the segment #2 widths, since
                        ' there are no separate width fields for the coupling.
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.Coupling
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2


                        ' The trailer closes the chain with hitch 0. F2, B2 and WB2 describe this
                        ' third segment, not the coupling before it.
                        vdata3.Hitch = 0
                        ' F2, B2 and WB2 are stored without any sign change. No value in type 3 is
                        ' negated, unlike types 4, 5, 8, 11, 12 and 13.
                        vdata3.Front = txt_Front2.Text
                        vdata3.Back = txt_Back2.Text
                        vdata3.Wheelbase = txt_Wheelbase2.Text
                        vdata3.Width = txt_WheelWidth_2.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata3.Type = SegmentType.trailer
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        ' After this store, indices 0 to 2 are all written, one for each of the
                        ' three segments, and their order follows the chain from the truck to the
                        ' trailer.
                        vehicleCombination(2) = vdata3
                    End If

                ' Type 9 chains four segments: truck, trailer, coupling and trailer. The segment
                ' #3 widths serve both the coupling and the last trailer.
                Case 9

                    ' Case 9 tests all the width fields first, segment #2 and then segment #3, and
                    ' only then the hitch and length fields. An empty width therefore always masks
                    ' an empty length.
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_3.Text) = "" Then
                        ' The segment #3 widths are required here before any segment #3 length. A
                        ' type 9 entry with only F3 filled is still refused if these widths are
                        ' empty.
                        MessageBox.Show(Me, "Missing value for segemnt #3 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #3 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch3.Text) = "" Then
                        ' H3 is tested before F3, WB3 and B3, although it feeds the coupling at
                        ' index 2, which sits between the two trailers.
                        MessageBox.Show(Me, "Missing value for Hitchpoint3 (H3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front3 (F3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase3 (WB3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back3 (B3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' With four segments, the one-dimensional arrays use indices 0 to 3.
                        ' Front, PrevFront and PrevBack are 2 by 5.
                        ReDim vehicleCombination(3)
                        ' There are four slots: truck, trailer, coupling and trailer at indices 0
                        ' to 3. Loops that run up to UBound(vehicleCombination) now make four
                        ' passes.
                        ReDim myResHistory(3)
                        ReDim Front(1, 4)
                        ReDim PrevFront(1, 4)
                        ReDim PrevBack(1, 4)
                        ' Again only the truck takes H. The hitch of the trailer at index 1 comes
                        ' from H2 further down.
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.ShowHitcPointinGraphic = True
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(0) = vdata1

                        ' Here H2 becomes the first trailer's own hitch, whereas type 3 uses H2 as
                        ' the coupling length.
                        vdata2.Hitch = txtHitch2.Text
                        ' F2, B2 and WB2 go to the first trailer unchanged. Type 9 negates no
                        ' entry.
                        vdata2.Front = txt_Front2.Text
                        vdata2.Back = txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2

                        ' The coupling at index 2 links the first trailer to the second. Its
                        ' constant Hitch, Front and Back are set before its Wheelbase.
                        vdata3.Hitch = 0
                        vdata3.Front = 0
                        vdata3.Back = 0
                        ' As in type 3, the coupling stores 0, 0, 0 for Hitch, Front and Back. Its
                        ' Wheelbase comes from a hitch field, here H3.
                        vdata3.Wheelbase = txtHitch3.Text
                        vdata3.Width = txt_WheelWidth_3.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata3.Type = SegmentType.Coupling
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(2) = vdata3

                        ' The last trailer keeps hitch 0 and takes F3, B3 and WB3.
                        vdata4.Hitch = 0
                        ' F3, B3 and WB3 go only to this last trailer. The coupling before it
                        ' takes none of them.
                        vdata4.Front = txt_Front3.Text
                        vdata4.Back = txt_Back3.Text
                        vdata4.Wheelbase = txt_Wheelbase3.Text
                        vdata4.Width = txt_WheelWidth_3.Text
                        vdata4.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata4.Type = SegmentType.trailer
                        vdata4.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        ' After this store all four slots are written. The order of indices
                        ' follows the chain from the truck to the last trailer.
                        vehicleCombination(3) = vdata4
                    End If
                ' Type 10 chains six segments: truck, trailer, coupling, trailer, coupling and
                ' trailer. After the truck, the segments use width sets #2, #3, #3, #4 and #4 in
                ' that order.
                Case 10
                    ' Case 10 tests the width pairs first, #2 to #4. It then tests H, F2, WB2, B2,
                    ' H2, H3, F3, WB3, B3, F4, WB4, B4 and H4, in that order.
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #3 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #3 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_4.Text) = "" Then
                        ' The segment #4 widths are required only by this case, since only type 10
                        ' has segments at indices 4 and 5.
                        MessageBox.Show(Me, "Missing value for segemnt #4 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_4.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segemnt #4 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint3 (H3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front3 (F3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase3 (WB3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back3 (B3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front4.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front4 (F4)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase4.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase4 (WB4)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back4.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back4 (B4)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch4.Text) = "" Then
                        ' H4 is tested last, although it feeds the second coupling at index 4,
                        ' before the segment #4 trailer at index 5.
                        MessageBox.Show(Me, "Missing value for Hitchpoint4 (H4)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' With six segments, vehicleCombination and myResHistory use indices 0 to
                        ' 5. Front, PrevFront and PrevBack are 2 by 7, 14 elements each.
                        ReDim vehicleCombination(5)
                        ReDim myResHistory(5)
                        ReDim Front(1, 6)
                        ReDim PrevFront(1, 6)
                        ReDim PrevBack(1, 6)
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(0) = vdata1

                        vdata2.Hitch = txtHitch2.Text
                        vdata2.Front = txt_Front2.Text
                        vdata2.Back = txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2

                        ' The first coupling, at index 2, is built as in type 9, with constant
                        ' Hitch, Front and Back and its Wheelbase taken from H3.
                        vdata3.Hitch = 0
                        vdata3.Front = 0
                        vdata3.Back = 0
                        vdata3.Wheelbase = txtHitch3.Text
                        vdata3.Width = txt_WheelWidth_3.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata3.Type = SegmentType.Coupling
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(2) = vdata3

                        vdata4.Hitch = txt_Back3.Text
                        ' F3, B3 and WB3 describe the middle trailer at index 3. In type 10, the
                        ' segment #3 entries therefore belong to a trailer that is followed by
                        ' another coupling.
                        vdata4.Front = txt_Front3.Text
                        vdata4.Back = txt_Back3.Text
                        vdata4.Wheelbase = txt_Wheelbase3.Text
                        vdata4.Width = txt_WheelWidth_3.Text
                        vdata4.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata4.Type = SegmentType.trailer
                        vdata4.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(3) = vdata4

                        ' The second coupling follows the same 0, 0, 0 pattern, with its Wheelbase
                        ' taken from H4.
                        vdata5.Hitch = 0
                        ' Index 4 is the second coupling, between the middle trailer and the last
                        ' one. Its constants repeat those of the coupling at index 2.
                        vdata5.Front = 0
                        vdata5.Back = 0
                        vdata5.Wheelbase = txtHitch4.Text
                        vdata5.Width = txt_WheelWidth_4.Text
                        vdata5.VehicleWidth = txt_VeichleWidth_4.Text
                        vdata5.Type = SegmentType.Coupling
                        vdata5.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(4) = vdata5

                        ' The final trailer closes the chain with hitch 0 and takes the segment #4
                        ' dimensions.
                        vdata6.Hitch = 0
                        ' F4, B4 and WB4 are read only in this case and only for this final
                        ' trailer.
                        vdata6.Front = txt_Front4.Text
                        vdata6.Back = txt_Back4.Text
                        vdata6.Wheelbase = txt_Wheelbase4.Text
                        vdata6.Width = txt_WheelWidth_4.Text
                        vdata6.VehicleWidth = txt_VeichleWidth_4.Text
                        vdata6.Type = SegmentType.trailer
                        vdata6.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        ' After this store, indices 0 to 5 are all written. The chain alternates
                        ' trailers and couplings after the truck.
                        vehicleCombination(5) = vdata6

                    End If
                ' Types 11, 12 and 13 build truck, trailer and trailer with no coupling segment
                ' between them. The third segment reads F3, B3, WB3 and the segment #3 widths.
                Case 11
                    ' Case 11 tests H2 before F3, WB3 and B3, and leaves the segment #3 widths
                    ' until last. This order differs from case 9, which tests widths first.
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front3 (F3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase3 (WB3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back3 (B3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' With three segments, the one-dimensional arrays use indices 0 to 2.
                        ' Front, PrevFront and PrevBack are 2 by 4, the same as type 3.
                        ReDim vehicleCombination(2)
                        ' There are three slots: the truck at 0 and two trailers at 1 and 2, with
                        ' no coupling between them.
                        ReDim myResHistory(2)
                        ReDim Front(1, 3)
                        ReDim PrevFront(1, 3)
                        ReDim PrevBack(1, 3)
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vdata1.ShowHitcPointinGraphic = True
                        ' The truck is stored at index 0 before either trailer is built, so an
                        ' exception in a conversion below leaves index 0 already written.
                        vehicleCombination(0) = vdata1
                        ' In type 11 the first trailer carries H2 as its hitch and shows its hitch
                        ' marker, because a second trailer follows it.
                        vdata2.Hitch = txtHitch2.Text
                        ' Type 11 flips the sign of both F2 and F3. For example, F2 = 2 is stored
                        ' as -2.
                        vdata2.Front = -1 * txt_Front2.Text
                        vdata2.ShowHitcPointinGraphic = True
                        vdata2.Back = txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2
                        ' F3 is also negated, so F3 = 1.2 is stored as -1.2. A non-numeric F3
                        ' makes this multiplication throw after indices 0 and 1 have been stored.
                        vdata3.Front = -1 * txt_Front3.Text
                        vdata3.Back = txt_Back3.Text
                        vdata3.Wheelbase = txt_Wheelbase3.Text
                        vdata3.Width = txt_WheelWidth_3.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata3.Type = SegmentType.trailer
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(2) = vdata3
                    End If
                ' Case 12 runs the same tests in the same order as case 11. It differs only in
                ' which entries are negated.
                Case 12
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front3 (F3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase3 (WB3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back3 (B3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' These are the same sizes as cases 3 and 11: three slots in each
                        ' one-dimensional array, and 2 by 4 for Front, PrevFront and PrevBack.
                        ReDim vehicleCombination(2)
                        ReDim myResHistory(2)
                        ReDim Front(1, 3)
                        ReDim PrevFront(1, 3)
                        ReDim PrevBack(1, 3)
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vdata1.ShowHitcPointinGraphic = True
                        vehicleCombination(0) = vdata1

                        vdata2.Hitch = txtHitch2.Text
                        ' Type 12 keeps F2 as entered and flips only F3.
                        vdata2.Front = txt_Front2.Text
                        vdata2.ShowHitcPointinGraphic = True
                        vdata2.Back = txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2

                        ' With F3 = 2, this stores -2, while in this case F2 = 2 stays 2.
                        vdata3.Front = -1 * txt_Front3.Text
                        vdata3.Back = txt_Back3.Text
                        vdata3.Wheelbase = txt_Wheelbase3.Text
                        vdata3.Width = txt_WheelWidth_3.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata3.Type = SegmentType.trailer
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(2) = vdata3

                    End If
                ' Case 13 also runs case 11's tests in the same order. What changes is which
                ' first-trailer values are negated.
                Case 13
                    If Trim(txt_WheelWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #2 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint (H)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front2 (F2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase2 (WB2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back2 (B2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txtHitch2.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Hitchpoint2 (H2)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Front3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Front3 (F3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Wheelbase3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Wheelbase3 (WB3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_Back3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for Back3 (B3)!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_WheelWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Wheel Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    ElseIf Trim(txt_VeichleWidth_3.Text) = "" Then
                        MessageBox.Show(Me, "Missing value for segment #3 Vehicle Width!", "Missing value", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    Else
                        ' Again there are three slots and 2 by 4 arrays, so type 13 produces the
                        ' same array shapes as types 11 and 12.
                        ReDim vehicleCombination(2)
                        ReDim myResHistory(2)
                        ReDim Front(1, 3)
                        ReDim PrevFront(1, 3)
                        ReDim PrevBack(1, 3)
                        vdata1.Hitch = txtHitch.Text
                        vdata1.Front = txt_Front.Text
                        vdata1.Back = txt_Back.Text
                        vdata1.Wheelbase = txt_Wheelbase.Text
                        vdata1.Width = txt_WheelWidth.Text
                        vdata1.VehicleWidth = txt_VeichleWidth.Text
                        vdata1.Type = SegmentType.Truck
                        vdata1.MaxTurningAngle = txt_MaxTurning.Text
                        vdata1.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vdata1.ShowHitcPointinGraphic = True
                        vehicleCombination(0) = vdata1
                        ' Type 13 negates H2 and B2 instead, while F2 and F3 keep their entered
                        ' signs. For example, H2 = 4 is stored as -4.
                        vdata2.Hitch = -1 * txtHitch2.Text
                        vdata2.Front = txt_Front2.Text
                        vdata2.ShowHitcPointinGraphic = True
                        ' B2 is negated the same way, so B2 = 1.5 becomes -1.5. A non-numeric H2
                        ' or B2 makes its multiplication throw.
                        vdata2.Back = -1 * txt_Back2.Text
                        vdata2.Wheelbase = txt_Wheelbase2.Text
                        vdata2.Width = txt_WheelWidth_2.Text
                        vdata2.VehicleWidth = txt_VeichleWidth_2.Text
                        vdata2.Type = SegmentType.trailer
                        vdata2.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(1) = vdata2
                        ' F3 keeps its sign here. Among types 11, 12 and 13, this is the only one
                        ' that negates no Front value.
                        vdata3.Front = txt_Front3.Text
                        vdata3.Back = txt_Back3.Text
                        vdata3.Wheelbase = txt_Wheelbase3.Text
                        vdata3.Width = txt_WheelWidth_3.Text
                        vdata3.VehicleWidth = txt_VeichleWidth_3.Text
                        vdata3.Type = SegmentType.trailer
                        vdata3.MaxSegmentTurningAngle = txt_MaxSegAngle.Text
                        vehicleCombination(2) = vdata3
                    End If

            End Select

        End If
    End Sub

End Class
