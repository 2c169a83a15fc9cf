Public Class frmSettings

    ' Every control in TableLayoutPanel1 named after a setting shows and edits that setting.
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each c As Control In TableLayoutPanel1.Controls
            If My.Settings.Properties(c.Name) Is Nothing Then Continue For
            If TypeOf c Is DGNColorSelector.DGNColorControl Then
                CType(c, DGNColorSelector.DGNColorControl).SelectedDGNValue = CInt(My.Settings(c.Name))
            ElseIf TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = CBool(My.Settings(c.Name))
            Else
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
            My.Settings(c.Name) = Convert.ChangeType(value, My.Settings.Properties(c.Name).PropertyType)
        Next
        My.Settings.Save()
        Me.Close()
    End Sub

End Class
