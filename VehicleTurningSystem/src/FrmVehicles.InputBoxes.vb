Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the dimension fields that belong to the selected vehicle configuration and binds
    ''' each one to that configuration's columns on DtVehicleDataBindingSource. It is safe to call
    ''' repeatedly, because it hides everything first and clears each binding before re-adding it.
    ''' Boxes that a case does not rebind keep their earlier bindings even while hidden. Any
    ''' exception is reported in a warning dialog rather than passed to the caller.
    ''' </summary>
    Private Sub SetInputBoxes()
        ' The whole body runs inside this Try, including the reset block. A failure while hiding
        ' controls therefore also ends in the warning dialog instead of reaching the caller. The
        ' only effects this method leaves behind are control visibility, the enabled state of the
        ' steering combo, and the Text bindings it replaces.
        Try

            ' The last-axle steering combo starts disabled on every call. Only type 2, and type 5
            ' through the check in the 4, 5, 8 case, turn it back on. Every other type, and no
            ' selection, leave it disabled.
            ComboBoxLastAxleSteeringType.Enabled = False

            ' Every optional label and box is hidden here first, and no case below ever hides
            ' anything. Switching from a larger configuration to a smaller one relies on this
            ' reset. Any control a case turns on must also be listed in this block, or it stays
            ' visible after the user picks a type that does not use it.
            Label8.Visible = False
            ' The method only shows or hides txt_MaxSegAngle and never binds it, so its content is
            ' set elsewhere. Once hidden here, it stays hidden for types 1, 6 and 7 and for any
            ' value that matches no case.
            txt_MaxSegAngle.Visible = False
            ' Every case below makes Label_Width, Label_Wheel and Label_Vehicle visible. After a
            ' valid selection they stay hidden only when SelectedValue matches no case.
            Label_Width.Visible = False
            Label_Wheel.Visible = False
            Label_Vehicle.Visible = False

            ' The number of these captions a case shows follows its row count: one for types 1, 6
            ' and 7; two for 2, 3, 4, 5 and 8; three for 9, 11, 12 and 13; four for type 10.
            Label_Width1.Visible = False
            Label_Width2.Visible = False
            Label_Width3.Visible = False
            Label_Width4.Visible = False

            ' The suffix on a wheel-width box does not equal the column index it reads.
            ' txt_WheelWidth_2 reads Width_1. txt_WheelWidth_3 reads Width_3 in types 9, 10 and 12
            ' but Width_2 in 11 and 13. txt_WheelWidth_4 reads Width_5.
            txt_WheelWidth.Visible = False
            txt_WheelWidth_2.Visible = False
            txt_WheelWidth_3.Visible = False
            txt_WheelWidth_4.Visible = False

            ' In every case that binds them, the vehicle-width boxes read VehicleWidth_0,
            ' VehicleWidth_1, VehicleWidth_3 and VehicleWidth_5, row by row. So in types 11 and 13
            ' the third row's vehicle width still comes from VehicleWidth_3, even though its wheel
            ' width comes from Width_2.
            txt_VeichleWidth.Visible = False
            txt_VeichleWidth_2.Visible = False
            txt_VeichleWidth_3.Visible = False
            txt_VeichleWidth_4.Visible = False

            ' Every case shows this first front, wheelbase and back group and binds it to Front_0,
            ' Wheelbase_0 and Back_0. Only its visibility depends on the selection; its columns
            ' never change.
            Label_F.Visible = False
            Label_WB.Visible = False
            Label_B.Visible = False
            txt_Front.Visible = False
            txt_Wheelbase.Visible = False
            txt_Back.Visible = False

            ' The number of hitch boxes shown depends on the type: none for 1, 6 and 7; one for 2,
            ' 4, 5 and 8; two for 3, 11, 12 and 13; three for 9; four for 10. Type 12 shows
            ' txtHitch2 without setting Label_H2, so that caption stays hidden from this reset.
            Label_H.Visible = False
            Label_H2.Visible = False
            Label_H3.Visible = False
            Label_H4.Visible = False
            ' Hitch boxes and their columns: txtHitch reads Hitch_0 wherever it is bound.
            ' txtHitch2 reads Hitch_2 in type 3 and Hitch_1 in 9, 10, 11, 12 and 13. txtHitch3
            ' reads Wheelbase_2. txtHitch4 reads Wheelbase_4.
            txtHitch.Visible = False
            txtHitch2.Visible = False
            txtHitch3.Visible = False
            txtHitch4.Visible = False
            ' The second front, wheelbase and back group reads the _1 columns in types 2, 4, 5, 8,
            ' 9, 10, 11, 12 and 13. Only type 3 binds it to the _2 columns.
            Label_F2.Visible = False
            Label_WB2.Visible = False
            Label_B2.Visible = False
            txt_Front2.Visible = False
            txt_Wheelbase2.Visible = False
            txt_Back2.Visible = False
            ' The third group is shown by types 9, 10, 11, 12 and 13. It reads the _3 columns in
            ' 9, 10 and 12 and the _2 columns in 11 and 13.
            Label_F3.Visible = False
            Label_WB3.Visible = False
            Label_B3.Visible = False
            txt_Front3.Visible = False
            txt_Wheelbase3.Visible = False
            txt_Back3.Visible = False

            ' The fourth group is bound and shown only by type 10. It reads Front_5, Wheelbase_5
            ' and Back_5, so no box in this method reads Front_4 or Back_4.
            Label_F4.Visible = False
            Label_WB4.Visible = False
            Label_B4.Visible = False
            txt_Front4.Visible = False
            txt_Wheelbase4.Visible = False
            txt_Back4.Visible = False


            ' With no selection, the method stops after the reset. All optional fields stay hidden
            ' and every box keeps whatever binding an earlier selection gave it.
            If VehicleTypeComboBox.SelectedIndex = -1 Then
                ' Exit Sub leaves the Try normally, so the Catch does not run and no dialog
                ' appears. The steering combo stays disabled, as the first statement set it.
                Exit Sub
            End If

            ' The cases test SelectedValue, the combo's value member, and not its list position,
            ' so reordering the combo items does not change which fields appear. A Nothing value
            ' converts to 0, which matches no case. A value that is not numeric throws
            ' FormatException, which is caught below and shown in the dialog.
            Dim VehicleTypeSelected As Integer = Convert.ToInt32(VehicleTypeComboBox.SelectedValue)

            ' A value not listed in any case, including 0 from an empty SelectedValue, falls
            ' through with all optional fields hidden and no bindings changed.
            Select Case VehicleTypeSelected

                ' Types 1, 6 and 7 have a single unit. They show one row of widths and one front,
                ' wheelbase and back group, all on the _0 columns. They show no hitch, no further
                ' rows and no max segment angle box.
                Case 1, 6, 7
                    ' Cases 1, 6 and 7 never touch ComboBoxLastAxleSteeringType, so it stays
                    ' disabled. Example: after switching from type 10 to type 6, the second
                    ' through fourth rows are hidden by the reset but remain bound to the columns
                    ' that type 10 gave them.
                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True
                    Label_Width1.Visible = True
                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True

                    ' Each caption must be shown together with its box, because the reset hid
                    ' both. Leaving out a Label_ line in a case leaves a visible box with no
                    ' caption.
                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    ' Clear must come before Add: a control can hold only one binding for its Text
                    ' property, so adding a second one without clearing throws ArgumentException.
                    ' After the first call, every box here already has a binding from the previous
                    ' selection.
                    txt_Front.DataBindings.Clear()
                    ' The fourth argument turns formatting on, so the column value is converted to
                    ' and from the box's text through the column's type, not read as a raw string.
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    ' DataBindings.Clear removes every binding on the control, not only the one on
                    ' Text. A binding added to another property of one of these boxes would be
                    ' dropped on the next call.
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    ' All boxes are bound to the same DtVehicleDataBindingSource, so they show
                    ' columns of its one current row. Moving its Position refreshes every bound
                    ' box together, whichever type is selected.
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))


                    ' The order in which boxes are rebound within a case has no effect on the
                    ' result. Each binding is independent and refers only to its own control and
                    ' column.
                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    ' This Binding constructor leaves the update mode at its default,
                    ' OnValidation. An edit in the box is written to the column when the box
                    ' validates as focus leaves it, not on each keystroke.
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))


                ' Types 4, 5 and 8 have two units. The first row uses the _0 columns and the
                ' second row of widths plus front, wheelbase and back uses the _1 columns. The
                ' hitch box between them uses Hitch_0.
                Case 4, 5, 8

                    ' Within this group only type 5 enables the steering combo. Types 4 and 8 keep
                    ' it disabled, as it was already set by the reset.
                    If VehicleTypeSelected = 8 Or VehicleTypeSelected = 4 Then
                        ' VB's Or evaluates both comparisons even when the first is True. That is
                        ' harmless here because both are plain integer tests. Trace: 4 makes the
                        ' first test False and the second True, so the combo stays disabled. 8
                        ' makes the first test True, with the same result.
                        ComboBoxLastAxleSteeringType.Enabled = False
                    Else
                        ' Only type 5 reaches this line, because the Case clause admits just 4, 5
                        ' and 8. Trace: a SelectedValue of "5" converts to 5, matches Case 4, 5,
                        ' 8, fails both tests, and enables the combo.
                        ComboBoxLastAxleSteeringType.Enabled = True
                    End If
                    ' Label8 is the caption for txt_MaxSegAngle. The pair is shown for every
                    ' configuration with more than one unit and hidden for 1, 6 and 7.
                    Label8.Visible = True
                    ' Visibility changes made during one call appear together when the form next
                    ' repaints. The order of these assignments within a case therefore does not
                    ' matter.
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    ' Label_Width2 and Label_Width1 are both shown, and Label_Width3 and
                    ' Label_Width4 stay hidden from the reset. So types 4, 5 and 8 show exactly
                    ' two width rows.
                    Label_Width2.Visible = True
                    Label_Width1.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True

                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    ' txtHitch appears between the first and second front, wheelbase and back
                    ' groups, with Label_H as its caption set a few lines below.
                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    ' The same six first-row bindings are repeated in all nine Case blocks.
                    ' Renaming one of these columns means editing every block, or the blocks left
                    ' unchanged will fail when they add the binding.
                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))


                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    ' For types 4, 5 and 8 only one hitch is bound, Hitch_0. txtHitch2 through
                    ' txtHitch4 are neither shown nor rebound, so they keep any binding from an
                    ' earlier selection.
                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    ' Every case with two or more rows binds the second width row to Width_1 and
                    ' VehicleWidth_1, type 3 included.
                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    ' Here the second width row and the second front, wheelbase and back group
                    ' share the index _1. In these types, all of a row's values come from one set
                    ' of columns.
                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))


                ' Type 3 shows the same two rows as 4, 5 and 8 plus the second hitch box. Its
                ' second-row widths read the _1 columns, while its second-row front, wheelbase and
                ' back and the second hitch read the _2 columns.
                Case 3

                    ' Type 3 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled from the reset, unlike type 2.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width2.Visible = True
                    Label_Width1.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True

                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    ' Type 3 is the only two-row type that shows a second hitch box and its
                    ' Label_H2 caption.
                    txtHitch2.Visible = True
                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True
                    Label_H2.Visible = True

                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))


                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    ' Example for type 3: the second row reads Width_1 and VehicleWidth_1 but
                    ' Front_2, Wheelbase_2 and Back_2. Front_1, Wheelbase_1, Back_1 and Hitch_1
                    ' are read by no box while type 3 is selected.
                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_2", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_2", True))

                    ' Hitch_2 is bound only in this case. Every other type that shows txtHitch2
                    ' binds it to Hitch_1.
                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_2", True))


                ' Type 2 enables the steering combo directly and shows the same two-row set of
                ' fields as 4, 5 and 8.
                Case 2
                    ' Apart from the If inside Case 4, 5, 8, this is the only line that enables
                    ' the combo. No condition applies, so every type-2 selection ends with it
                    ' enabled.
                    ComboBoxLastAxleSteeringType.Enabled = True
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width2.Visible = True
                    Label_Width1.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True

                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    ' Type 2 binds exactly the same columns as types 4, 5 and 8. These four types
                    ' therefore differ only in whether the steering combo is enabled.
                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))


                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))


                ' Type 9 adds a third row: widths, hitch, and front, wheelbase and back. The first
                ' two rows are bound the same way as in types 10, 11 and 13.
                Case 9
                    ' Type 9 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width1.Visible = True
                    Label_Width2.Visible = True
                    Label_Width3.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True
                    txt_WheelWidth_3.Visible = True
                    txt_VeichleWidth_3.Visible = True

                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    txtHitch2.Visible = True
                    Label_H2.Visible = True

                    ' txtHitch3 and Label_H3 are made visible only in types 9 and 10.
                    txtHitch3.Visible = True
                    Label_H3.Visible = True
                    Label_B3.Visible = True
                    txt_Back3.Visible = True
                    txt_Front3.Visible = True
                    Label_F3.Visible = True
                    txt_Wheelbase3.Visible = True
                    Label_WB3.Visible = True

                    ' The first-row bindings repeat in every case, so each case can be read and
                    ' changed on its own without depending on what an earlier selection left
                    ' bound.
                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))

                    ' txtHitch is rebound here, before the width rows. As in the other cases, its
                    ' position in the sequence has no effect.
                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))

                    ' txtHitch2 reads Hitch_1 here. Hitch_2 is therefore read by no box while type
                    ' 9 is selected.
                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_1", True))

                    ' txtHitch3 reads Wheelbase_2. In type 9 no other box reads that column,
                    ' because the third group below uses Wheelbase_3.
                    txtHitch3.DataBindings.Clear()
                    txtHitch3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))

                    ' Type 9's third row reads the _3 columns throughout: Width_3, VehicleWidth_3,
                    ' Front_3, Wheelbase_3 and Back_3. No box in this case reads Width_2, Front_2
                    ' or Back_2.
                    txt_WheelWidth_3.DataBindings.Clear()
                    txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_3", True))
                    txt_VeichleWidth_3.DataBindings.Clear()
                    txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_3", True))
                    txt_Front3.DataBindings.Clear()
                    txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_3", True))
                    txt_Wheelbase3.DataBindings.Clear()
                    txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_3", True))
                    txt_Back3.DataBindings.Clear()
                    txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_3", True))

                ' Type 10 is the largest layout. It shows all four rows of widths, all four hitch
                ' boxes, and all four front, wheelbase and back groups. It is the only case that
                ' makes the fourth-row controls visible.
                Case 10

                    ' Type 10 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled from the reset.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width1.Visible = True
                    Label_Width2.Visible = True
                    Label_Width3.Visible = True
                    Label_Width4.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True
                    txt_WheelWidth_3.Visible = True
                    txt_VeichleWidth_3.Visible = True
                    txt_WheelWidth_4.Visible = True
                    txt_VeichleWidth_4.Visible = True
                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    txtHitch2.Visible = True
                    Label_H2.Visible = True

                    txtHitch3.Visible = True
                    Label_H3.Visible = True
                    Label_B3.Visible = True
                    txt_Back3.Visible = True
                    txt_Front3.Visible = True
                    Label_F3.Visible = True
                    txt_Wheelbase3.Visible = True
                    Label_WB3.Visible = True

                    ' These eight fourth-row controls are set visible only here. Any other
                    ' selection leaves them hidden by the reset.
                    txtHitch4.Visible = True
                    Label_H4.Visible = True
                    Label_B4.Visible = True
                    txt_Back4.Visible = True
                    txt_Front4.Visible = True
                    Label_F4.Visible = True
                    txt_Wheelbase4.Visible = True
                    Label_WB4.Visible = True

                    ' The first three rows are bound exactly as in type 9. Only the fourth-row
                    ' boxes that follow differ.
                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))

                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_1", True))

                    txtHitch3.DataBindings.Clear()
                    txtHitch3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))

                    txt_WheelWidth_3.DataBindings.Clear()
                    txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_3", True))
                    txt_VeichleWidth_3.DataBindings.Clear()
                    txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_3", True))
                    txt_Front3.DataBindings.Clear()
                    txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_3", True))
                    txt_Wheelbase3.DataBindings.Clear()
                    txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_3", True))
                    txt_Back3.DataBindings.Clear()
                    txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_3", True))

                    ' The fourth-row bindings below are used only by this case. No other type
                    ' makes these boxes visible.
                    txtHitch4.DataBindings.Clear()
                    ' txtHitch4 reads Wheelbase_4, while the fourth group reads the _5 columns.
                    ' While type 10 is selected, no box reads Hitch_2, Width_4 or VehicleWidth_4.
                    txtHitch4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_4", True))

                    txt_VeichleWidth_4.DataBindings.Clear()
                    ' Across type 10's four rows, the vehicle widths read VehicleWidth_0,
                    ' VehicleWidth_1, VehicleWidth_3 and VehicleWidth_5 in that order. The wheel
                    ' widths follow the same indices: Width_0, Width_1, Width_3 and Width_5.
                    txt_VeichleWidth_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_5", True))

                    txt_WheelWidth_4.DataBindings.Clear()
                    txt_WheelWidth_4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_5", True))

                    txt_Front4.DataBindings.Clear()
                    txt_Front4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_5", True))

                    txt_Wheelbase4.DataBindings.Clear()
                    txt_Wheelbase4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_5", True))

                    txt_Back4.DataBindings.Clear()
                    txt_Back4.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_5", True))

                ' Type 11 shows three rows of widths and three front, wheelbase and back groups,
                ' but only the first two hitch captions and boxes.
                Case 11

                    ' Type 11 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width1.Visible = True
                    Label_Width2.Visible = True
                    Label_Width3.Visible = True


                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True
                    txt_WheelWidth_3.Visible = True
                    txt_VeichleWidth_3.Visible = True
                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True
                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    ' The second hitch box and its caption are shown. txtHitch3 and Label_H3 stay
                    ' hidden from the reset, although txtHitch3 is rebound below.
                    txtHitch2.Visible = True
                    Label_H2.Visible = True

                    Label_B3.Visible = True
                    txt_Back3.Visible = True
                    txt_Front3.Visible = True
                    Label_F3.Visible = True
                    txt_Wheelbase3.Visible = True
                    Label_WB3.Visible = True

                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))

                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_1", True))

                    txtHitch3.DataBindings.Clear()
                    ' txtHitch3 is bound here while it stays hidden. It reads the same Wheelbase_2
                    ' column as txt_Wheelbase3 further down, so both boxes edit one field of the
                    ' current row.
                    txtHitch3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))

                    ' The third row here reads the _2 columns for wheel width, front, wheelbase
                    ' and back, and VehicleWidth_3 for vehicle width. This differs from types 9
                    ' and 10, which use _3 throughout.
                    txt_WheelWidth_3.DataBindings.Clear()
                    txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_2", True))
                    txt_VeichleWidth_3.DataBindings.Clear()
                    txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_3", True))
                    txt_Front3.DataBindings.Clear()
                    txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_2", True))
                    txt_Wheelbase3.DataBindings.Clear()
                    ' This box and the hidden txtHitch3 are both bound to Wheelbase_2 in this
                    ' case.
                    txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))
                    txt_Back3.DataBindings.Clear()
                    txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_2", True))

                ' Type 12 shows three rows of widths and three front, wheelbase and back groups.
                ' Its third-row front, wheelbase and back read the _3 columns.
                Case 12

                    ' Type 12 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width1.Visible = True
                    Label_Width2.Visible = True
                    Label_Width3.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True
                    txt_WheelWidth_3.Visible = True
                    txt_VeichleWidth_3.Visible = True
                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True
                    ' txtHitch2 is visible in type 12, but Label_H2 is never set here, so it stays
                    ' hidden from the reset.
                    txtHitch2.Visible = True

                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    ' These repeat the Visible settings a few lines above. Setting a property to
                    ' True twice has no extra effect.
                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    ' The third-group captions and boxes are shown, while txtHitch3 and Label_H3
                    ' stay hidden. So type 12 shows three groups with only two hitch boxes.
                    Label_B3.Visible = True
                    txt_Back3.Visible = True
                    txt_Front3.Visible = True
                    Label_F3.Visible = True
                    txt_Wheelbase3.Visible = True
                    Label_WB3.Visible = True

                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))
                    ' txtHitch2 reads Hitch_1. txtHitch3 is neither shown nor rebound in type 12,
                    ' so it keeps whatever binding an earlier type gave it.
                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_1", True))

                    ' Type 12's third group reads Front_3, Wheelbase_3 and Back_3, the same
                    ' columns as types 9 and 10.
                    txt_Front3.DataBindings.Clear()
                    txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_3", True))
                    txt_Wheelbase3.DataBindings.Clear()
                    txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_3", True))
                    txt_Back3.DataBindings.Clear()
                    txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_3", True))
                    ' Here the third width row is bound after the third group, the reverse of
                    ' types 9 and 10. The order makes no difference to the final bindings.
                    txt_WheelWidth_3.DataBindings.Clear()
                    txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_3", True))
                    txt_VeichleWidth_3.DataBindings.Clear()
                    txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_3", True))

                ' Type 13 shows the same fields as type 11 and binds them the same way. It also
                ' shows the Label_H2 caption.
                Case 13

                    ' Type 13 never sets ComboBoxLastAxleSteeringType.Enabled, so the combo stays
                    ' disabled.
                    Label8.Visible = True
                    txt_MaxSegAngle.Visible = True

                    Label_Width.Visible = True
                    Label_Wheel.Visible = True
                    Label_Vehicle.Visible = True

                    Label_Width1.Visible = True
                    Label_Width2.Visible = True
                    Label_Width3.Visible = True

                    txt_WheelWidth.Visible = True
                    txt_VeichleWidth.Visible = True
                    txt_WheelWidth_2.Visible = True
                    txt_VeichleWidth_2.Visible = True
                    txt_WheelWidth_3.Visible = True
                    txt_VeichleWidth_3.Visible = True
                    txt_Front.Visible = True
                    txt_Wheelbase.Visible = True
                    txt_Back.Visible = True

                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True
                    txtHitch2.Visible = True

                    Label_B3.Visible = True
                    txt_Back3.Visible = True
                    txt_Front3.Visible = True
                    Label_F3.Visible = True
                    txt_Wheelbase3.Visible = True
                    Label_WB3.Visible = True

                    Label_F.Visible = True
                    Label_WB.Visible = True
                    Label_B.Visible = True

                    ' These repeat Visible settings made earlier in this case and change nothing.
                    txtHitch.Visible = True
                    txt_Front2.Visible = True
                    txt_Wheelbase2.Visible = True
                    txt_Back2.Visible = True

                    Label_H.Visible = True
                    ' Type 11 also sets Label_H2 in its hitch block. Types 11 and 13 therefore end
                    ' with the same set of visible controls.
                    Label_H2.Visible = True
                    Label_F2.Visible = True
                    Label_WB2.Visible = True
                    Label_B2.Visible = True

                    txt_Front.DataBindings.Clear()
                    txt_Front.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_0", True))
                    txt_Wheelbase.DataBindings.Clear()
                    txt_Wheelbase.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_0", True))
                    txt_Back.DataBindings.Clear()
                    txt_Back.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_0", True))

                    txtHitch.DataBindings.Clear()
                    txtHitch.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_0", True))

                    txt_WheelWidth.DataBindings.Clear()
                    txt_WheelWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_0", True))
                    txt_VeichleWidth.DataBindings.Clear()
                    txt_VeichleWidth.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_0", True))

                    txt_WheelWidth_2.DataBindings.Clear()
                    txt_WheelWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_1", True))
                    txt_VeichleWidth_2.DataBindings.Clear()
                    txt_VeichleWidth_2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_1", True))

                    txt_Front2.DataBindings.Clear()
                    txt_Front2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_1", True))
                    txt_Wheelbase2.DataBindings.Clear()
                    txt_Wheelbase2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_1", True))
                    txt_Back2.DataBindings.Clear()
                    txt_Back2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_1", True))

                    txtHitch2.DataBindings.Clear()
                    txtHitch2.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Hitch_1", True))

                    txtHitch3.DataBindings.Clear()
                    ' As in type 11, txtHitch3 stays hidden but is bound to Wheelbase_2, the same
                    ' column as txt_Wheelbase3 below.
                    txtHitch3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))

                    ' As in type 11, the third row mixes the _2 columns with VehicleWidth_3.
                    txt_WheelWidth_3.DataBindings.Clear()
                    txt_WheelWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Width_2", True))
                    txt_VeichleWidth_3.DataBindings.Clear()
                    txt_VeichleWidth_3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "VehicleWidth_3", True))
                    txt_Front3.DataBindings.Clear()
                    ' Example: with type 13 selected, txt_Front3 shows the current row's Front_2
                    ' value. With type 9 or 12 selected, the same box shows Front_3.
                    txt_Front3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Front_2", True))
                    txt_Wheelbase3.DataBindings.Clear()
                    txt_Wheelbase3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Wheelbase_2", True))
                    txt_Back3.DataBindings.Clear()
                    txt_Back3.DataBindings.Add(New System.Windows.Forms.Binding("Text", DtVehicleDataBindingSource, "Back_2", True))

            End Select


        Catch ex As Exception

            ' Errors are shown to the user and not rethrown. If a conversion or a binding fails
            ' partway through a case, the method returns with the controls handled so far shown
            ' and bound, and the rest left hidden from the reset above.
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error",
                              MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
