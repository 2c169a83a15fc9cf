''' <summary>
''' Select Path against the CAD stand-in's design file, and the collapse/expand toggle.
''' </summary>
Public Class SelectPathTests

    <Fact>
    Public Sub AChainOfALineAndAnArcIsTakenAsThePathWithItsLength()
        ' 50 of line and an arc of radius 20 over 90°: 50 + 20 × π/2 = 81.4159.
        OpenDesign("chain" & vbLf & "line 0,10 50,10" & vbLf & "arc 50,30 20 -90 90" & vbLf & "end" & vbLf)
        Using form = Start()
            form.ButtonPath.PerformClick()
            ' The length is shown to one decimal, so 81.4159 appears as 81.4.
            Assert.Equal("Vehicle Path Length: 81.4", form.ToolStripStatusLabel1.Text)
            Assert.Equal(1L, form.MySelectedElementID)
        End Using
    End Sub

    <Fact>
    Public Sub ATextIsNotChainableAndGivesNoPath()
        ' Text cannot be chained, so the status text stays as it was and MySelectedElementID stays
        ' at -1.
        OpenDesign("text 5,5 ""Main street""" & vbLf)
        Using form = Start()
            Dim status = form.ToolStripStatusLabel1.Text
            form.ButtonPath.PerformClick()
            Assert.Equal(status, form.ToolStripStatusLabel1.Text)
            Assert.Equal(-1L, form.MySelectedElementID)
        End Using
    End Sub

    <Fact>
    Public Sub TheToggleCollapsesAndRestoresTheWindow()
        Using form = Start()
            Dim height = form.Height
            form.ToolStripButton_expand.PerformClick()
            ' The collapsed height is a fixed 112; the second click brings back the height the
            ' window had before it collapsed.
            Assert.Equal(112, form.Height)
            form.ToolStripButton_expand.PerformClick()
            Assert.Equal(height, form.Height)
        End Using
    End Sub

End Class
