''' <summary>
''' Lists the colours of the design file that CAD_DESIGN_FILE names, ByLevel showing level "Road".
''' </summary>
Public Class ExampleForm

    Public Sub New()
        InitializeComponent()
        Try
            DgnColorControl1.Add_DGN_Colors("Road")
        Catch ex As Exception
            LabelSelection.Text = "No design file: " & ex.Message
        End Try
    End Sub

    Private Sub ButtonRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonRead.Click
        LabelSelection.Text = DgnColorControl1.SelectedText & " = colour index " & DgnColorControl1.SelectedDGNValue & ", " & DgnColorControl1.SelectedValue.ToString()
    End Sub

End Class
