''' <summary>
''' The settings dialog over the CAD stand-in's design file. Each test puts My.Settings back as it
''' found them and saves them (the user.config is shared).
''' </summary>
Public Class SettingsTests
    Implements IDisposable

    Private ReadOnly settings As Global.VehicleTurningSystem.My.MySettings = Global.VehicleTurningSystem.My.MySettings.Default
    ''' <summary>
    ''' Holds each setting's value by name, taken in the constructor before the test changes
    ''' anything.
    ''' </summary>
    Private ReadOnly found As New Dictionary(Of String, Object)

    Public Sub New()
        For Each p As Configuration.SettingsProperty In settings.Properties
            found(p.Name) = settings(p.Name)
        Next
    End Sub

    ''' <summary>
    ''' Puts back every captured value and saves, because the dialog's OK writes the shared
    ''' user.config and later tests would otherwise start from this test's values.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each setting In found
            settings(setting.Key) = setting.Value
        Next
        settings.Save()
    End Sub

    <Fact>
    Public Sub TheMenuShowsTheCurrentSettingsAndCancelKeepsThem()
        ' The design supplies the Dashed style and level MSTurn_Envelope with colour 9. The dialog
        ' lists them, showing colour "-1" as "ByLevel (9)" and Dashed after the numbered line
        ' types.
        OpenDesign("style Dashed" & vbLf & "level MSTurn_Envelope 9" & vbLf)
        settings.TyreTreadColor = 7
        settings.VehicleSweptEnvelopeColor = "-1"
        settings.EnvelopeLineType = "Dashed"
        settings.VehicleAsShape = True
        Dim shown As Object() = Nothing
        ' The handler records what is shown, changes two values and then cancels, so the asserts
        ' after it check that Cancel threw those changes away.
        OnNextDialog(
            Sub(f)
                Dim dialog = CType(f, frmSettings)
                shown = {dialog.TyreTreadColor.SelectedDGNValue, dialog.VehicleSweptEnvelopeColor.SelectedText, dialog.EnvelopeLevel.Text,
                         dialog.EnvelopeLineType.Text, String.Join(",", dialog.EnvelopeLineType.Items.Cast(Of String)()),
                         dialog.EnvelopeLineWeight.Items.Count, dialog.VehicleAsShape.Checked, dialog.TransparencySweep.Text}
                dialog.TyreTreadColor.SelectedDGNValue = 1
                dialog.EnvelopeLevel.Text = "Other"
                dialog.ButtonCancel.PerformClick()
            End Sub)
        Using form = Start()
            form.SettingsToolStripMenuItem.PerformClick()
        End Using
        Assert.Equal({7, "ByLevel (9)", "MSTurn_Envelope", "Dashed", "ByLevel,0,1,2,3,4,5,6,7,Dashed", 33, True, "50"}, shown)
        Assert.Equal(7, settings.TyreTreadColor)
        Assert.Equal("MSTurn_Envelope", settings.EnvelopeLevel)
    End Sub

    <Fact>
    Public Sub AColourLevelAndLineStyleSavedAreWhatTheNextDrawnVehicleCarries()
        Const design As String = "style Dashed" & vbLf & "chain" & vbLf & "line 0,10 50,10" & vbLf & "arc 50,30 20 -90 90" & vbLf & "end" & vbLf
        OpenDesign(design)
        ' The dialog is shown modeless and OK is clicked directly; Reload then reads back the
        ' saved values, so the drawn line proves what was saved and not just what was in memory.
        Using dialog As New frmSettings
            dialog.Show()
            dialog.VehicleBodyOutlineColor.SelectedDGNValue = 7
            dialog.VehicleBodyOutlineLevel.Text = "Body"
            dialog.VehicleBodyOutlineLineType.SelectedItem = "Dashed"
            dialog.VehicleBodyOutlineLineWeight.SelectedItem = "3"
            dialog.ButtonOK.PerformClick()
        End Using
        settings.Reload()
        Dim drawn As String
        Using form = Start()
            drawn = Run(form, design).First(Function(l) l.StartsWith("line "))
        End Using
        ' The run's first line carries the body outline's level, colour, style and weight as
        ' saved.
        Assert.EndsWith(" level=Body color=7 style=Dashed weight=3 group=1", drawn)
    End Sub

End Class
