' Backs the vehicle editor's menus, toolbar buttons and user-image tab, and locates a path element
' in MicroStation. The vehicle rows live in the typed dataset DsXmlVehicle, reached through
' DtVehicleDataBindingSource, and are persisted as XML at the path held in mXmlFilePath, which New
' File and Save As replace and also store in My.Settings. Edits must be ended with EndEdit before
' HasChanges, WriteXml or AcceptChanges see them. myElementLocator receives MicroStation's locate
' events and hands the accepted element to its caller object through ProcessSelection.
Imports System.IO 'for Directory and Path functions
Imports System.Math
Imports MicroStationDGN

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
    'define an XML File path variable
#End Region

    Private Delegate Sub ILocateAcceptedElementDelegate(ByVal ElementId As Long, ByVal myElement As MicroStationDGN.Element)
    Private Delegate Sub OnDesignFileOpenedDelegate()

#Region "DataSet Manipulation Functions"

    ''' <summary>
    ''' Appends a copy of currentRow to dt. Every column except VehicleID is copied by index, so
    ''' VehicleID keeps whatever value NewRow gave it. InsertAt with the index Rows.Count places the
    ''' copy after all existing rows, and it stays in the Added state until AcceptChanges.
    ''' </summary>
    Private Sub duplicateDataRow(ByRef dt As DataTable, ByRef currentRow As DataRowView)
        Dim newRow As DataRow = dt.NewRow()
        For x As Integer = 0 To currentRow.Row.Table.Columns.Count - 1
            If currentRow.Row.Table.Columns(x).ColumnName <> "VehicleID" Then
                newRow(x) = currentRow.Row(x)
            End If
        Next
        dt.Rows.InsertAt(newRow, dt.Rows.Count)
    End Sub

#End Region

#Region "Toolstrip Button Handlers"

    Private Sub ToolStripButton_CopyVehicle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_CopyVehicle.Click
        'check to see if any entries in the List of vehicles
        'first check if list 1 has items at all
        If ListBox1.Items.Count < 1 Then
            ' An empty list means there is no current vehicle to copy, so nothing is done.
            Exit Sub
        End If

        'code to copy the current vehicle in the dataset to a new vehicle
        Dim drv As DataRowView = Me.DtVehicleDataBindingSource.Current

        If IsNothing(drv) Then Exit Sub

        ' The copy is added to the table directly rather than through the binding source, so the
        ' current position does not move to it.
        duplicateDataRow(Me.DsXmlVehicle.dtVehicleData, drv)

    End Sub

    Private Sub AddNewVehicleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddNewVehicleToolStripMenuItem.Click, BindingNavigatorAddNewItem.Click
        ' AddNew starts a pending row that only becomes a real table row when the edit is ended,
        ' for example by EndEdit in the save handlers.
        Me.DtVehicleDataBindingSource.AddNew()
        ' The new vehicle, last in the list until it is ended, becomes the current one to edit.
        Me.DtVehicleDataBindingSource.Position = Me.DtVehicleDataBindingSource.Count - 1
    End Sub

    ''' <summary>
    ''' Does the same as the toolbar copy button: it needs a listed vehicle and a current row, then
    ''' appends a copy without VehicleID.
    ''' </summary>
    Private Sub CopyCurrentVehicleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyCurrentVehicleToolStripMenuItem.Click
        'check to see if any entries in the List of vehicles
        'first check if list 1 has items at all
        If Me.ListBox1.Items.Count < 1 Then
            Exit Sub
        End If

        'code to copy the current vehicle in the dataset to a new vehicle
        Dim drv As DataRowView = Me.DtVehicleDataBindingSource.Current

        If IsNothing(drv) Then Exit Sub

        duplicateDataRow(Me.DsXmlVehicle.dtVehicleData, drv)
    End Sub


    Private Sub DeleteCurrentVehicleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteCurrentVehicleToolStripMenuItem.Click
        ' With no current row there is no name to show, so the handler returns before reading
        ' VehicleName.
        If IsNothing(Me.DtVehicleDataBindingSource.Current) Then Exit Sub
        Dim _vehiclename As String = Me.DtVehicleDataBindingSource.Current("VehicleName").ToString()
        ' Button2 is Cancel, so pressing Enter at the prompt keeps the vehicle.
        Dim response As DialogResult = MessageBox.Show("Are you sure you want to delete the current vehicle:" & vbLf + _vehiclename, "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.OK Then
            Me.DtVehicleDataBindingSource.RemoveCurrent()
        Else
            Exit Sub
        End If

    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        ' This handler reads the current row's VehicleName without first checking that a current
        ' row exists.
        Dim _vehiclename As String = Me.DtVehicleDataBindingSource.Current("VehicleName").ToString()
        Dim response As DialogResult = MessageBox.Show("Are you sure you want to delete the current vehicle:" & vbLf + _vehiclename, "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.OK Then
            Me.DtVehicleDataBindingSource.RemoveCurrent()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' One handler serves the hitch, front, wheelbase and back boxes of all four segments and asks
    ''' sumSegments to recompute for the selected vehicle type.
    ''' </summary>
    Private Sub SumSegmentsTextboxesHasChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHitch4.TextChanged, txt_Front4.TextChanged, txt_Wheelbase4.TextChanged, txt_Back4.TextChanged, txt_Back3.TextChanged, txt_Wheelbase3.TextChanged, txt_Front3.TextChanged, txtHitch3.TextChanged, txt_Wheelbase2.TextChanged, txt_Back2.TextChanged, txt_Front2.TextChanged, txtHitch2.TextChanged, txtHitch.TextChanged, txt_Back.TextChanged, txt_Wheelbase.TextChanged, txt_Front.TextChanged

        'need to find out which txtbox triggered the event and pass to function sumSegments
        'assign the sender to a textbox control
        Dim t As TextBox = CType(sender, TextBox)

        ' A box that has just been emptied causes no recomputation, so the previous result stays
        ' until a value is typed.
        If t.Text = "" Then
            Exit Sub
        End If

        sumSegments(VehicleTypeComboBox.SelectedValue)

    End Sub

    Private Sub MenuStrip1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuStrip1.MouseEnter
        ' Moving the focus to the menu strip takes it away from any text box being edited before a
        ' menu or navigator button is clicked.
        MenuStrip1.Focus()
    End Sub

    Private Sub DtVehicleDataBindingNavigator_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtVehicleDataBindingNavigator.MouseEnter
        MenuStrip1.Focus()
    End Sub

#End Region


#Region "Create File and Save File Context Menu Item Handlers"
    'Create a context menu item handler for create file
    Private Sub create_file()
        ' Errors from the dialog, the folder creation or the XML calls are caught and shown as a
        ' warning rather than ending the program.
        Try

            Dim fileSaveXmlFileDialog As New SaveFileDialog()
            Dim appDataPath As String

            fileSaveXmlFileDialog.Title = "Create New Vehicle Data File"
            fileSaveXmlFileDialog.Filter = "XML files (*.xml)|*.xml|All files|*.*"

            ' The dialog opens in Documents\MSTurn\VehicleLibraries, and the folder is made first
            ' if it is missing.
            appDataPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "MSTurn", "VehicleLibraries")

            If Not Directory.Exists(appDataPath) Then
                Directory.CreateDirectory(appDataPath)
            End If

            fileSaveXmlFileDialog.InitialDirectory = appDataPath

            ' The dialog result is not read; the empty-FileName test below is what detects a
            ' cancelled dialog.
            fileSaveXmlFileDialog.ShowDialog()

            If fileSaveXmlFileDialog.FileName <> "" Then
                Dim response As DialogResult

                ' Ending the pending edit first makes an unfinished row count in HasChanges.
                Me.DtVehicleDataBindingSource.EndEdit()

                If Me.DsXmlVehicle.HasChanges Then
                    response = MessageBox.Show("You have unsaved changes of Vehicle Data! Would you like to save them?", "Save changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If response = DialogResult.Yes Then
                        ' if user closes opened vehicle file without saving
                        'save last changes to the current open vehicle file
                        Me.DtVehicleDataBindingSource.EndEdit()

                        ' Unsaved changes go to the file that was open before, not to the new one.
                        Me.DsXmlVehicle.WriteXml(mXmlFilePath)
                    End If

                End If

                ' The dataset is then emptied and written, so the new file holds no vehicles, and
                ' it is read back so the form shows that empty file.
                Dim SaveToFile As String = fileSaveXmlFileDialog.FileName

                'clear the dataset which is really the .xml file
                Me.DsXmlVehicle.Clear()

                'save the dataset to an xml file
                Me.DsXmlVehicle.WriteXml(SaveToFile)
                Me.DtVehicleDataBindingSource.Sort = "VehicleName ASC"
                'Re-read the saved xml file into the dataset
                Me.DsXmlVehicle.Clear()
                Me.DsXmlVehicle.ReadXml(SaveToFile)
                ' reassign data file path to new file

                mXmlFilePath = SaveToFile

                Me.ToolStripStatusLabel1.Text = mXmlFilePath

                'save file path to application settings
                My.Settings.VehicleDataFile = mXmlFilePath

                ' For example, a path ending in VehicleLibraries\Trucks.xml gives the title
                ' "Vehicle Turning Simulation - Datafile: Trucks.xml".
                Me.Text = "Vehicle Turning Simulation - Datafile: " & System.IO.Path.GetFileName(mXmlFilePath).ToString

                ' The rows just read in count as added, so AcceptChanges marks them unchanged and
                ' HasChanges starts false for the new file.
                Me.DsXmlVehicle.AcceptChanges()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try


    End Sub

#End Region


    Private Sub NewFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewFileToolStripMenuItem.Click
        Me.create_file()
    End Sub

    Private Sub SaveVehiclesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveVehiclesToolStripMenuItem1.Click, DtVehicleDataBindingNavigatorSaveItem.Click
        ' Saves to the file that is currently open, with no dialog.
        Try
            'write changes to the file
            ' ValidateChildren commits the value still being typed (Mono's Validate does nothing).
            Me.ValidateChildren()
            ' EndEdit commits the current row so the pending row or value is included in WriteXml.
            Me.DtVehicleDataBindingSource.EndEdit()

            'Save the dataset to an xml file
            Me.DsXmlVehicle.WriteXml(mXmlFilePath)


            ' After writing, AcceptChanges clears the change flags, so the unsaved-changes prompt
            ' in New File and Save As is not shown for these edits.
            Me.DsXmlVehicle.AcceptChanges()
            sumSegments(VehicleTypeComboBox.SelectedValue)


        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike New File, the dataset is not cleared before writing, so the new file receives a copy
    ''' of every current vehicle and then becomes the open file.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        Try

            Dim fileSaveXmlFileDialog As New SaveFileDialog()
            Dim appDataPath As String

            fileSaveXmlFileDialog.OverwritePrompt = True
            fileSaveXmlFileDialog.Title = "Save Vehicle Data File as"
            fileSaveXmlFileDialog.Filter = "XML files (*.xml)|*.xml|All files|*.*"
            fileSaveXmlFileDialog.InitialDirectory = My.Application.Info.DirectoryPath

            appDataPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "MSTurn", "VehicleLibraries")

            If Not Directory.Exists(appDataPath) Then
                Directory.CreateDirectory(appDataPath)
            End If

            ' This replaces the application folder set above, so the dialog opens in the vehicle
            ' library folder.
            fileSaveXmlFileDialog.InitialDirectory = appDataPath


            fileSaveXmlFileDialog.ShowDialog()

            If fileSaveXmlFileDialog.FileName <> "" Then
                Dim response As DialogResult

                Me.DtVehicleDataBindingSource.EndEdit()

                If Me.DsXmlVehicle.HasChanges Then
                    response = MessageBox.Show("You have unsaved changes of Vehicle Data! Would you like to save them?", "Save changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                    If response = DialogResult.Yes Then
                        ' if user closes opened vehicle file without saving
                        'save last changes to the current open vehicle file
                        Me.DtVehicleDataBindingSource.EndEdit()

                        Me.DsXmlVehicle.WriteXml(mXmlFilePath)
                    End If

                End If

                Dim saveToFile As String = fileSaveXmlFileDialog.FileName

                'save the dataset to an xml file
                Me.DsXmlVehicle.WriteXml(saveToFile)
                Me.DtVehicleDataBindingSource.Sort = "VehicleName ASC"
                'Re-read the saved xml file into the dataset
                Me.DsXmlVehicle.Clear()
                Me.DsXmlVehicle.ReadXml(saveToFile)
                ' reassign data file path to new file

                mXmlFilePath = saveToFile

                Me.ToolStripStatusLabel1.Text = mXmlFilePath

                'save file path to application settings
                My.Settings.VehicleDataFile = mXmlFilePath

                Me.Text = "Vehicle Turning Simulation - Datafile: " & System.IO.Path.GetFileName(mXmlFilePath).ToString

                ' Marks the rows read back as unchanged, like New File does.
                Me.DsXmlVehicle.AcceptChanges()

            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click
    End Sub
#Region "Chk_onlyFirstandLast Event Handler"

    Private Sub chk_PlotVehicle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_PlotVehicle.CheckedChanged
        ' The first-and-last-only option can only be chosen while vehicle plotting is on.
        Me.chk_onlyFirstandLast.Enabled = Me.chk_PlotVehicle.Checked
        Return
    End Sub

#End Region

#Region "Compute Path Angle"

    ''' <summary>
    ''' Returns the direction, in radians from 0 up to but not including 2π, of the line from (x2,
    ''' y2) to (x1, y1). The quadrant is chosen from the signs of dx and dy, because Atan alone only
    ''' gives results between -π/2 and π/2.
    ''' </summary>
    Private Function PathAngleByTwoPoints(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double) As Double

        Dim dx As Double
        Dim dy As Double

        dx = x1 - x2
        dy = y1 - y2

        PathAngleByTwoPoints = 0

        ' Select Case takes the first matching case, so an exact zero dx goes to the vertical case
        ' and never reaches Case Is <= 0.
        Select Case dx

            Case Is > 0
                'This covers angles between -90 and +90
                If dy >= 0 Then
                    PathAngleByTwoPoints = Atan(dy / dx)
                    'This covers angles between zero and +90
                Else
                    ' With dx = 1 and dy = -1, Atan gives -π/4, and adding 2π gives 7π/4 (315
                    ' degrees), which keeps the result non-negative.
                    PathAngleByTwoPoints = Atan(dy / dx) + 2 * Math.PI
                End If

            Case 0
                'this covers vertical case
                If dy >= 0 Then
                    'covers angle = 90 degrees
                    PathAngleByTwoPoints = Pi / 2
                Else
                    'covers angle = -90degrees
                    PathAngleByTwoPoints = 3 * Pi / 2
                End If

            ' With (x1, y1) = (0, 0) and (x2, y2) = (1, 1), dx = dy = -1, so Atan(1) + π = 5π/4
            ' (225 degrees), the direction pointing down and to the left.
            Case Is <= 0
                'convers angles between +90 and +270(-90)
                PathAngleByTwoPoints = Atan(dy / dx) + Math.PI

        End Select
    End Function

#End Region

#Region "User Images Tab Event Handlers"

    Private Sub btnImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImage.Click
        Try
            ' The dialog starts in the same library folder used by the vehicle data files, and
            ' that folder is created if it is missing.
            With Me.OpenFileDialog1
                .AddExtension = True
                .CheckPathExists = True
                .ValidateNames = True
                .ShowHelp = True
                .DefaultExt = "bmp"
                .Title = "Open Image file"
                .FileName = ""
                .Filter = "Image files (*.jpg, *.jpeg, *.jpe, *.bmp, *.png) | *.jpg; *.jpeg; *.jpe; *.bmp; *.png |All files(*.*)|*.*"
                Dim pathString As String = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "MSTurn", "VehicleLibraries")

                If Not System.IO.Directory.Exists(pathString) Then
                    System.IO.Directory.CreateDirectory(pathString)
                End If

                .InitialDirectory = pathString

                'display the dialog and evaluate only when selection is correct
                If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                    Dim fStream As New System.IO.FileStream(.FileName, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    Dim binReader As New System.IO.BinaryReader(fStream)
                    Dim bytes() As Byte

                    ' The whole file is read at once. The length is converted to Integer, so a
                    ' file too large for that throws, and the exception is caught below.
                    bytes = binReader.ReadBytes(CType(fStream.Length, Integer))
                    ' Closing the BinaryReader also closes the FileStream under it.
                    binReader.Close()

                    Dim memStream As New System.IO.MemoryStream(bytes)
                    ' The picture is kept as Base64 text in RichTextBox1, and its TextChanged
                    ' handler decodes it into pbUserImage. The box never has the focus, so it is not
                    ' validated: the text is written into the vehicle's UserImage column here.
                    Me.RichTextBox1.Text = Convert.ToBase64String(memStream.ToArray())
                    Me.RichTextBox1.DataBindings("Text").WriteValue()
                    memStream.Close()

                End If

            End With

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Decodes the Base64 text in RichTextBox1 into the picture box. It runs both when the user
    ''' picks an image and when the bound vehicle row changes, so the picture follows the current
    ''' vehicle.
    ''' </summary>
    Private Sub RichTextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RichTextBox1.TextChanged
        Try

            ' A wait cursor is shown while a large image is decoded, and both the normal path and
            ' the error path set it back to the default.
            Me.Cursor = Cursors.WaitCursor

            If Me.RichTextBox1.Text <> "" Then

                ' Text that is not valid Base64 throws FormatException here, which the Catch shows
                ' as a warning.
                Dim bytes() As Byte = Convert.FromBase64String(Me.RichTextBox1.Text)

                ' The stream is left open because an Image made by Image.FromStream needs its
                ' stream for as long as the image is used.
                Dim memStream As New System.IO.MemoryStream(bytes)

                If bytes.Length > 0 Then
                    Me.pbUserImage.Image = Image.FromStream(memStream)
                Else
                    Me.pbUserImage.Image = Nothing
                End If

            Else
                Me.pbUserImage.Image = Nothing

            End If

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Button2, Cancel, is the default, so pressing Enter does not remove the image.
        Dim response As DialogResult = MessageBox.Show("Delete User Image", "Confirm Delete", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.OK Then

            Dim memStream As New System.IO.MemoryStream

            ' Encoding an empty stream gives text that holds no image bytes, and
            ' RichTextBox1_TextChanged sets no image whether that text is empty or decodes to zero
            ' bytes. WriteValue then stores it in the vehicle's UserImage column.
            Me.RichTextBox1.Text = Convert.ToBase64String(memStream.ToArray())
            Me.RichTextBox1.DataBindings("Text").WriteValue()

        Else
            Exit Sub
        End If
    End Sub

#End Region

    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ' Opens the compiled help file by its relative name at topic id 1.
        Help.ShowHelp(Me, "MSTurn 2.chm", HelpNavigator.TopicId, Str(1))
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Uses the form's default instance, so repeated clicks show the same About form.
        frmAbout.StartPosition = FormStartPosition.CenterScreen
        frmAbout.Show()
    End Sub


End Class

    ''' <summary>
    ''' Receives MicroStation's locate command events for choosing a vehicle path. LocateFilter lets
    ''' only chainable elements through and highlights them, Accept passes the chosen element to the
    ''' caller, and a failed locate or a reset clears the highlight.
    ''' </summary>
    Public Class myElementLocator
        Implements ILocateCommandEvents

        ' local Variables
        Public m_oCaller As Object
        ''' <summary>
        ''' Holds the element most recently let through by LocateFilter or accepted; Start and
        ''' LocateFailed set it back to Nothing.
        ''' </summary>
        Public MySelectedElement As Element
        Private myLC As LocateCriteria

        ' PROPERTY To Set the Caller
        Default Public Property caller(ByVal oCaller As Object) As Object

            Set(ByVal value As Object)
                ' The property's parameter is never used; the assigned value alone becomes the
                ' caller that Accept reports to.
                m_oCaller = value
            End Set

            Get
                Return m_oCaller
            End Get

        End Property

        '=====================================================================
        '                   L O C A T E   E V E N T S
        '=====================================================================

        Private Sub LocateFailed() Implements ILocateCommandEvents.LocateFailed
            ' A failed locate removes the highlight that LocateFilter put on a candidate element,
            ' then repeats the prompt so the user can try again.
            If Not MySelectedElement Is Nothing Then
                CADApp.ActiveModelReference.UnselectAllElements()
                MySelectedElement = Nothing

            End If
            CADApp.ShowCommand("Vehicle Turning")
            CADApp.ShowPrompt("Select Vehicle Path")
        End Sub

        ''' <summary>
        ''' A reset ends path selection: the selection is cleared and MicroStation goes back to its
        ''' default command.
        ''' </summary>
        Private Sub LocateReset() Implements ILocateCommandEvents.LocateReset
            CADApp.ActiveModelReference.UnselectAllElements()
            CADApp.CommandState.StartDefaultCommand()
        End Sub

        ''' <summary>
        ''' Runs when the locate command starts. AccuSnap and AccuDraw hints are turned off so that
        ''' clicks pick elements instead of snapping to them.
        ''' </summary>
        Private Sub Start() Implements ILocateCommandEvents.Start
            MySelectedElement = Nothing
            CADApp.CommandState.DisableAccuSnap()
            If CADApp.CommandState.AccuDrawHints.IsEnabled Then CADApp.CommandState.AccuDrawHints.Deactivate()
        End Sub

        Public Sub Cleanup() Implements ILocateCommandEvents.Cleanup
            'nothing to do
        End Sub

        Public Sub Dynamics(ByRef Point As Point3d, ByVal View As View, ByVal DrawMode As MsdDrawingMode) Implements ILocateCommandEvents.Dynamics
            'nothing to DO
        End Sub

        ''' <summary>
        ''' Clears the highlight and restarts the default command before handing the element on, so
        ''' ProcessSelection runs after the locate command is over.
        ''' </summary>
        Public Sub Accept(ByVal Element As _Element, ByRef Point As Point3d, ByVal View As View) Implements ILocateCommandEvents.Accept
            CADApp.ActiveModelReference.UnselectAllElements()
            CADApp.CommandState.StartDefaultCommand()

            ' The caller is typed Object, so ProcessSelection is found by late binding at run
            ' time, and a caller without that method throws here.
            MySelectedElement = CType(Element, Element)

            'process selected element
            m_oCaller.ProcessSelection(MySelectedElement)

        End Sub

        ''' <summary>
        ''' Accepted starts as False, so any element that is not chainable is rejected.
        ''' </summary>
        Public Sub LocateFilter(ByVal Element As _Element, ByRef Point As Point3d, ByRef Accepted As Boolean) Implements ILocateCommandEvents.LocateFilter

            Accepted = False


            'Only accept chainable elements
            If Element.IsChainableElement Then

                MySelectedElement = CType(Element, Element)
                Accepted = True

                ' The candidate is selected so it shows highlighted while the user is asked to
                ' accept or reject it.
                CADApp.ActiveModelReference.SelectElement(Element, True)
                CADApp.ShowCommand("Vehicle Turning")
                CADApp.ShowPrompt("<Accept/Reject>")

            End If

        End Sub

    End Class
