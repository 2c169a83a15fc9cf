' Draws an angle marker at a centre point into the active design file and labels it with the
' angle's magnitude. Both elements share one level and the form's graphic group, so they stay
' together. Any failure is reported in a message box instead of being raised.
Imports DGNColorSelector.Selector
Imports System.Data.OleDb
Imports MicroStationDGN
Imports System.Math
Imports VehicleTurningSystem.Module1
Imports System.Windows.Forms

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form


    Private Sub PlotAngleExceed(ByVal poi1 As SWEEPPOINTAPI, ByVal Cpoi As SWEEPPOINTAPI, ByVal poi2 As SWEEPPOINTAPI, ByVal myAngle As Double, ByVal myLayer As String, ByVal UnitFactor As Double)
        Try

            Dim MyLevel As Level
            Dim mLine As LineElement = Nothing
            ' The level is resolved once and reused for both the line and the label.
            MyLevel = Create_MSlayer(myLayer)

            Dim cp(2) As Double
            cp(0) = Cpoi.x
            cp(1) = Cpoi.y

            Dim pp1(2) As Double
            pp1(0) = poi1.x
            pp1(1) = poi1.y
            Dim pp2(2) As Double
            pp2(0) = poi2.x
            pp2(1) = poi2.y

            Dim distp As Double


            'Draw the Line

            distp = Length(cp, pp1)
            Dim ri(2) As Double
            ' Steps 5/UnitFactor units from the centre toward poi1: with UnitFactor 1, cp (0,0)
            ' and pp1 (10,0), ri is (5,0).
            ri(0) = cp(0) + (5 / UnitFactor) / distp * (pp1(0) - cp(0))
            ri(1) = cp(1) + (5 / UnitFactor) / distp * (pp1(1) - cp(1))

            distp = Length(cp, pp2)

            Dim le(2) As Double
            ' The minus sign steps away from poi2, so with pp2 (0,20) and cp (0,0), le is (0,-5).
            le(0) = cp(0) - (5 / UnitFactor) / distp * (pp2(0) - cp(0))
            le(1) = cp(1) - (5 / UnitFactor) / distp * (pp2(1) - cp(1))

            Dim array_t(2) As Point3d


            array_t(0) = CADApp.Point3dFromXYZ(ri(0), ri(1), 0)
            array_t(1) = CADApp.Point3dFromXYZ(cp(0), cp(1), 0)
            ' The three points give a bent line ri, cp, le.
            array_t(2) = CADApp.Point3dFromXYZ(le(0), le(1), 0)

            mLine = CADApp.CreateLineElement1(Nothing, array_t)

            mLine.Color = 3
            mLine.Level = MyLevel
            mLine.LineWeight = 0.1 / UnitFactor
            mLine.GraphicGroup = Me.myGraphicGroup
            objDoc.AddElement(mLine)

            Dim myMidP(2) As Double

            ' The label sits halfway along the chord from ri to le, (2.5,-2.5) in the example.
            myMidP(0) = ri(0) + (0.5 * (le(0) - ri(0)))
            myMidP(1) = ri(1) + (0.5 * (le(1) - ri(1)))

            Dim nPoint As Point3d

            nPoint.X = myMidP(0)
            nPoint.Y = myMidP(1)
            nPoint.Z = 0

            Dim mMatrix = CADApp.Matrix3dIdentity

            Dim pTextElement As TextElement
            ' The text shows the angle rounded to one decimal with its sign dropped, so -30.04
            ' reads 30.
            pTextElement = CADApp.CreateTextElement1(Nothing, Abs(Math.Round(myAngle, 1)), nPoint, mMatrix)

            pTextElement.Color = 3
            pTextElement.Level = MyLevel
            pTextElement.GraphicGroup = Me.myGraphicGroup
            objDoc.AddElement(pTextElement)

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, "Vehicle Turning System error", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

End Class
