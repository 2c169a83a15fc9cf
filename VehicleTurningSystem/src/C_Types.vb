Imports MicroStationDGN
Imports DGNColorSelector
Imports System.Math
''' <summary>
''' Underlying values follow declaration order: None = 0, Truck = 1, Coupling = 2, trailer = 3.
''' Inserting a member in the middle shifts the values of every member after it, which matters
''' wherever a value is stored or compared as a number.
''' </summary>
Public Enum SegmentType

    ''' <summary>
    ''' As the zero member, None is what any SegmentType field holds before it is assigned,
    ''' including VehicleData.Type on a new instance.
    ''' </summary>
    None
    ''' <summary>
    ''' Truck has the value 1. A Select Case or If chain over SegmentType that lists Truck, Coupling
    ''' and trailer but has no Case Else passes over None without a match. It does the same for any
    ''' value cast in from outside the range 0 to 3.
    ''' </summary>
    Truck
    ''' <summary>
    ''' Coupling has the value 2 and sits between Truck and trailer. A numeric comparison such as
    ''' Type &gt; SegmentType.Truck is therefore true for both Coupling and trailer. Reordering the
    ''' members would change which segments such a comparison selects.
    ''' </summary>
    Coupling
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so SegmentType.Trailer and SegmentType.trailer
    ''' refer to the same member. ToString and the enum's string parsing still yield the lower-case
    ''' spelling declared here.
    ''' </summary>
    trailer


End Enum

''' <summary>
''' A plain holder for one vehicle segment's dimensions and limits, with no constructor and no
''' checks. A new instance has Type None, every Double 0 and both flags False until set. Setters
''' store values as given, so negative, zero, NaN or infinite values are kept. It is a class, so
''' passing or assigning an instance shares it, and a change made through one reference is seen
''' through all.
''' </summary>
Public Class VehicleData
    ''' <summary>
    ''' The setter does not check that the value is a declared member. Visual Basic allows CType(7,
    ''' SegmentType), which is stored as 7. Its ToString then gives "7" instead of a member name,
    ''' and no named Case matches it.
    ''' </summary>
    Public Property Type() As SegmentType
        Get
            Return m_Type
        End Get
        Set(ByVal value As SegmentType)
            m_Type = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is written only through the Type setter. A check or breakpoint placed
    ''' there sees every change made from outside the class.
    ''' </summary>
    Private m_Type As SegmentType
    ''' <summary>
    ''' Width and VehicleWidth are two separate stored values. Setting one never changes the other,
    ''' and nothing here requires them to match.
    ''' </summary>
    Public Property Width() As Double
        Get
            Return m_Width
        End Get
        Set(ByVal value As Double)
            m_Width = value
        End Set
    End Property
    Private m_Width As Double
    ''' <summary>
    ''' VehicleWidth is read back exactly as written, with no rounding or derived value. A caller
    ''' that needs half of it, for example 1.275 from 2.55, computes that itself each time.
    ''' </summary>
    Public Property VehicleWidth() As Double
        Get
            Return m_VehicleWidth
        End Get
        Set(ByVal value As Double)
            m_VehicleWidth = value
        End Set
    End Property
    Private m_VehicleWidth As Double
    ''' <summary>
    ''' Front, Wheelbase, Back and Hitch are independent lengths. This class enforces no relation
    ''' between them, so any combination is accepted and any check belongs to the code that uses
    ''' them.
    ''' </summary>
    Public Property Front() As Double
        Get
            Return m_Front
        End Get
        Set(ByVal value As Double)
            m_Front = value
        End Set
    End Property
    Private m_Front As Double
    ''' <summary>
    ''' Wheelbase is 0 on a new instance. Double division in Visual Basic does not throw: 3.8 / 0
    ''' gives +Infinity and 0 / 0 gives NaN, and both pass on through later arithmetic. Only a test
    ''' for 0 before such a division catches an unset Wheelbase.
    ''' </summary>
    Public Property Wheelbase() As Double
        Get
            Return m_Wheelbase
        End Get
        Set(ByVal value As Double)
            m_Wheelbase = value
        End Set
    End Property
    Private m_Wheelbase As Double
    ''' <summary>
    ''' Back accepts a negative value, which then shortens any sum it is added to. For example, 3.8
    ''' + (-0.5) = 3.3.
    ''' </summary>
    Public Property Back() As Double
        Get
            Return m_Back
        End Get
        Set(ByVal value As Double)
            m_Back = value
        End Set
    End Property
    Private m_Back As Double
    ''' <summary>
    ''' Hitch is a plain length with no sign rule. This class has no link to
    ''' SegmentCorners.HitchPoint, so changing Hitch leaves a stored HitchPoint where it was.
    ''' </summary>
    Public Property Hitch() As Double
        Get
            Return m_Hitch
        End Get
        Set(ByVal value As Double)
            m_Hitch = value
        End Set
    End Property
    Private m_Hitch As Double
    ''' <summary>
    ''' SteeringLockAngle, MaxTurningAngle and MaxSegmentTurningAngle are three separate stored
    ''' values. None is clamped to or derived from another here. This class does not fix an angle
    ''' unit, so every writer and reader must agree on one.
    ''' </summary>
    Public Property SteeringLockAngle() As Double
        Get
            Return m_SteeringLockAngle
        End Get
        Set(ByVal value As Double)
            m_SteeringLockAngle = value
        End Set
    End Property
    Private m_SteeringLockAngle As Double
    ''' <summary>
    ''' Axle counts are held as Double, so a fractional value such as 2.5 is stored unchanged. A
    ''' comparison against a whole number is a floating-point comparison.
    ''' </summary>
    Public Property AxelsFrontCount() As Double
        Get
            Return m_AxelsFrontCount
        End Get
        Set(ByVal value As Double)
            m_AxelsFrontCount = value
        End Set
    End Property
    Private m_AxelsFrontCount As Double
    ''' <summary>
    ''' Like AxelsFrontCount, this count has no lower bound here, so 0 or a negative value is stored
    ''' as given.
    ''' </summary>
    Public Property AxelsBackCount() As Double
        Get
            Return m_AxelsBackCount
        End Get
        Set(ByVal value As Double)
            m_AxelsBackCount = value
        End Set
    End Property
    Private m_AxelsBackCount As Double

    ''' <summary>
    ''' MaxTurningAngle is 0 until set. A clamp such as Math.Min(requested, MaxTurningAngle) on an
    ''' unset instance returns 0 for every positive request, for example Min(30, 0) = 0. Math.Min
    ''' also returns NaN if either argument is NaN.
    ''' </summary>
    Public Property MaxTurningAngle() As Double
        Get
            Return m_MaxTurningAngle
        End Get
        Set(ByVal value As Double)
            m_MaxTurningAngle = value
        End Set
    End Property
    Private m_MaxTurningAngle As Double
    ''' <summary>
    ''' MaxSegmentTurningAngle is stored apart from MaxTurningAngle. Setting one to 60 leaves the
    ''' other at its previous value, so a reader that needs both must read both.
    ''' </summary>
    Public Property MaxSegmentTurningAngle() As Double
        Get
            Return m_MaxSegmentTurningAngle
        End Get
        Set(ByVal value As Double)
            m_MaxSegmentTurningAngle = value
        End Set
    End Property
    Private m_MaxSegmentTurningAngle As Double
    ' additional parameters
    Public Property ShowHitcPointinGraphic() As Boolean
        Get
            Return m_ShowHitcPointinGraphic
        End Get
        Set(ByVal value As Boolean)
            m_ShowHitcPointinGraphic = value
        End Set
    End Property
    Private m_ShowHitcPointinGraphic As Boolean
    ''' <summary>
    ''' TruckRearSteering is False on a new instance and independent of Type. It can be True on a
    ''' segment whose Type is trailer or None, because no rule here ties the flag to a Truck
    ''' segment.
    ''' </summary>
    Public Property TruckRearSteering() As Boolean
        Get
            Return m_TruckRearSteering
        End Get
        Set(ByVal value As Boolean)
            m_TruckRearSteering = value
        End Set
    End Property
    Private m_TruckRearSteering As Boolean
End Class
''' <summary>
''' Named outline points for one vehicle segment, one SWEEPPOINTAPI per property. There is no
''' constructor, so every property keeps the default value of SWEEPPOINTAPI until a caller assigns
''' it. Nothing here fills a point from another or from VehicleData.
''' </summary>
Public Class SegmentCorners
    ''' <summary>
    ''' FrontAxleCenter and BackAxleCenter are stored independently of the four corner points.
    ''' Moving a corner does not move an axle centre, and the reverse holds too.
    ''' </summary>
    Public Property FrontAxleCenter() As SWEEPPOINTAPI
        Get
            Return m_FrontAxleCenter
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_FrontAxleCenter = value
        End Set
    End Property
    Private m_FrontAxleCenter As SWEEPPOINTAPI
    ''' <summary>
    ''' BackAxleCenter is set independently of FrontAxleCenter. This class holds no VehicleData, so
    ''' the distance between the two points is not tied to any Wheelbase value.
    ''' </summary>
    Public Property BackAxleCenter() As SWEEPPOINTAPI
        Get
            Return m_BackAxleCenter
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_BackAxleCenter = value
        End Set
    End Property
    Private m_BackAxleCenter As SWEEPPOINTAPI
    ''' <summary>
    ''' The four corner properties are separate values. Nothing keeps them in a rectangle or in an
    ''' order around the outline. A consumer that joins them into a closed shape chooses the order
    ''' itself, for example LeftFront, RightFront, RightBack, LeftBack.
    ''' </summary>
    Public Property LeftBack() As SWEEPPOINTAPI
        Get
            Return m_LeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_LeftBack = value
        End Set
    End Property
    Private m_LeftBack As SWEEPPOINTAPI
    Public Property LeftFront() As SWEEPPOINTAPI
        Get
            Return m_LeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_LeftFront = value
        End Set
    End Property
    Private m_LeftFront As SWEEPPOINTAPI
    Public Property RightBack() As SWEEPPOINTAPI
        Get
            Return m_RightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_RightBack = value
        End Set
    End Property
    Private m_RightBack As SWEEPPOINTAPI
    Public Property RightFront() As SWEEPPOINTAPI
        Get
            Return m_RightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_RightFront = value
        End Set
    End Property
    Private m_RightFront As SWEEPPOINTAPI
    ''' <summary>
    ''' HitchPoint is stored whatever ShowHitcPointinGraphic says, because this class has no link to
    ''' VehicleData.
    ''' </summary>
    Public Property HitchPoint() As SWEEPPOINTAPI
        Get
            Return m_HitchPoint
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_HitchPoint = value
        End Set
    End Property
    Private m_HitchPoint As SWEEPPOINTAPI

    'Wheels for virtual truck

    Public Property L_FrontWheelLeftBack() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelLeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelLeftBack = value
        End Set
    End Property
    Private m_L_FrontWheelLeftBack As SWEEPPOINTAPI

    ''' <summary>
    ''' The point suffixed 2 is its own stored value. Setting L_FrontWheelLeftBack never updates
    ''' L_FrontWheelLeftBack2, so both have to be assigned wherever this outline is filled in.
    ''' </summary>
    Public Property L_FrontWheelLeftBack2() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelLeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelLeftBack2 = value
        End Set
    End Property
    Private m_L_FrontWheelLeftBack2 As SWEEPPOINTAPI

    Public Property L_FrontWheelLeftFront() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelLeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelLeftFront = value
        End Set
    End Property
    Private m_L_FrontWheelLeftFront As SWEEPPOINTAPI

    Public Property L_FrontWheelLeftFront2() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelLeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelLeftFront2 = value
        End Set
    End Property
    Private m_L_FrontWheelLeftFront2 As SWEEPPOINTAPI

    ''' <summary>
    ''' L_FrontWheelRightBack belongs to the L_ group and is a different property from
    ''' R_FrontWheelRightBack in the R_ group. Writing to the wrong one changes the other group
    ''' without any error.
    ''' </summary>
    Public Property L_FrontWheelRightBack() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRightBack = value
        End Set
    End Property
    Private m_L_FrontWheelRightBack As SWEEPPOINTAPI

    Public Property L_FrontWheelRightBack2() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRightBack2 = value
        End Set
    End Property
    Private m_L_FrontWheelRightBack2 As SWEEPPOINTAPI

    Public Property L_FrontWheelRightFront() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRightFront = value
        End Set
    End Property
    Private m_L_FrontWheelRightFront As SWEEPPOINTAPI

    Public Property L_FrontWheelRightFront2() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRightFront2 = value
        End Set
    End Property
    Private m_L_FrontWheelRightFront2 As SWEEPPOINTAPI

    ' setz die ribs richtig

    Public Property L_FrontWheelRib1_0() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib1_0 = value
        End Set
    End Property
    Private m_L_FrontWheelRib1_0 As SWEEPPOINTAPI

    Public Property L_FrontWheelRib1_1() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib1_1 = value
        End Set
    End Property
    Private m_L_FrontWheelRib1_1 As SWEEPPOINTAPI

    Public Property L_FrontWheelRib2_0() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib2_0 = value
        End Set
    End Property
    Private m_L_FrontWheelRib2_0 As SWEEPPOINTAPI

    Public Property L_FrontWheelRib2_1() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib2_1 = value
        End Set
    End Property
    Private m_L_FrontWheelRib2_1 As SWEEPPOINTAPI

    Public Property L_FrontWheelRib3_0() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib3_0 = value
        End Set
    End Property
    Private m_L_FrontWheelRib3_0 As SWEEPPOINTAPI

    Public Property L_FrontWheelRib3_1() As SWEEPPOINTAPI
        Get
            Return m_L_FrontWheelRib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_FrontWheelRib3_1 = value
        End Set
    End Property
    Private m_L_FrontWheelRib3_1 As SWEEPPOINTAPI

    ' right wheel

    Public Property R_FrontWheelLeftBack() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelLeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelLeftBack = value
        End Set
    End Property
    Private m_R_FrontWheelLeftBack As SWEEPPOINTAPI

    Public Property R_FrontWheelLeftBack2() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelLeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelLeftBack2 = value
        End Set
    End Property
    Private m_R_FrontWheelLeftBack2 As SWEEPPOINTAPI

    Public Property R_FrontWheelLeftFront() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelLeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelLeftFront = value
        End Set
    End Property
    Private m_R_FrontWheelLeftFront As SWEEPPOINTAPI

    Public Property R_FrontWheelLeftFront2() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelLeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelLeftFront2 = value
        End Set
    End Property
    Private m_R_FrontWheelLeftFront2 As SWEEPPOINTAPI

    Public Property R_FrontWheelRightBack() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRightBack = value
        End Set
    End Property
    Private m_R_FrontWheelRightBack As SWEEPPOINTAPI

    Public Property R_FrontWheelRightBack2() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRightBack2 = value
        End Set
    End Property
    Private m_R_FrontWheelRightBack2 As SWEEPPOINTAPI

    Public Property R_FrontWheelRightFront() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRightFront = value
        End Set
    End Property
    Private m_R_FrontWheelRightFront As SWEEPPOINTAPI

    Public Property R_FrontWheelRightFront2() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRightFront2 = value
        End Set
    End Property
    Private m_R_FrontWheelRightFront2 As SWEEPPOINTAPI

    ' setz die ribs richtig

    Public Property R_FrontWheelRib1_0() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib1_0 = value
        End Set
    End Property
    Private m_R_FrontWheelRib1_0 As SWEEPPOINTAPI

    Public Property R_FrontWheelRib1_1() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib1_1 = value
        End Set
    End Property
    Private m_R_FrontWheelRib1_1 As SWEEPPOINTAPI

    Public Property R_FrontWheelRib2_0() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib2_0 = value
        End Set
    End Property
    Private m_R_FrontWheelRib2_0 As SWEEPPOINTAPI

    Public Property R_FrontWheelRib2_1() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib2_1 = value
        End Set
    End Property
    Private m_R_FrontWheelRib2_1 As SWEEPPOINTAPI

    Public Property R_FrontWheelRib3_0() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib3_0 = value
        End Set
    End Property
    Private m_R_FrontWheelRib3_0 As SWEEPPOINTAPI

    Public Property R_FrontWheelRib3_1() As SWEEPPOINTAPI
        Get
            Return m_R_FrontWheelRib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_FrontWheelRib3_1 = value
        End Set
    End Property
    Private m_R_FrontWheelRib3_1 As SWEEPPOINTAPI
    ' L_backwheel
    Public Property L_BackWheelLeftBack() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelLeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelLeftBack = value
        End Set
    End Property
    Private m_L_BackWheelLeftBack As SWEEPPOINTAPI

    Public Property L_BackWheelLeftBack2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelLeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelLeftBack2 = value
        End Set
    End Property
    Private m_L_BackWheelLeftBack2 As SWEEPPOINTAPI

    Public Property L_BackWheelLeftFront() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelLeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelLeftFront = value
        End Set
    End Property
    Private m_L_BackWheelLeftFront As SWEEPPOINTAPI

    Public Property L_BackWheelLeftFront2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelLeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelLeftFront2 = value
        End Set
    End Property
    Private m_L_BackWheelLeftFront2 As SWEEPPOINTAPI

    Public Property L_BackWheelRightBack() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRightBack = value
        End Set
    End Property
    Private m_L_BackWheelRightBack As SWEEPPOINTAPI

    Public Property L_BackWheelRightBack2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRightBack2 = value
        End Set
    End Property
    Private m_L_BackWheelRightBack2 As SWEEPPOINTAPI

    Public Property L_BackWheelRightFront() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRightFront = value
        End Set
    End Property
    Private m_L_BackWheelRightFront As SWEEPPOINTAPI

    Public Property L_BackWheelRightFront2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRightFront2 = value
        End Set
    End Property
    Private m_L_BackWheelRightFront2 As SWEEPPOINTAPI

    ''' <summary>
    ''' CenterOutmost exists only in the L_BackWheel and R_BackWheel groups. The front-wheel groups
    ''' and both BackWheel2 groups have no such member, so code treating all wheel groups alike
    ''' cannot expect it.
    ''' </summary>
    Public Property L_BackWheelCenterOutmost() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelCenterOutmost
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelCenterOutmost = value
        End Set
    End Property
    Private m_L_BackWheelCenterOutmost As SWEEPPOINTAPI


    ' setz die ribs richtig

    Public Property L_BackWheelRib1_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib1_0 = value
        End Set
    End Property
    Private m_L_BackWheelRib1_0 As SWEEPPOINTAPI

    Public Property L_BackWheelRib1_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib1_1 = value
        End Set
    End Property
    Private m_L_BackWheelRib1_1 As SWEEPPOINTAPI

    Public Property L_BackWheelRib2_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib2_0 = value
        End Set
    End Property
    Private m_L_BackWheelRib2_0 As SWEEPPOINTAPI

    Public Property L_BackWheelRib2_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib2_1 = value
        End Set
    End Property
    Private m_L_BackWheelRib2_1 As SWEEPPOINTAPI

    Public Property L_BackWheelRib3_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib3_0 = value
        End Set
    End Property
    Private m_L_BackWheelRib3_0 As SWEEPPOINTAPI

    Public Property L_BackWheelRib3_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheelRib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheelRib3_1 = value
        End Set
    End Property
    Private m_L_BackWheelRib3_1 As SWEEPPOINTAPI

    ' Rightbackwheel

    Public Property R_BackWheelLeftBack() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelLeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelLeftBack = value
        End Set
    End Property
    Private m_R_BackWheelLeftBack As SWEEPPOINTAPI

    Public Property R_BackWheelLeftBack2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelLeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelLeftBack2 = value
        End Set
    End Property
    Private m_R_BackWheelLeftBack2 As SWEEPPOINTAPI

    Public Property R_BackWheelLeftFront() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelLeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelLeftFront = value
        End Set
    End Property
    Private m_R_BackWheelLeftFront As SWEEPPOINTAPI

    Public Property R_BackWheelLeftFront2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelLeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelLeftFront2 = value
        End Set
    End Property
    Private m_R_BackWheelLeftFront2 As SWEEPPOINTAPI

    Public Property R_BackWheelRightBack() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRightBack = value
        End Set
    End Property
    Private m_R_BackWheelRightBack As SWEEPPOINTAPI

    Public Property R_BackWheelRightBack2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRightBack2 = value
        End Set
    End Property
    Private m_R_BackWheelRightBack2 As SWEEPPOINTAPI

    Public Property R_BackWheelRightFront() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRightFront = value
        End Set
    End Property
    Private m_R_BackWheelRightFront As SWEEPPOINTAPI

    Public Property R_BackWheelRightFront2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRightFront2 = value
        End Set
    End Property
    Private m_R_BackWheelRightFront2 As SWEEPPOINTAPI

    ''' <summary>
    ''' R_BackWheelCenterOutmost is stored apart from the R_BackWheel outline and rib points. Moving
    ''' any of those points does not move it.
    ''' </summary>
    Public Property R_BackWheelCenterOutmost() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelCenterOutmost
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelCenterOutmost = value
        End Set
    End Property
    Private m_R_BackWheelCenterOutmost As SWEEPPOINTAPI


    ' setz die ribs richtig

    Public Property R_BackWheelRib1_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib1_0 = value
        End Set
    End Property
    Private m_R_BackWheelRib1_0 As SWEEPPOINTAPI

    Public Property R_BackWheelRib1_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib1_1 = value
        End Set
    End Property
    Private m_R_BackWheelRib1_1 As SWEEPPOINTAPI

    Public Property R_BackWheelRib2_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib2_0 = value
        End Set
    End Property
    Private m_R_BackWheelRib2_0 As SWEEPPOINTAPI

    Public Property R_BackWheelRib2_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib2_1 = value
        End Set
    End Property
    Private m_R_BackWheelRib2_1 As SWEEPPOINTAPI

    Public Property R_BackWheelRib3_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib3_0 = value
        End Set
    End Property
    Private m_R_BackWheelRib3_0 As SWEEPPOINTAPI

    Public Property R_BackWheelRib3_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheelRib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheelRib3_1 = value
        End Set
    End Property
    Private m_R_BackWheelRib3_1 As SWEEPPOINTAPI

    'Rear segment oder Anhänger

    Public Property R_BackWheel2LeftBack() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2LeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2LeftBack = value
        End Set
    End Property
    Private m_R_BackWheel2LeftBack As SWEEPPOINTAPI

    Public Property R_BackWheel2LeftBack2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2LeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2LeftBack2 = value
        End Set
    End Property
    Private m_R_BackWheel2LeftBack2 As SWEEPPOINTAPI

    Public Property R_BackWheel2LeftFront() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2LeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2LeftFront = value
        End Set
    End Property
    Private m_R_BackWheel2LeftFront As SWEEPPOINTAPI

    Public Property R_BackWheel2LeftFront2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2LeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2LeftFront2 = value
        End Set
    End Property
    Private m_R_BackWheel2LeftFront2 As SWEEPPOINTAPI

    Public Property R_BackWheel2RightBack() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2RightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2RightBack = value
        End Set
    End Property
    Private m_R_BackWheel2RightBack As SWEEPPOINTAPI

    Public Property R_BackWheel2RightBack2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2RightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2RightBack2 = value
        End Set
    End Property
    Private m_R_BackWheel2RightBack2 As SWEEPPOINTAPI

    Public Property R_BackWheel2RightFront() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2RightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2RightFront = value
        End Set
    End Property
    Private m_R_BackWheel2RightFront As SWEEPPOINTAPI

    Public Property R_BackWheel2RightFront2() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2RightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2RightFront2 = value
        End Set
    End Property
    Private m_R_BackWheel2RightFront2 As SWEEPPOINTAPI

    ' setz die ribs richtig

    Public Property R_BackWheel2Rib1_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib1_0 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib1_0 As SWEEPPOINTAPI

    Public Property R_BackWheel2Rib1_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib1_1 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib1_1 As SWEEPPOINTAPI

    Public Property R_BackWheel2Rib2_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib2_0 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib2_0 As SWEEPPOINTAPI

    Public Property R_BackWheel2Rib2_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib2_1 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib2_1 As SWEEPPOINTAPI

    Public Property R_BackWheel2Rib3_0() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib3_0 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib3_0 As SWEEPPOINTAPI

    Public Property R_BackWheel2Rib3_1() As SWEEPPOINTAPI
        Get
            Return m_R_BackWheel2Rib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_R_BackWheel2Rib3_1 = value
        End Set
    End Property
    Private m_R_BackWheel2Rib3_1 As SWEEPPOINTAPI

    ' L_backwheel
    Public Property L_BackWheel2LeftBack() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2LeftBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2LeftBack = value
        End Set
    End Property
    Private m_L_BackWheel2LeftBack As SWEEPPOINTAPI

    ''' <summary>
    ''' This name carries a 2 in two places, after BackWheel and at the end. L_BackWheel2LeftBack,
    ''' L_BackWheel2LeftBack2 and L_BackWheelLeftBack2 are three different properties.
    ''' </summary>
    Public Property L_BackWheel2LeftBack2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2LeftBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2LeftBack2 = value
        End Set
    End Property
    Private m_L_BackWheel2LeftBack2 As SWEEPPOINTAPI

    Public Property L_BackWheel2LeftFront() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2LeftFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2LeftFront = value
        End Set
    End Property
    Private m_L_BackWheel2LeftFront As SWEEPPOINTAPI

    Public Property L_BackWheel2LeftFront2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2LeftFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2LeftFront2 = value
        End Set
    End Property
    Private m_L_BackWheel2LeftFront2 As SWEEPPOINTAPI

    Public Property L_BackWheel2RightBack() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2RightBack
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2RightBack = value
        End Set
    End Property
    Private m_L_BackWheel2RightBack As SWEEPPOINTAPI

    Public Property L_BackWheel2RightBack2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2RightBack2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2RightBack2 = value
        End Set
    End Property
    Private m_L_BackWheel2RightBack2 As SWEEPPOINTAPI

    Public Property L_BackWheel2RightFront() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2RightFront
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2RightFront = value
        End Set
    End Property
    Private m_L_BackWheel2RightFront As SWEEPPOINTAPI

    Public Property L_BackWheel2RightFront2() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2RightFront2
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2RightFront2 = value
        End Set
    End Property
    Private m_L_BackWheel2RightFront2 As SWEEPPOINTAPI

    ' setz die ribs richtig

    Public Property L_BackWheel2Rib1_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib1_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib1_0 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib1_0 As SWEEPPOINTAPI

    Public Property L_BackWheel2Rib1_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib1_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib1_1 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib1_1 As SWEEPPOINTAPI

    Public Property L_BackWheel2Rib2_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib2_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib2_0 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib2_0 As SWEEPPOINTAPI

    Public Property L_BackWheel2Rib2_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib2_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib2_1 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib2_1 As SWEEPPOINTAPI

    Public Property L_BackWheel2Rib3_0() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib3_0
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib3_0 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib3_0 As SWEEPPOINTAPI

    Public Property L_BackWheel2Rib3_1() As SWEEPPOINTAPI
        Get
            Return m_L_BackWheel2Rib3_1
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_L_BackWheel2Rib3_1 = value
        End Set
    End Property
    Private m_L_BackWheel2Rib3_1 As SWEEPPOINTAPI

End Class
''' <summary>
''' Values for one computed step of the sweep. There is no constructor, so every angle starts at 0
''' and Solution at 0 until set. The two centre points keep the default of SWEEPPOINTAPI until
''' assigned.
''' </summary>
Public Class SweepResult
    ''' <summary>
    ''' CenterBackpoint and CenterFrontpoint are stored separately. Neither is derived from the
    ''' other or from the angles here.
    ''' </summary>
    Public Property CenterBackpoint() As SWEEPPOINTAPI
        Get
            Return m_CenterBackpoint
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_CenterBackpoint = value
        End Set
    End Property
    Private m_CenterBackpoint As SWEEPPOINTAPI
    Public Property CenterFrontpoint() As SWEEPPOINTAPI
        Get
            Return m_CenterFrontpoint
        End Get
        Set(ByVal value As SWEEPPOINTAPI)
            m_CenterFrontpoint = value
        End Set
    End Property
    Private m_CenterFrontpoint As SWEEPPOINTAPI
    ''' <summary>
    ''' The four wheel angles are independent fields. Setting TurningAngle or SegmentAngle never
    ''' updates them, so a caller that changes one angle has to set the related ones itself.
    ''' </summary>
    Public Property LeftFrontwheelAngle() As Double
        Get
            Return m_LeftFrontwheelAngle
        End Get
        Set(ByVal value As Double)
            m_LeftFrontwheelAngle = value
        End Set
    End Property
    Private m_LeftFrontwheelAngle As Double
    ''' <summary>
    ''' Left and right wheel angles are stored separately. Unequal values, for example 35 on the
    ''' left and 28 on the right, are kept exactly; nothing here averages them or checks which is
    ''' larger.
    ''' </summary>
    Public Property RightFrontwheelAngle() As Double
        Get
            Return m_RightFrontwheelAngle
        End Get
        Set(ByVal value As Double)
            m_RightFrontwheelAngle = value
        End Set
    End Property
    Private m_RightFrontwheelAngle As Double
    ''' <summary>
    ''' Back wheel angles are 0 on a new instance. A reader cannot tell that value apart from a
    ''' computed back wheel angle of 0.
    ''' </summary>
    Public Property LeftBackwheelAngle() As Double
        Get
            Return m_LeftBackwheelAngle
        End Get
        Set(ByVal value As Double)
            m_LeftBackwheelAngle = value
        End Set
    End Property
    Private m_LeftBackwheelAngle As Double
    Public Property RightBackwheelAngle() As Double
        Get
            Return m_RightBackwheelAngle
        End Get
        Set(ByVal value As Double)
            m_RightBackwheelAngle = value
        End Set
    End Property
    Private m_RightBackwheelAngle As Double
    ''' <summary>
    ''' This class fixes no angle unit either. If TurningAngle is passed to Math.Tan in radians, a
    ''' value close to PI / 2, about 1.5708, returns a very large number rather than an error. For
    ''' example, Tan(1.5707) is about ten thousand.
    ''' </summary>
    Public Property TurningAngle() As Double
        Get
            Return m_TurningAngle
        End Get
        Set(ByVal value As Double)
            m_TurningAngle = value
        End Set
    End Property
    Private m_TurningAngle As Double
    ''' <summary>
    ''' SegmentAngle is kept apart from TurningAngle, and nothing here keeps the two consistent.
    ''' </summary>
    Public Property SegmentAngle() As Double
        Get
            Return m_SegmentAngle
        End Get
        Set(ByVal value As Double)
            m_SegmentAngle = value
        End Set
    End Property
    Private m_SegmentAngle As Double
    ''' <summary>
    ''' Solution is an Integer with no defined range here. A value of 0 cannot be told apart from
    ''' "never set".
    ''' </summary>
    Public Property Solution() As Integer
        Get
            Return m_Solution
        End Get
        Set(ByVal value As Integer)
            m_Solution = value
        End Set
    End Property
    Private m_Solution As Integer
End Class
''' <summary>
''' A mutable 2D point declared as a class, not a structure. Assigning one TDPoint variable to
''' another shares the instance, so changing x through one changes it for both. Equals is not
''' overridden, so two points with equal x and y still compare unequal.
''' </summary>
Public Class TDPoint
    ''' <summary>
    ''' TDPoint has no constructor that takes coordinates. A point is made with New TDPoint and then
    ''' given x and y, or written as New TDPoint With {.x = 1, .y = 2}. Until then both are 0, so an
    ''' unset point has the same coordinates as the origin.
    ''' </summary>
    Public Property x() As Double
        Get
            Return m_x
        End Get
        Set(ByVal value As Double)
            m_x = value
        End Set
    End Property
    Private m_x As Double
    ''' <summary>
    ''' Comparing two points by value means comparing x and y directly. Exact = on Doubles fails for
    ''' 0.1 + 0.2 against 0.3, because they differ in the last bit. A tolerance test such as Abs(a.x
    ''' - b.x) &lt; 1E-9 treats them as equal.
    ''' </summary>
    Public Property y() As Double
        Get
            Return m_y
        End Get
        Set(ByVal value As Double)
            m_y = value
        End Set
    End Property
    Private m_y As Double
    ''' <summary>
    ''' cross is False on a new instance and is set independently of x and y.
    ''' </summary>
    Public Property cross() As Boolean
        Get
            Return m_cross
        End Get
        Set(ByVal value As Boolean)
            m_cross = value
        End Set
    End Property
    Private m_cross As Boolean
End Class
''' <summary>
''' A line from (x, y) to (x2, y2), stored as four plain Doubles rather than two TDPoint objects.
''' Coordinates copied in from a TDPoint do not follow later changes to that point. Both ends may be
''' equal, and in Double arithmetic a slope (y2 - y) / (x2 - x) then gives NaN (0 / 0). A vertical
''' line such as x = x2 = 3, y = 0, y2 = 5 gives +Infinity (5 / 0).
''' </summary>
Public Class TDLine
    ''' <summary>
    ''' The line's length comes from both ends as Sqrt((x2 - x) ^ 2 + (y2 - y) ^ 2). For (0, 0) to
    ''' (3, 4) that is Sqrt(9 + 16) = 5. Equal ends give a length of 0.
    ''' </summary>
    Public Property x() As Double
        Get
            Return m_x
        End Get
        Set(ByVal value As Double)
            m_x = value
        End Set
    End Property
    Private m_x As Double
    ''' <summary>
    ''' Atan2(y2 - y, x2 - x) gives the direction without the division in the slope. A vertical line
    ''' from (3, 0) to (3, 5) gives PI / 2, about 1.5708. Equal ends give 0 rather than NaN.
    ''' </summary>
    Public Property y() As Double
        Get
            Return m_y
        End Get
        Set(ByVal value As Double)
            m_y = value
        End Set
    End Property
    Private m_y As Double
    ''' <summary>
    ''' x2 and y2 have no required order relative to x and y. A line and its reverse are stored
    ''' differently, so code that compares lines or depends on direction must handle both.
    ''' </summary>
    Public Property x2() As Double
        Get
            Return m_x2
        End Get
        Set(ByVal value As Double)
            m_x2 = value
        End Set
    End Property
    Private m_x2 As Double
    ''' <summary>
    ''' Swapping the ends turns the direction by PI. From (3, 5) to (3, 0), Atan2(-5, 0) gives -PI /
    ''' 2, about -1.5708, instead of +1.5708.
    ''' </summary>
    Public Property y2() As Double
        Get
            Return m_y2
        End Get
        Set(ByVal value As Double)
            m_y2 = value
        End Set
    End Property
    Private m_y2 As Double
End Class
