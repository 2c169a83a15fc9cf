<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window as the program builds it, with the default vehicle file beside the program.
''' </summary>
Public Class FrmVehiclesTests

    ''' <summary>
    ''' The default file gives seven vehicles with the truck current, and the type combo and picture
    ''' follow that row; the title carries only the file name.
    ''' </summary>
    <Fact>
    Public Sub StartsWithTheVehiclesOfTheDefaultFile()
        Using form = Start()
            Dim list = Control(Of ListBox)(form, "ListBox1")
            Assert.Equal(7, list.Items.Count)
            Assert.Equal("Truck 12.0 m", list.Text)
            Assert.Equal("Vehicle Turning Simulation - Datafile: DefaultVehicleData.xml", form.Text)
            Assert.Equal("Truck", Control(Of ComboBox)(form, "VehicleTypeComboBox").Text)
            Assert.IsType(Of Bitmap)(Control(Of PictureBox)(form, "Image1").Image)
        End Using
    End Sub

    <Fact>
    Public Sub AThreeUnitCombinationChosenFirstShowsItsThreeRowsWithTheirColumns()
        Using form = Choose(Start(), "Tractor, semitrailer and centre-axle trailer 21.6 m")
            Assert.Equal("Tractor, semitrailer and centre-axle trailer", Control(Of ComboBox)(form, "VehicleTypeComboBox").Text)
            Dim box = Function(name As String) Control(Of TextBox)(form, name)
            Assert.True(box("txt_MaxSegAngle").Visible)
            ' Each name maps to its text, or to "hidden" when the box is not visible, so a hidden
            ' box shows up as that word in the mismatch and not as a wrong value.
            Assert.Equal({"1.4", "3.6", "0", "1.6", "7", "1.6", "1.5", "5.5", "2.5", "2.1"},
                         {"txt_Front", "txt_Wheelbase", "txtHitch", "txt_Front2", "txt_Wheelbase2", "txtHitch2", "txt_Front3", "txt_Wheelbase3", "txt_Back3", "txt_WheelWidth_3"}.
                         Select(Function(n) If(box(n).Visible, box(n).Text, "hidden")))
            ' The third unit of this combination has no hitch and there is no fourth row, so those
            ' boxes stay hidden even when it is the first vehicle chosen.
            Assert.False(box("txtHitch3").Visible)
            Assert.False(box("txt_Front4").Visible)
            Assert.Equal("Total Length: 21.6 meter", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ASingleUnitShowsOnlyItsOwnRow()
        ' A two-unit vehicle is chosen before the bus, so this checks that its second-unit, hitch
        ' and segment-angle boxes are hidden again while the back overhang box returns.
        Using form = Choose(Choose(Start(), "Tractor and semitrailer 16.5 m"), "Bus 12.0 m")
            Assert.Equal("Bus", Control(Of ComboBox)(form, "VehicleTypeComboBox").Text)
            Assert.Equal("2.7", form.txt_Front.Text)
            Assert.Equal("2.55", form.txt_VeichleWidth.Text)
            Assert.True(form.txt_Back.Visible)
            Assert.False(form.txtHitch.Visible)
            Assert.False(form.txt_Front2.Visible)
            Assert.False(form.txt_MaxSegAngle.Visible)
            ' The length prints without trailing zeros: 12.0 is shown as "12".
            Assert.Equal("Total Length: 12 meter", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ATwoUnitVehicleKeepsItsSecondUnitsWidthsWhenItsTypeChangesToAnotherTwoUnitType()
        Using form = Choose(Start(), "Tractor and semitrailer 16.5 m")
            Assert.Equal({"2.05", "2.55"}, {form.txt_WheelWidth_2.Text, form.txt_VeichleWidth_2.Text})
            ' Type 4 is another two-unit type; DoEvents lets the queued UI work from the change
            ' run before the widths are read again.
            form.VehicleTypeComboBox.SelectedValue = 4
            Application.DoEvents()
            Assert.Equal({"2.05", "2.55"}, {form.txt_WheelWidth_2.Text, form.txt_VeichleWidth_2.Text})
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        ' There is no Using block because Exit itself is expected to dispose the window; DoEvents
        ' lets the close be processed before IsDisposed is checked.
        Dim form = Start()
        form.ButtonExit.PerformClick()
        Application.DoEvents()
        Assert.True(form.IsDisposed)
    End Sub

End Class
