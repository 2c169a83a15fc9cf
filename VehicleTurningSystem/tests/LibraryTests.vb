''' <summary>
''' The vehicle library jobs of the main window: files, add/copy/delete, the user image, About.
''' Saving and opening set the setting VehicleDataFile; each test puts it back.
''' </summary>
Public Class LibraryTests
    Implements IDisposable

    ''' <summary>
    ''' Kept before any test runs and restored in Dispose, since New, Save As and Open each point
    ''' the setting at a file in the temporary folder.
    ''' </summary>
    Private ReadOnly dataFile As String = Global.VehicleTurningSystem.My.MySettings.Default.VehicleDataFile
    ''' <summary>
    ''' A new GUID gives each test its own folder, so files that tests write with the same names
    ''' never meet.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "VehicleTurningSystem.Tests", Guid.NewGuid().ToString())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Global.VehicleTurningSystem.My.MySettings.Default.VehicleDataFile = dataFile
    End Sub

    Private Function TempFile(ByVal name As String) As String
        Return IO.Path.Combine(folder, name)
    End Function

    ''' <summary>
    ''' Reads a written file back through the typed dataset and not the form, so the asserts see
    ''' what reached the disk; only the vehicle table is returned.
    ''' </summary>
    Private Shared Function Saved(ByVal file As String) As DataTable
        Dim data As New DsXmlVehicle()
        data.ReadXml(file)
        Return data.dtVehicleData
    End Function

    Private Shared Function Names(ByVal file As String) As Object()
        Return Saved(file).Rows.Cast(Of DataRow)().Select(Function(r) r("VehicleName")).ToArray()
    End Function

    <Fact>
    Public Sub NewFileThenSaveAndSaveAsWriteFilesThatReadBackWithTheSameVehicles()
        Using form = Start()
            ' The answer is set before the click that opens the dialog; New asks for its file
            ' first, so the later Save writes to new.xml without asking again.
            AnswerNextFileDialog(TempFile("new.xml"))
            form.NewFileToolStripMenuItem.PerformClick()
            Assert.Equal(0, form.ListBox1.Items.Count)
            form.BindingNavigatorAddNewItem.PerformClick()
            ' Still in the name box when Save is clicked.
            form.VehicleNameTextBox.Focus()
            ' Focus stays in the name box, so the name reaches the file only if Save commits the
            ' edit of the focused control.
            form.VehicleNameTextBox.Text = "Yard truck"
            form.DtVehicleDataBindingNavigatorSaveItem.PerformClick()
            Assert.Equal({"Yard truck"}, Names(TempFile("new.xml")))

            AnswerNextFileDialog(TempFile("as.xml"))
            form.SaveAsToolStripMenuItem.PerformClick()
            Assert.Equal({"Yard truck"}, Names(TempFile("as.xml")))
            Assert.Equal("Vehicle Turning Simulation - Datafile: as.xml", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OpenReadsAnotherFileAndShowsItsVehicles()
        ' The library holds just ID, name and type; type 7 shows as "Car" once the file is open.
        IO.File.WriteAllText(TempFile("other.xml"), "<DsXmlVehicle><dtVehicleData><VehicleID>1</VehicleID><VehicleName>Van</VehicleName><VehicleType>7</VehicleType></dtVehicleData>" &
                             "<dtVehicleData><VehicleID>2</VehicleID><VehicleName>Coach</VehicleName><VehicleType>6</VehicleType></dtVehicleData></DsXmlVehicle>")
        Using form = Start()
            AnswerNextFileDialog(TempFile("other.xml"))
            form.OpenVehicleDataFileToolStripMenuItem.PerformClick()
            Assert.Equal({"Van", "Coach"}, form.ListBox1.Items.Cast(Of DataRowView)().Select(Function(r) r("VehicleName")))
            Assert.Equal("Car", form.VehicleTypeComboBox.Text)
            Assert.Equal("Vehicle Turning Simulation - Datafile: other.xml", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AValueStillBeingTypedIsSavedAndAnEmptiedBoxCanBeLeftAndTheWindowClosed()
        Using form = Start()
            AnswerNextFileDialog(TempFile("typed.xml"))
            form.NewFileToolStripMenuItem.PerformClick()
            form.BindingNavigatorAddNewItem.PerformClick()
            ' The type is set and DoEvents runs first, so the single-unit boxes are shown before
            ' anything is typed into them.
            form.VehicleTypeComboBox.SelectedValue = 7
            Application.DoEvents()
            TypeInto(form.txt_VeichleWidth, "1.7")
            form.DtVehicleDataBindingNavigatorSaveItem.PerformClick()
            Assert.Equal("1.7", Saved(TempFile("typed.xml")).Rows(0)("VehicleWidth_0").ToString())
            TypeInto(form.VehicleNameTextBox, "Small car")
            form.SaveVehiclesToolStripMenuItem1.PerformClick()
            Assert.Equal({"Small car"}, Names(TempFile("typed.xml")))

            ' An emptied box is saved as DBNull, not as an empty string, and focus can still leave
            ' it, as the Focused check confirms.
            TypeInto(form.txt_VeichleWidth, "")
            form.txt_Front.Focus()
            Assert.True(form.txt_Front.Focused)
            form.SaveVehiclesToolStripMenuItem1.PerformClick()
            Assert.Equal(DBNull.Value, Saved(TempFile("typed.xml")).Rows(0)("VehicleWidth_0"))

            ' Focus is still in an emptied box, and Exit must close the window anyway.
            TypeInto(form.txt_Front, "")
            form.ButtonExit.PerformClick()
            Application.DoEvents()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub OpeningAFileThatIsNotAVehicleLibraryKeepsTheLoadedOne()
        ' The file is not XML at all; after the dialogs are answered, the seven default vehicles
        ' and the title are still in place.
        IO.File.WriteAllText(TempFile("not.xml"), "not xml")
        Using form = Start()
            AnswerNextFileDialog(TempFile("not.xml"), DialogResult.OK)
            form.OpenVehicleDataFileToolStripMenuItem.PerformClick()
            Assert.Equal(7, form.ListBox1.Items.Count)
            Assert.Equal("Vehicle Turning Simulation - Datafile: DefaultVehicleData.xml", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CopyAddAndDeleteChangeTheListAndTheCopyGetsItsOwnID()
        Using form = Choose(Start(), "Bus 12.0 m")
            Dim names = Function() form.ListBox1.Items.Cast(Of DataRowView)().Select(Function(r) r("VehicleName").ToString()).ToArray()
            Dim busID = form.DtVehicleDataBindingSource.Current("VehicleID")
            ' The copy is added after the seven defaults (row index 7) and must get a VehicleID of
            ' its own, not the bus's.
            form.ToolStripButton_CopyVehicle.PerformClick()
            Assert.Equal("Bus 12.0 m", names().Last())
            Assert.NotEqual(busID, form.DsXmlVehicle.dtVehicleData.Rows(7)("VehicleID"))

            ' Add makes a ninth row with an empty name; Delete, confirmed with OK, removes that
            ' current row, so both buses remain.
            form.BindingNavigatorAddNewItem.PerformClick()
            Assert.Equal(9, names().Length)
            Assert.Equal("", form.VehicleNameTextBox.Text)
            ' The new vehicle, still without a name, is the one deleted.
            AnswerNextDialog(DialogResult.OK)
            form.BindingNavigatorDeleteItem.PerformClick()
            Assert.Equal({"Bus 12.0 m", "Bus 12.0 m"}, names().Where(Function(n) n.StartsWith("Bus")))
            Assert.Equal(8, names().Length)
            ' The same from the menu.
            form.BindingNavigatorAddNewItem.PerformClick()
            AnswerNextDialog(DialogResult.OK)
            form.DeleteCurrentVehicleToolStripMenuItem.PerformClick()
            Assert.Equal(8, names().Length)
        End Using
    End Sub

    <Fact>
    Public Sub AnImageLoadedIntoAVehicleIsShownSavedWithItAndDeleted()
        ' A copy of the default library is used, so saving the image never touches the file beside
        ' the program.
        IO.File.Copy(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(FrmVehicles).Assembly.Location), "DefaultVehicleData.xml"), TempFile("images.xml"))
        Using picture As New Bitmap(4, 3)
            picture.Save(TempFile("a.png"), Imaging.ImageFormat.Png)
        End Using
        Using form = Start()
            AnswerNextFileDialog(TempFile("images.xml"))
            form.OpenVehicleDataFileToolStripMenuItem.PerformClick()
            form.TabControl1.SelectedTab = form.TabPage2
            AnswerNextFileDialog(TempFile("a.png"))
            form.btnImage.PerformClick()
            Assert.Equal(New Size(4, 3), form.pbUserImage.Image.Size)
            form.DtVehicleDataBindingNavigatorSaveItem.PerformClick()
            ' The stored UserImage is the Base64 of the PNG file's exact bytes, so the file is
            ' kept as loaded and not encoded again.
            Assert.Equal(Convert.ToBase64String(IO.File.ReadAllBytes(TempFile("a.png"))), Saved(TempFile("images.xml")).Rows(0)("UserImage"))

            ' The picture follows the current row: it is empty on the next vehicle and back on the
            ' previous one.
            form.BindingNavigatorMoveNextItem.PerformClick()
            Assert.Null(form.pbUserImage.Image)
            form.BindingNavigatorMovePreviousItem.PerformClick()
            Assert.NotNull(form.pbUserImage.Image)

            AnswerNextDialog(DialogResult.OK)
            form.btnDelete.PerformClick()
            Assert.Null(form.pbUserImage.Image)
            form.DtVehicleDataBindingNavigatorSaveItem.PerformClick()
            ' After a confirmed delete the saved column holds an empty string, not DBNull.
            Assert.Equal("", Saved(TempFile("images.xml")).Rows(0)("UserImage"))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramAndOKClosesIt()
        Using form = Start()
            form.AboutToolStripMenuItem.PerformClick()
            ' The click has returned and the dialog is open, so About is shown without blocking;
            ' Single also checks that only one is open.
            Dim about = Application.OpenForms.OfType(Of frmAbout)().Single()
            Assert.Equal("About VehicleTurningSystem", about.Text)
            about.ButtonOK.PerformClick()
            Assert.Empty(Application.OpenForms.OfType(Of frmAbout)())
        End Using
    End Sub

End Class
