/*
 * Declares COM interop views of objects owned by an external host: attached-reference details,
 * fences, fonts, raster georeferencing, geographic coordinate conversion, GPS position and hatch
 * patterns. Nothing here runs managed logic. Each interface only describes how calls, strings,
 * structs and arrays cross into the host through dual dispatch/vtable bindings. The member order
 * inside each dual interface is therefore part of the contract, because vtable calls bind by slot
 * position and not by name or DispId.
 */
namespace MicroStationDGN
{
    using System;
    using System.Runtime.InteropServices;
    using System.Collections;
    
    
    /// <summary>
    /// Property getters and setters share one DispId, which is how COM pairs a property get with
    /// its put under IDispatch.
    /// </summary>
    [Guid("D7D80FC6-7AA4-464A-BC78-0DD76372AFD4")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface _ExtendedInformation
    {
        
        [DispId(1610743808)]
        MsdAttachMode AttachMode { get; [param: In] set; }
        
        [DispId(1610743810)]
        bool IsSelected { get; [param: In] set; }
        
        [DispId(1610743812)]
        bool SaveFullPath { get; [param: In] set; }
        
        /// <summary>
        /// Strings marshal as BSTRs in both directions, so the host receives and returns its own
        /// length-prefixed string copies.
        /// </summary>
        [DispId(1610743814)]
        string LogicalName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In()] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(1610743816)]
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In()] [param: MarshalAs(UnmanagedType.BStr)] set; }
    }
    
    [Guid("7A54FA94-6264-4310-91A5-4900B3553B4B")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface _Fence
    {
        
        [DispId(1610743811)]
        void Undefine();
        
        /// <summary>
        /// Both flags are optional. A call that omits them sends false for cloning and true for
        /// locked elements, through the declared default values.
        /// </summary>
        [DispId(1610743812)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ElementEnumerator GetContents([Optional()] [DefaultParameterValue(false)] [In()] bool CloneElementsIfClipping, [Optional()] [DefaultParameterValue(true)] [In()] bool IncludeLockedElements);
        
        [DispId(1610743813)]
        [return: MarshalAs(UnmanagedType.Interface)]
        _Element CreateElement();
        
        [DispId(1610743815)]
        void Draw([Optional()] [DefaultParameterValue(MsdDrawingMode.msdDrawingModeNormal)] [In()] MsdDrawingMode DrawMode);
        
        [DispId(1610743816)]
        [TypeLibFunc(((short)(64)))]
        void Refresh();
        
        /// <summary>
        /// ViewSpecifier is marshalled as a VARIANT, so any boxed value can be passed. Perimeter is
        /// a SafeArray of Point2d records passed in and out by reference, so the array the caller
        /// holds may be replaced after the call.
        /// </summary>
        [DispId(1610743817)]
        void DefineFromViewPoints([MarshalAs(UnmanagedType.Struct)] [In()] object ViewSpecifier, [In()] [Out()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point2d))] ref System.Array Perimeter);
        
        /// <summary>
        /// This matches the view-point form, except that the perimeter SafeArray carries Point3d
        /// records.
        /// </summary>
        [DispId(1610743818)]
        void DefineFromModelPoints([MarshalAs(UnmanagedType.Struct)] [In()] object ViewSpecifier, [In()] [Out()] [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point3d))] ref System.Array Perimeter);
        
        /// <summary>
        /// No marshalling attribute is given, so the default SafeArray conversion decides the
        /// element type the caller gets back.
        /// </summary>
        [DispId(1610743819)]
        System.Array GetFenceNames();
        
        [DispId(1610743820)]
        [return: MarshalAs(UnmanagedType.Interface)]
        _Element GetElementFromName([In()] [MarshalAs(UnmanagedType.BStr)] string FenceName);
    }
    
    [Guid("AA62D673-391F-4959-B26B-BBA1434970B4")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface _Font
    {
        
        /// <summary>
        /// pVal is passed by reference and can be written back. Size travels by value, so the
        /// callee gets no other information about how much memory lies behind pVal.
        /// </summary>
        [DispId(1610743808)]
        [TypeLibFunc(((short)(64)))]
        void _GetFontData([In()] [Out()] ref int pVal, [In()] int Size);
    }
    
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [Guid("57578970-B32A-43AE-8AD9-BB48EBF08951")]
    [ComImport()]
    public interface _Fonts : System.Collections.IEnumerable
    {
        /// <summary>
        /// Dispatch ID -4 is the COM standard new-enum slot. The custom marshaler wraps the
        /// returned enumerator as a .NET IEnumerator, which lets foreach run over the collection.
        /// </summary>
        [TypeLibFunc(((short)(1088)))]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers,"+
            " Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// Type and NamePattern are required. PreviouslyFoundFont is optional and is marshalled as
        /// an interface pointer.
        /// </summary>
        [DispId(1610743811)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Font Find([In()] MsdFontType Type, [MarshalAs(UnmanagedType.BStr)] [In()] string NamePattern, [Optional()] [MarshalAs(UnmanagedType.Interface)] [In()] Font PreviouslyFoundFont);
        
        [DispId(1610743812)]
        [TypeLibFunc(((short)(64)))]
        void Refresh();
    }
    
    [Guid("BA8E3BA9-D80E-4EE1-9163-9EDF3D3ED11C")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface _GeoReferenceInformation
    {
        
        /// <summary>
        /// Origin, Extent and ScanningResolution are exposed as paired get_/set_ methods instead of
        /// C# properties because their setters take the struct by ref. The get and set of each pair
        /// share one DispId.
        /// </summary>
        [DispId(1610743808)]
        Point3d get_Origin();
        
        [DispId(1610743808)]
        void set_Origin([In()] ref Point3d Point3d);
        
        [DispId(1610743810)]
        Point2d get_Extent();
        
        [DispId(1610743810)]
        void set_Extent([In()] ref Point2d Point2d);
        
        /// <summary>
        /// Plain double and int properties can stay as C# properties because their values pass by
        /// value.
        /// </summary>
        [DispId(1610743812)]
        double RotationAboutZ { get; [param: In] set; }
        
        [DispId(1610743814)]
        double Affinity { get; [param: In] set; }
        
        [DispId(1610743816)]
        Point2d get_ScanningResolution();
        
        [DispId(1610743816)]
        void set_ScanningResolution([In()] ref Point2d Point2d);
        
        /// <summary>
        /// Both GeoTIFF values travel as raw ints. Nothing here checks their range.
        /// </summary>
        [DispId(1610743818)]
        int GeotiffProjectionCS { get; [param: In] set; }
        
        [DispId(1610743820)]
        int GeotiffPCSLinearUnit { get; [param: In] set; }
    }
    
    /// <summary>
    /// This interface lacks FNonExtensible, so its dispatch interface is allowed to expose members
    /// beyond the ones listed here at run time.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("ACD281C8-04F5-405C-8A9B-C9897DCFA075")]
    [ComImport()]
    public interface _GeographicCoordinateSystem
    {
        
        /// <summary>
        /// Every descriptive property is get-only, so this interface can only read and convert
        /// coordinates, never change the coordinate system.
        /// </summary>
        [DispId(1610743808)]
        string Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743809)]
        string Description { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743810)]
        string Source { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743811)]
        string DatumName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743812)]
        string DatumDescription { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743813)]
        string DatumSource { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743814)]
        string VerticalDatumName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743815)]
        string EllipsoidName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743816)]
        string EllipsoidDescription { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743817)]
        string ProjectionName { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743818)]
        string Units { [return: MarshalAs(UnmanagedType.BStr)] get; }
        
        [DispId(1610743819)]
        double FalseEasting { get; }
        
        [DispId(1610743820)]
        double FalseNorthing { get; }
        
        [DispId(1610743821)]
        double ScaleReduction { get; }
        
        [DispId(1610743822)]
        double EllipsoidPolarRadius { get; }
        
        [DispId(1610743823)]
        double EllipsoidEquatorialRadius { get; }
        
        [DispId(1610743824)]
        double MinimumLongitude { get; }
        
        [DispId(1610743825)]
        double MaximumLongitude { get; }
        
        [DispId(1610743826)]
        double MinimumLatitude { get; }
        
        [DispId(1610743827)]
        double MaximumLatitude { get; }
        
        /// <summary>
        /// Conversions take their input struct by ref with [In], which avoids a copy while
        /// signalling that the callee does not write it back. The result comes back as a new
        /// struct.
        /// </summary>
        [DispId(1610743828)]
        Point2d CartesianFromLatLong2d([In()] ref GeoPoint2D Point);
        
        [DispId(1610743829)]
        Point3d CartesianFromLatLong([In()] ref GeoPoint3D Point);
        
        [DispId(1610743830)]
        GeoPoint2D LatLongFromCartesian2d([In()] ref Point2d Point);
        
        [DispId(1610743831)]
        GeoPoint3D LatLongFromCartesian([In()] ref Point3d Point);
        
        [DispId(1610743832)]
        Point2d MasterUnitsFromLatLong2d([In()] ref GeoPoint2D Point);
        
        [DispId(1610743833)]
        Point3d MasterUnitsFromLatLong([In()] ref GeoPoint3D Point);
        
        [DispId(1610743834)]
        GeoPoint2D LatLongFromMasterUnits2d([In()] ref Point2d Point);
        
        [DispId(1610743835)]
        GeoPoint3D LatLongFromMasterUnits([In()] ref Point3d Point);
        
        /// <summary>
        /// The returned grid string is a BSTR. UseWGS84 is a plain bool with no [In] attribute, and
        /// Precision is an int passed by value.
        /// </summary>
        [DispId(1610743838)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string MilitaryGridFromLatLong([In()] ref GeoPoint2D Point, bool UseWGS84, [In()] int Precision);
        
        [DispId(1610743839)]
        GeoPoint2D LatLongFromMilitaryGrid([In()] [MarshalAs(UnmanagedType.BStr)] string MGString, bool UseWGS84);
        
        [DispId(1610743840)]
        double GetScaleAlongMeridian([In()] ref GeoPoint3D Point);
        
        [DispId(1610743841)]
        double GetScaleAlongParallel([In()] ref GeoPoint3D Point);
        
        [DispId(1610743842)]
        double GetGridScale([In()] ref GeoPoint3D Point);
        
        /// <summary>
        /// Both results arrive through the leading out parameters, not as a return value. The start
        /// and end points come after them by ref, so callers must declare the two doubles before
        /// the call.
        /// </summary>
        [DispId(1610743843)]
        void GetDistance(out double Distance, out double InitialAzimuth, [In()] ref GeoPoint3D StartPoint, [In()] ref GeoPoint3D EndPoint);
        
        [DispId(1610743844)]
        GeoPoint3D GetCenterPoint();
        
        [DispId(1610743847)]
        double PaperScale { get; }
    }
    
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [Guid("ECF1F2DF-025D-42A7-B7A4-EB52564AD860")]
    [ComImport()]
    public interface _GlobalPositionSource
    {
        
        /// <summary>
        /// Check GPSAvailable before reading position data, since only this flag on the interface
        /// reports whether the source is available.
        /// </summary>
        [DispId(1610743808)]
        bool GPSAvailable { get; }
        
        /// <summary>
        /// The caller supplies the GPSPositionData struct, and the host fills it in place through
        /// the in/out reference.
        /// </summary>
        [DispId(1610743809)]
        void GetLastPositionData([In()] [Out()] ref GPSPositionData PositionData);
    }
    
    [Guid("05515BE1-76C3-11D5-827F-0050DA59EDB6")]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    [ComImport()]
    public interface _HatchPattern
    {
        
        /// <summary>
        /// Like the font data call, this writes through pVal by reference, with Size passed by
        /// value.
        /// </summary>
        [DispId(1610743808)]
        [TypeLibFunc(((short)(64)))]
        void _GetPatternData([In()] [Out()] ref int pVal, [In()] int Size);
        
        /// <summary>
        /// The line style is passed by value as an interface pointer and is marshalled as such. No
        /// getter is declared alongside it.
        /// </summary>
        [DispId(1610743817)]
        void let_LineStyle([In()] [MarshalAs(UnmanagedType.Interface)] LineStyle pVal);
    }
}
