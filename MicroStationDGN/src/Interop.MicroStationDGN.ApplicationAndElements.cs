/*
 * Declares the managed shapes through which callers reach a drawing application: value structs
 * passed by value or packed as SAFEARRAY records, enums that cross as integers, and paired _X and
 * X interfaces. Control typically runs from _Application to its active design file and model
 * reference, which create, find, select and add elements; element creation takes a template
 * element and Point3d values. The event types pair one delegate type per callback with sink
 * helpers, each holding a cookie and one delegate, and with providers that keep a connection point
 * container, a connection point and a helper list shared by both of their events.
 */
namespace MicroStationDGN
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The types that the declarations above name and the members that the colour control and the
    /// vehicle program call. Each is an _X interface holding the members and an X : _X interface
    /// under the name the callers use. They carry no COM identity: a host that implements them
    /// is called through them directly.
    /// </summary>
    public enum MsdAttachMode { }
    /// <summary>
    /// These enums declare no members, yet any int can still be cast to them and crosses as that
    /// integer.
    /// </summary>
    public enum MsdFontType { }
    /// <summary>
    /// Only the normal mode is named, with value 0; Dynamics in ILocateCommandEvents receives this
    /// type.
    /// </summary>
    public enum MsdDrawingMode { msdDrawingModeNormal = 0 }
    public enum MsdElementClass { }
    public enum MsdElementType { }
    public enum MsdMeasurementSystem { }
    public enum MsdMeasurementBase { }
    public enum MsdMessageCenterPriority { }

    /// <summary>
    /// UseActive takes the fill mode of the session.
    /// </summary>
    public enum MsdFillMode { msdFillModeUseActive = -1, msdFillModeNotFilled = 0, msdFillModeFilled = 1 }

    /// <summary>
    /// Sequential layout with Pack=8 keeps X, Y and Z as three consecutive doubles, 24 bytes, the
    /// record shape the Point3d SAFEARRAYs below are declared with.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct Point3d
    {
        public double X;
        public double Y;
        public double Z;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct Point2d
    {
        public double X;
        public double Y;
    }

    /// <summary>
    /// Longitude is declared before Latitude, so swapping the fields would swap the two coordinates
    /// seen across the boundary.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct GeoPoint2D
    {
        public double Longitude;
        public double Latitude;
    }

    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct GeoPoint3D
    {
        public double Longitude;
        public double Latitude;
        public double Elevation;
    }

    /// <summary>
    /// Holds a single GeoPoint3D, so its layout is that struct's three doubles.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 8)]
    public struct GPSPositionData
    {
        public GeoPoint3D Position;
    }

    /// <summary>
    /// A 64-bit element ID in two 32-bit halves.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, Pack = 4)]
    public struct DLong
    {
        /// <summary>
        /// Low is declared first, so the 8-byte struct puts the low half at the lower address.
        /// </summary>
        public int Low;
        public int High;
    }

    public interface ElementEnumerator { }
    public interface Font : _Font { }
    public interface _LineStyle
    {
        string Name { get; }
    }
    public interface LineStyle : _LineStyle { }
    public interface LineStyleParameters : _LineStyleParameters { }
    public interface _InterpolationCurve { }
    public interface InterpolationCurve : _InterpolationCurve { }
    public interface XDataObject { }

    /// <summary>
    /// Item is the default member, so LineStyles(name) finds a style by its name.
    /// </summary>
    public interface LineStyles : _LineStyles
    {
        /// <summary>
        /// Index is typed object, so it crosses COM as a VARIANT.
        /// </summary>
        LineStyle this[object Index] { get; }
    }

    /// <summary>
    /// The application sink helper implements this and forwards each call to the delegate it holds.
    /// </summary>
    public interface __ApplicationEvents
    {
        void OnDesignFileOpened(string designFile);
        void OnDesignFileClosed(string designFile);
    }
    public delegate void __ApplicationEvents_OnDesignFileOpenedEventHandler(string designFile);
    public delegate void __ApplicationEvents_OnDesignFileClosedEventHandler(string designFile);
    public interface __ApplicationEvents_Event
    {
        event __ApplicationEvents_OnDesignFileOpenedEventHandler OnDesignFileOpened;
        event __ApplicationEvents_OnDesignFileClosedEventHandler OnDesignFileClosed;
    }
    public delegate void __ViewsEvents_BeforeRedrawEventHandler();
    public delegate void __ViewsEvents_AfterRedrawEventHandler();
    public interface __ViewsEvents_Event
    {
        event __ViewsEvents_BeforeRedrawEventHandler BeforeRedraw;
        event __ViewsEvents_AfterRedrawEventHandler AfterRedraw;
    }

    /// <summary>
    /// With no generated class interface, the helper is reached only through interfaces it
    /// implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __ViewsEvents_SinkHelper
    {
        /// <summary>
        /// Advise supplies this cookie and Unadvise needs it to detach exactly this helper.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Only one of these delegates is set on a given helper, the one for the event it was
        /// created for; the other stays null.
        /// </summary>
        public __ViewsEvents_BeforeRedrawEventHandler m_BeforeRedrawDelegate;
        public __ViewsEvents_AfterRedrawEventHandler m_AfterRedrawDelegate;
    }

    partial class __ViewsEvents_EventProvider
    {
        /// <summary>
        /// Taken from the object handed to the constructor; the connection point is looked up from
        /// it on first subscription.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Null before the first subscription and again after the last removal.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Holds the helpers of both events of this provider, so its count covers both.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
    }

    partial class __ApplicationEvents_EventProvider
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        private ArrayList m_aEventSinkHelpers;
    }

    partial class __ApplicationEvents_SinkHelper
    {
        public int m_dwCookie;
        public __ApplicationEvents_OnDesignFileOpenedEventHandler m_OnDesignFileOpenedDelegate;
        public __ApplicationEvents_OnDesignFileClosedEventHandler m_OnDesignFileClosedDelegate;
    }

    public interface _Application
    {
        DesignFile ActiveDesignFile { get; }
        ModelReference ActiveModelReference { get; }
        LineStyle ByLevelLineStyle { get; }
        int ByLevelLineWeight { get; }
        string Caption { get; }
        CommandState CommandState { get; }
        /// <summary>
        /// Vertices must hold Point3d values to match the VT_RECORD subtype; being by reference,
        /// the array variable may come back replaced.
        /// </summary>
        LineElement CreateLineElement1(Element Template, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(Point3d))] ref Array Vertices);
        ShapeElement CreateShapeElement1(Element Template, [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(Point3d))] ref Array Vertices, MsdFillMode FillMode);
        /// <summary>
        /// Origin and Rotation go by reference; Matrix3d is three Point3d rows, 72 bytes.
        /// </summary>
        EllipseElement CreateEllipseElement2(Element Template, ref Point3d Origin, double PrimaryRadius, double SecondaryRadius, ref Matrix3d Rotation, MsdFillMode FillMode);
        TextElement CreateTextElement1(Element Template, string Text, ref Point3d Origin, ref Matrix3d Rotation);
        DLong DLongFromLong(int Value);
        Matrix3d Matrix3dIdentity();
        Point3d Point3dFromXYZ(double X, double Y, double Z);
        void ShowCommand(string Command);
        void ShowPrompt(string Prompt);
        int UpdateGraphicGroupNumber();
    }
    public interface Application : _Application { }

    public interface _DesignFile
    {
        LineStyles LineStyles { get; }
        Levels Levels { get; }
        Level AddNewLevel(string LevelName);
        void RewriteLevels();
        ColorTable ExtractColorTable();
    }
    public interface DesignFile : _DesignFile { }

    /// <summary>
    /// Deriving from IEnumerable lets callers walk the levels with foreach.
    /// </summary>
    public interface _Levels : IEnumerable
    {
        Level Find(string Name, Level PreviouslyFoundLevel);
    }
    public interface Levels : _Levels { }

    public interface _Level
    {
        string Name { get; }
        int ElementColor { get; }
    }
    public interface Level : _Level { }

    /// <summary>
    /// To split a value, mask bytes: 0x00FF8040 gives red 0x40 (64), green 0x80 (128) and blue 0xFF
    /// (255).
    /// </summary>
    public interface _ColorTable
    {
        /// <summary>
        /// Red in the low byte, then green, then blue.
        /// </summary>
        int GetColorAtIndex(int Index);
    }
    public interface ColorTable : _ColorTable { }

    public interface _ModelReference
    {
        void AddElement(Element Element);
        void UnselectAllElements();
        void SelectElement(Element Element, bool DisplayAsSelected);
        NamedGroupElement AddNewNamedGroup(string Name, string Description);
        /// <summary>
        /// The ID goes by reference in the two-half DLong form.
        /// </summary>
        Element GetElementByID(ref DLong ElementID);
    }
    public interface ModelReference : _ModelReference { }

    public interface _CommandState
    {
        void StartDefaultCommand();
        void DisableAccuSnap();
        AccuDrawHints AccuDrawHints { get; }
        /// <summary>
        /// The object passed receives the callbacks declared on ILocateCommandEvents.
        /// </summary>
        void StartLocate(ILocateCommandEvents Locate);
    }
    public interface CommandState : _CommandState { }

    public interface _AccuDrawHints
    {
        bool IsEnabled { get; }
        void Deactivate();
    }
    public interface AccuDrawHints : _AccuDrawHints { }

    public interface _Element
    {
        int Color { get; set; }
        Level Level { get; set; }
        LineStyle LineStyle { get; set; }
        int LineWeight { get; set; }
        int GraphicGroup { get; set; }
        bool IsChainableElement { get; }
        /// <summary>
        /// Same 64 bits that DLong holds in halves; combining them needs Low read as unsigned, for
        /// example High 1 and Low 0 give 4294967296.
        /// </summary>
        long ID64 { get; }
    }
    public interface Element : _Element { }

    public interface _ChainableElement : _Element
    {
        double Length { get; }
        Point3d PointAtDistance(double Distance);
    }
    public interface ChainableElement : _ChainableElement { }

    public interface _VertexList
    {
        /// <summary>
        /// Marshaled as a SAFEARRAY of Point3d records, one element per vertex.
        /// </summary>
        [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_RECORD, SafeArrayUserDefinedSubType = typeof(Point3d))]
        Array GetVertices();
    }
    public interface VertexList : _VertexList { }

    public interface _LineElement : _Element
    {
        void InsertVertex(int Index, ref Point3d Vertex);
        VertexList AsVertexList { get; }
    }
    public interface LineElement : _LineElement { }

    public interface _ShapeElement : _Element
    {
        int FillColor { get; set; }
        double Transparency { get; set; }
    }
    public interface ShapeElement : _ShapeElement { }

    public interface _EllipseElement : _Element
    {
        /// <summary>
        /// Besides filled and not filled, this can be msdFillModeUseActive (-1).
        /// </summary>
        MsdFillMode FillMode { get; set; }
    }
    public interface EllipseElement : _EllipseElement { }

    public interface _CellElement : _Element { }
    public interface CellElement : _CellElement { }
    public interface _NamedGroupElement : _Element { }
    public interface NamedGroupElement : _NamedGroupElement { }
    public interface _TextElement : _Element { }
    public interface TextElement : _TextElement { }
    public interface _View { }
    public interface View : _View { }
    public interface LocateCriteria : _LocateCriteria { }

    /// <summary>
    /// A locate command that a caller hands to CommandState.StartLocate: Start, then
    /// LocateFilter for each element offered, Accept for the one taken, or LocateFailed.
    /// </summary>
    public interface ILocateCommandEvents
    {
        void Accept(_Element Element, ref Point3d Point, View View);
        void Cleanup();
        /// <summary>
        /// Receives a point, the view and a drawing mode, with the point passed by reference.
        /// </summary>
        void Dynamics(ref Point3d Point, View View, MsdDrawingMode DrawMode);
        void LocateFailed();
        /// <summary>
        /// Accepted is by reference, so the filter's answer travels back through it rather than
        /// through a return value.
        /// </summary>
        void LocateFilter(_Element Element, ref Point3d Point, ref bool Accepted);
        void LocateReset();
        void Start();
    }
}
