''' <summary>
''' The vehicle library: one row of dtVehicleData per vehicle, read from and written to the
''' vehicle data file with ReadXml and WriteXml. Segment columns end in the segment index 0..5.
''' </summary>
Public Class DsXmlVehicle
    Inherits DataSet

    Private m_dtVehicleData As DataTable

    Public Sub New()
        DataSetName = "DsXmlVehicle"
        m_dtVehicleData = New DataTable("dtVehicleData")
        With m_dtVehicleData.Columns
            Dim id As DataColumn = .Add("VehicleID", GetType(Integer))
            id.AutoIncrement = True
            id.AutoIncrementSeed = 1
            m_dtVehicleData.PrimaryKey = New DataColumn() {id}
            .Add("VehicleName", GetType(String))
            .Add("VehicleType", GetType(Integer))
            .Add("VehicleUnits", GetType(Integer))
            .Add("LastAxleSteeringType", GetType(Integer))
            .Add("LockToLock", GetType(Double))
            .Add("MaxTurningAngle", GetType(Double))
            ' Single units (types 1, 6 and 7) hide this box, but Execute still needs its value.
            .Add("MaxSegmentAngle", GetType(Double)).DefaultValue = 80.0
            .Add("UserImage", GetType(String))
            For Each name As String In New String() {"Front", "Wheelbase", "Back", "Width", "VehicleWidth", "Hitch"}
                For n As Integer = 0 To 5
                    .Add(name & "_" & n, GetType(Double))
                Next
            Next
        End With
        Tables.Add(m_dtVehicleData)
    End Sub

    Public ReadOnly Property dtVehicleData() As DataTable
        Get
            Return m_dtVehicleData
        End Get
    End Property

End Class
