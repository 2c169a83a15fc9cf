<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The colour control over the CAD stand-in, reading a design file written into a temp folder.
''' </summary>
Public Class DGNColorControlTests

    ''' <summary>
    ''' Level Road uses colour index 3, and only colours 3 and 200 are given explicit RGB values.
    ''' </summary>
    Private Const Design As String =
        "level Road 3" & vbLf &
        "level """" 5" & vbLf &
        "color 3 0 160 0" & vbLf &
        "color 200 10 20 30" & vbLf &
        "line 0,0 10,0 level=Road" & vbLf

    ''' <summary>
    ''' Each call writes a design file under a unique name and points CAD_DESIGN_FILE at it before
    ''' constructing the control. This process-wide variable is why the assembly attribute turns off
    ''' parallel tests.
    ''' </summary>
    Private Shared Function OpenDesign(ByVal text As String) As DGNColorSelector.DGNColorControl
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "DGNColorSelector.Tests", Guid.NewGuid().ToString() & ".design")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
        IO.File.WriteAllText(path, text)
        Environment.SetEnvironmentVariable("CAD_DESIGN_FILE", path)
        Return New DGNColorSelector.DGNColorControl()
    End Function

    ''' <summary>
    ''' The control's first child is taken as its ComboBox, so the tests can read the entries
    ''' directly.
    ''' </summary>
    Private Shared Function Entries(ByVal control As DGNColorSelector.DGNColorControl) As ComboBox.ObjectCollection
        Return CType(control.Controls(0), ComboBox).Items
    End Function

    <Fact>
    Public Sub ListsTheDesignFileColoursWithByLevelFirst()
        Dim control = OpenDesign(Design)
        Assert.Equal("ByLevel (0)", Entries(control)(0).Text)

        control.Add_DGN_Colors("Road")

        Dim items = Entries(control)
        ' ByLevel comes first, so colour index n sits at position n + 1, as 200 does at 201.
        Assert.Equal(256, items.Count)
        ' Once level Road is named, the ByLevel entry shows index 3 with colour 3's RGB and holds
        ' -1 as its index.
        Assert.Equal("ByLevel (3)", items(0).Text)
        Assert.Equal(-1, items(0).DGNColor)
        Assert.Equal(Color.FromArgb(0, 160, 0), items(0).Color)
        Assert.Equal("200", items(201).Text)
        Assert.Equal(Color.FromArgb(10, 20, 30), items(201).Color)
    End Sub

    <Fact>
    Public Sub WithoutADesignFileTheListStaysEmpty()
        ' With the variable cleared, construction finds no design file and the list stays empty.
        Environment.SetEnvironmentVariable("CAD_DESIGN_FILE", Nothing)
        Assert.Equal(0, Entries(New DGNColorSelector.DGNColorControl()).Count)
    End Sub

    <Fact>
    Public Sub GetLevelColorFindsALevelByName()
        Dim control = OpenDesign(Design)
        Assert.Equal(3, control.GetLevelColor("Road"))
        ' Unknown names fall back to 0.
        Assert.Equal(0, control.GetLevelColor("Unknown"))
        Assert.Equal(0, control.GetLevelColor(""))
    End Sub

    <Fact>
    Public Sub SelectsAndReadsBack()
        Dim control = OpenDesign(Design)
        control.Add_DGN_Colors("Road")
        ' With nothing selected, the control reads back empty text, white and index 0.
        Assert.Equal(String.Empty, control.SelectedText)
        Assert.Equal(Color.White, control.SelectedValue)
        Assert.Equal(0, control.SelectedDGNValue)

        control.SelectedDGNValue = 200
        Assert.Equal("200", control.SelectedText)
        Assert.Equal(Color.FromArgb(10, 20, 30), control.SelectedValue)

        control.SelectedDGNValue = -1
        Assert.Equal("ByLevel (3)", control.SelectedText)

        control.SelectedText = "12"
        Assert.Equal(12, control.SelectedDGNValue)

        ' Colour 3's RGB also belongs to the ByLevel entry, and -1 is what is read back.
        control.SelectedValue = Color.FromArgb(0, 160, 0)
        Assert.Equal(-1, control.SelectedDGNValue)
    End Sub

End Class
