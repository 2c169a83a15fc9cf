Imports MicroStationDGN

Partial Public Class FrmVehicles
    Inherits System.Windows.Forms.Form

#Region "Micro Station / Named Groups Elements Functions"

    Public WithEvents CADApp As Application

    Public Function Create_MSnamedgroup(ByVal GroupName As String)
        Dim mNamedGroup As NamedGroupElement
        Create_MSnamedgroup = Nothing
        mNamedGroup = Nothing
        GroupName = "MSTurn " & GroupName
        If mNamedGroup Is Nothing Then
            mNamedGroup = CADApp.ActiveModelReference.AddNewNamedGroup(GroupName, Nothing)
            Create_MSnamedgroup = mNamedGroup
        End If
    End Function

    Public Function GetNextGraphicGroupName() As Long

        ' Each call moves the counter on, so each caller gets a new number.
        Return CADApp.UpdateGraphicGroupNumber()

    End Function
#End Region

#Region "Global Functions"

    Public Function RoundToValue(ByVal nValue As Double, ByVal nCeiling As Double, Optional ByVal RoundUp As Boolean = True) As Double
        'rounds a value using the nceiling value eg 5
        'if 6 = 5  if 11 = 15  if 23 = 25
        'always round up even if over half of nceiling value eg if 3 = 0
        'if roundup is false then 8 is 5, and 13 is 10
        Dim lAns As Long
        If Not IsNumeric(nValue) Then Return 0
        ' True is -1 in VB, so -RoundUp And 1 gives 1 or 0, shifting the quotient by +0.5 or -0.5.
        ' For example, 11 with step 5 gives 2.7, which becomes 3 and then 15.
        Dim Roundup_Test As Object = nValue / nCeiling + (-0.5 + (-RoundUp And 1))
        ' A step of zero makes the quotient infinite or NaN, which cannot convert to Long.
        lAns = Fix(Roundup_Test)
        ' A tie is an exact multiple: rounding up keeps it (0.5 to even is 0), rounding down must too.
        Roundup_Test = Math.Round(Roundup_Test - lAns, If(RoundUp, MidpointRounding.ToEven, MidpointRounding.AwayFromZero))
        nValue = lAns + Roundup_Test / 1
        Return nValue * nCeiling

    End Function

#End Region


End Class
