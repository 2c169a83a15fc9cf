Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Vehicle types 1 to 13 in order: the name listed in VehicleTypeComboBox and the picture in
    ''' My.Resources that Image1 shows for it.
    ''' </summary>
    Private Shared ReadOnly VehicleTypes(,) As String = {
        {"Truck", "Truck"},
        {"Tractor and semitrailer", "Semitrailer"},
        {"Truck and full trailer (dolly)", "TowBarSemi"},
        {"Truck and centre-axle trailer", "TowBar"},
        {"Articulated bus", "ledbuss"},
        {"Bus", "Bus"},
        {"Car", "Car"},
        {"Car and caravan", "CarWithCamper"},
        {"Tractor, semitrailer, dolly and semitrailer", "TrailerTowbarSemi"},
        {"Tractor and three semitrailers with dollies", "TripleTrailer"},
        {"Truck and two centre-axle trailers", "DoubleTowBar"},
        {"Tractor, semitrailer and centre-axle trailer", "TandemTrailer"},
        {"Tractor and two semitrailers (B-double)", "DoubleTrailer"}}

    Private Sub FrmVehicles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim types As New List(Of MyList)
        For t As Integer = 1 To 13
            types.Add(New MyList(VehicleTypes(t - 1, 0), t))
        Next
        SetList(VehicleTypeComboBox, types)
        SetList(ComboBoxLastAxleSteeringType, New List(Of MyList) From {New MyList("Last axle fixed", 1), New MyList("Last axle steered", 2)})
        SetList(ComboVehicleUnits, New List(Of MyList) From {New MyList(), New MyList("m", 1), New MyList("dm", 2), New MyList("cm", 3), New MyList("mm", 4), New MyList("ft", 5), New MyList("in", 6)})

        Try
            OpenDataFile(System.IO.Path.Combine(strPath, My.Settings.VehicleDataFile))
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        ' The units combo is bound to the vehicle; the setting only fills it for a vehicle without units.
        If ComboVehicleUnits.SelectedIndex < 1 Then ComboVehicleUnits.SelectedIndex = My.Settings.ComboVehicleUnitsSelectedIndex
        Initial_WindowHeight = Me.Height
    End Sub

    Private Sub FrmVehicles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.ComboVehicleUnitsSelectedIndex = ComboVehicleUnits.SelectedIndex
    End Sub

    Private Shared Sub SetList(ByVal combo As ComboBox, ByVal items As List(Of MyList))
        combo.DisplayMember = "Name"
        combo.ValueMember = "ItemData"
        combo.DataSource = items
    End Sub

    Private Sub OpenDataFile(ByVal fileName As String)
        ' A file that isn't a vehicle library fails here, before the loaded library is cleared.
        Dim loaded As New DsXmlVehicle()
        loaded.ReadXml(fileName)
        Me.DsXmlVehicle.Clear()
        Me.DsXmlVehicle.Merge(loaded)
        mXmlFilePath = fileName
        Me.Text = "Vehicle Turning Simulation - Datafile: " & System.IO.Path.GetFileName(mXmlFilePath)
        Me.DsXmlVehicle.AcceptChanges()
        ListBox1.SelectedIndex = DtVehicleDataBindingSource.Position
    End Sub

    Private Sub OpenVehicleDataFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OpenVehicleDataFileToolStripMenuItem.Click
        Try
            OpenFileDialog1.Title = "Open Vehicle Data File"
            OpenFileDialog1.Filter = "XML files (*.xml)|*.xml|All files|*.*"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

            Me.DtVehicleDataBindingSource.EndEdit()
            If Me.DsXmlVehicle.HasChanges AndAlso MessageBox.Show("You have unsaved changes of Vehicle Data! Would you like to save them?", "Save changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.DsXmlVehicle.WriteXml(mXmlFilePath)
            End If

            OpenDataFile(OpenFileDialog1.FileName)
            My.Settings.VehicleDataFile = mXmlFilePath
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the fields, total length and picture of the chosen vehicle's type.
    ''' </summary>
    Private Sub ShowVehicle(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtVehicleDataBindingSource.CurrentChanged, VehicleTypeComboBox.SelectedValueChanged
        ' Mono's DataBindings.Clear leaves the removed bindings listening to the move under way, and
        ' they fill the boxes again from their old columns; so the boxes are set once it has ended.
        If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf ShowVehicleFields)) Else ShowVehicleFields()
    End Sub

    Private Sub ShowVehicleFields()
        SetInputBoxes()
        For Each b As Binding In DtVehicleDataBindingSource.CurrencyManager.Bindings
            RemoveHandler b.Parse, AddressOf ParseEmptyAsNull
            AddHandler b.Parse, AddressOf ParseEmptyAsNull
        Next
        sumSegments(VehicleTypeComboBox.SelectedValue)
        Dim vehicleType As Integer = Convert.ToInt32(VehicleTypeComboBox.SelectedValue)
        Image1.Image = If(vehicleType > 0, My.Resources.ResourceManager.GetObject(VehicleTypes(vehicleType - 1, 1)), Nothing)
    End Sub

    ''' <summary>
    ''' An emptied number box stores an empty value, as the framework does; Mono's binding can't
    ''' parse "" into a number and keeps the focus in the box.
    ''' </summary>
    Private Shared Sub ParseEmptyAsNull(ByVal sender As Object, ByVal e As ConvertEventArgs)
        If "".Equals(e.Value) AndAlso e.DesiredType IsNot GetType(String) Then e.Value = DBNull.Value
    End Sub

End Class
