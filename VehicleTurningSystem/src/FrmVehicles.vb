Imports System.Windows.Forms.DataVisualization

Partial Public Class FrmVehicles

    ''' <summary>
    ''' Dim at class level declares Private fields.
    ''' </summary>
    Dim myDialogresult As DialogResult

    Public messSpeedSort As String

    Public m_oCaller As Object

    Public MySelectedElement As MicroStationDGN.Element

    ''' <summary>
    ''' Declared WithEvents, so any Handles clauses on this field's events follow whichever
    ''' myElementLocator instance is assigned, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents m_ElementSelector As myElementLocator

    Dim mXmlFilePath As String

    Public myGraphicGroup As Long

    Dim VehiclePath As MicroStationDGN.ChainableElement
    ''' <summary>
    ''' Typed Object, so each of these can hold an array or any other value, with no element type
    ''' fixed by the declaration.
    ''' </summary>
    Dim OuterLeftArray As Object
    Dim OuterRightArray As Object
    Dim PathArray As Object
    Dim Diagramdata As Object
    Dim DiagramdataSeg1 As Object
    Dim DiagramdataSeg2 As Object
    Dim DiagramdataSeg3 As Object
    Dim DiagramdataSpeed As Object

    ''' <summary>
    ''' Numeric fields start at 0 and Boolean flags at False until the code assigns them.
    ''' </summary>
    Dim PreviousLeftFrontX As Double
    Dim PreviousLeftFrontY As Double
    Dim PreviousRightFrontX As Double
    Dim PreviousRightFrontY As Double
    Dim PreviousLeftTrailerBackX As Double
    Dim PreviousLeftTrailerBackY As Double
    Dim PreviousRightTrailerBackX As Double
    Dim PreviousRightTrailerBackY As Double


    Dim StyrbarBakaxelX As Double
    Dim StyrbarBakaxelY As Double
    Dim StyrbarBakaxelVinkel As Double
    Dim StyrbarBakaxelPointFound As Boolean

    Dim cancelsweep As Boolean
    Dim vehicleNamedGroup As MicroStationDGN.NamedGroupElement
    Dim oVehicleCell As MicroStationDGN.CellElement
    Dim SweepResBlkName As String
    Dim SweepAreaResBlkName As String
    Dim MaxTurningExceeded As Boolean
    Dim MaxTurningExceededStation As Double
    Dim MaxTurningExceededValue As Double

    Dim MaxSegmentTurningExceeded As Boolean
    Dim MaxSegmentTurningExceededStation As Double
    Dim MaxSegmentTurningExceededValue As Double

    Dim CurrentVeichleType As Integer
    Dim previousSegmentAngle As Double
    Dim fordonslen As Double
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is assigned or ReDim'd.
    ''' </summary>
    Dim vehicleCombination() As VehicleData

    Dim Initial_WindowHeight As Integer

    Public boolLicense As Boolean

    ''' <summary>
    ''' FindWindow returns 0 when no window matches, and that handle is what SetForegroundWindow
    ''' takes.
    ''' </summary>
    <Runtime.InteropServices.DllImport("User32.dll")> _
    Private Shared Function FindWindow(ByVal ClassName As String, ByVal WindowName As String) As Integer
    End Function

    <Runtime.InteropServices.DllImport("User32.dll")> _
    Private Shared Function SetForegroundWindow(ByVal hWnd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Minimizes the form and brings the CAD window with this caption to the front.
    ''' </summary>
    Private Sub ActivateMicrostation(ByVal WindowCaption As String)
        ' Minimizing first keeps this form from covering the CAD window once that window is
        ' brought forward.
        Me.WindowState = FormWindowState.Minimized
        ' Passing Nothing as the class name matches a top-level window by its title alone, so
        ' WindowCaption must be the window's full title.
        Dim hWnd As Integer = FindWindow(Nothing, WindowCaption)
        ' When no window matches, nothing is activated and the form simply stays minimized.
        If hWnd <> 0 Then SetForegroundWindow(hWnd)
    End Sub

End Class
