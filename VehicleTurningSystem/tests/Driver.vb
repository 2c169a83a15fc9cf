''' <summary>
''' Drives the main window as the program builds it, and the CAD stand-in's design file.
''' </summary>
Friend Module Driver

    Friend Function Control(Of T As Windows.Forms.Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Friend Function Start() As FrmVehicles
        Dim form As New FrmVehicles()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Friend Function Choose(ByVal form As FrmVehicles, ByVal vehicleName As String) As FrmVehicles
        Dim list = Control(Of ListBox)(form, "ListBox1")
        list.SelectedIndex = list.FindStringExact(vehicleName)
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Writes a design file into a temp folder and makes it the CAD stand-in's active file.</summary>
    Friend Function OpenDesign(ByVal text As String) As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "VehicleTurningSystem.Tests", Guid.NewGuid().ToString() & ".design")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, text)
        Environment.SetEnvironmentVariable("CAD_DESIGN_FILE", path)
        Return path
    End Function

    ''' <summary>Runs answer on the next modal dialog (message box or dialog form) that opens, other
    ''' than one just answered, or on every one; disposing the timer given back stops the wait.</summary>
    Friend Function OnNextDialog(ByVal answer As Action(Of Form), Optional ByVal answered As Form = Nothing, Optional ByVal every As Boolean = False) As Timer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.Modal AndAlso f IsNot answered Then
                        If Not every Then timer.Dispose()
                        answer(f)
                        Return
                    End If
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>Answers the next modal dialog (message box or dialog form) that opens.</summary>
    Friend Function AnswerNextDialog(ByVal answer As DialogResult) As Timer
        Return OnNextDialog(Sub(f) f.DialogResult = answer)
    End Function

    ''' <summary>Types text into a box as the keyboard does: the box has the focus and its whole text is
    ''' replaced by what is typed.</summary>
    Friend Sub TypeInto(ByVal box As TextBox, ByVal text As String)
        box.Focus()
        Assert.True(box.Focused)
        box.SelectAll()
        box.SelectedText = text
    End Sub

    ''' <summary>Answers the next file dialog: types the file name and presses its Open or Save button;
    ''' then answers the message box that follows, if one is expected.</summary>
    Friend Sub AnswerNextFileDialog(ByVal fileName As String, Optional ByVal thenAnswer As DialogResult = DialogResult.None)
        OnNextDialog(
            Sub(f)
                For Each c As Control In f.Controls
                    If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = fileName
                Next
                CType(f.AcceptButton, Button).PerformClick()
                If thenAnswer <> DialogResult.None Then OnNextDialog(Sub(m) m.DialogResult = thenAnswer, f)
            End Sub)
    End Sub

    ''' <summary>Picks the path of a new design file, runs the chosen vehicle along it in metres (or the
    ''' path units given) at speed 0 (no lock-to-lock stop) and gives the lines the run added to the file.</summary>
    Friend Function Run(ByVal form As FrmVehicles, ByVal design As String, Optional ByVal units As Integer = 1) As String()
        Dim path = OpenDesign(design)
        form.ComboPathUnits.SelectedIndex = units
        form.txt_Speed.Text = "0"
        form.ButtonPath.PerformClick()
        form.ButtonExecute.PerformClick()
        Application.DoEvents()
        Return IO.File.ReadAllLines(path).Skip(design.Split(CChar(vbLf)).Length - 1).ToArray()
    End Function

End Module
