''' <summary>
''' Binds each control in TableLayoutPanel1 whose name matches a setting to that setting. Loading
''' copies each value into its control; OK converts each control's value back to the setting's type,
''' saves all settings and closes the form. Colour pickers carry an integer code, check boxes a
''' Boolean and other controls their text, with line-type and line-weight combo boxes filled with
''' their choices first.
''' </summary>
Public Class frmSettings

    ' Every control in TableLayoutPanel1 named after a setting shows and edits that setting.
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Needs a running CAD session: on failure the function returns the Boolean False, which
        ' has no ActiveDesignFile.
        Dim lineStyles = GetMicrostationApplicationObject().ActiveDesignFile.LineStyles
        For Each c As Control In TableLayoutPanel1.Controls
            If My.Settings.Properties(c.Name) Is Nothing Then Continue For
            If TypeOf c Is DGNColorSelector.DGNColorControl Then
                ' ByLevel shows the colour of the level in the same row.
                CType(c, DGNColorSelector.DGNColorControl).Add_DGN_Colors(My.Settings(TableLayoutPanel1.GetControlFromPosition(2, TableLayoutPanel1.GetRow(c)).Name))
                CType(c, DGNColorSelector.DGNColorControl).SelectedDGNValue = CInt(My.Settings(c.Name))
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = CBool(My.Settings(c.Name))
            Else
                ' A line type is ByLevel or a line style of the design file; a line weight ByLevel or 0 to 31.
                If c.Name.EndsWith("LineType") Then
                    For Each style As MicroStationDGN.LineStyle In lineStyles
                        If style.Name <> "ByLevel" Then CType(c, ComboBox).Items.Add(style.Name)
                    Next
                ElseIf c.Name.EndsWith("LineWeight") Then
                    For weight As Integer = 0 To 31
                        CType(c, ComboBox).Items.Add(weight.ToString())
                    Next
                End If
                c.Text = CStr(My.Settings(c.Name))
            End If
        Next
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        For Each c As Control In TableLayoutPanel1.Controls
            If My.Settings.Properties(c.Name) Is Nothing Then Continue For
            Dim value As Object = c.Text
            If TypeOf c Is DGNColorSelector.DGNColorControl Then
                value = CType(c, DGNColorSelector.DGNColorControl).SelectedDGNValue
            ElseIf TypeOf c Is CheckBox Then
                value = CType(c, CheckBox).Checked
            End If
            ' Convert.ChangeType turns the text into the setting's declared type; text that cannot
            ' convert, such as "abc" for an Integer, throws here and Save is never reached.
            My.Settings(c.Name) = Convert.ChangeType(value, My.Settings.Properties(c.Name).PropertyType)
        Next
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
