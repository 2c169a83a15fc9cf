' Converts metres-per-second speeds into a display unit chosen by an integer code, rounded to one
' decimal.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports BCOM = MicroStationDGN

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form


#Region "Kinematics"

    Private Function MsToMySpeed(MsSpeed As Double, FormatSort As Integer) As Object
        Select Case FormatSort
            Case 1
                ' Code 1 gives miles per hour by way of km/h, so 10 m/s becomes 22.4.
                Return Math.Round(MsSpeed * 0.62137 * 3.6, 1)
            Case 2
                Return Math.Round(MsSpeed, 1)
            Case Else
                ' Any other code gives km/h, so 10 m/s becomes 36.
                Return Math.Round(MsSpeed * 3.6, 1)
        End Select
    End Function
#End Region

End Class
