namespace MicroStationDGN {
    /// <summary>
    /// A COM interface bound by the IID in its Guid attribute, and the runtime supplies every
    /// member. It has no InterfaceType attribute, so it is treated as dual, and the declaration
    /// order below fixes each member's vtable slot. Reordering, inserting or removing members
    /// shifts those slots, so early-bound calls land on the wrong native method even though the
    /// DispIds still look right.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("C281E4C7-12F0-4704-8633-E15EB6F9EF46")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    public interface IStandardsChecker {
        
        /// <summary>
        /// Only a get accessor is declared, so there is no put slot and assigning the property from
        /// C# does not compile. The bool crosses COM as a VARIANT_BOOL, which the marshaler maps to
        /// true or false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        bool HasSettings {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
            get;
        }
        
        /// <summary>
        /// This has its own slot and DispId, separate from HasSettings. The two flags are fetched
        /// by separate calls, and nothing here ties one value to the other.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        bool FoundSettings {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
            get;
        }
        
        /// <summary>
        /// The string comes back as a BSTR, which the marshaler copies into a managed string and
        /// then frees. The caller holds only the managed copy, and a null BSTR arrives as null.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
        string IdentityString {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// DialogString, VersionString and Description follow the same BSTR return rule as
        /// IdentityString. Each takes its own getter slot in the order declared.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        string DialogString {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        string VersionString {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        string Description {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// IsReadOnly is copied in only and nothing is returned. If the native side fails, the call
        /// reports it as a failing HRESULT, which the interop layer throws as an exception instead
        /// of returning a status.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        void EditSettings([System.Runtime.InteropServices.InAttribute()] bool IsReadOnly);
        
        /// <summary>
        /// Whatever object is passed must expose IDispatch, because the marshaler hands the callee
        /// a dispatch pointer. The callee can then reach its members only by late-bound name
        /// lookup, not through a typed interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        void AddedCheckerToStandardsCheckerApps([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object ApplicationXMLNode);
        
        /// <summary>
        /// Fixes, FixPropertiesLabel and FixProperties are all in/out by reference. The callee sees
        /// the caller's current values and may replace any of them, and the marshaler copies each
        /// replacement back into the caller's variables. SelectedFix travels by value only, so the
        /// callee never changes it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        void GetFixDetail(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array Fixes, 
                    [System.Runtime.InteropServices.InAttribute()] int SelectedFix, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FixPropertiesLabel, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array FixProperties);
        
        /// <summary>
        /// DeleteSettings and the CreateSettings member that follows take no arguments and return
        /// nothing. Their only observable result is a side effect on the COM object, or an
        /// exception thrown from a failing HRESULT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        void DeleteSettings();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
        void CreateSettings();
        
        /// <summary>
        /// This read-only bool is the last member of the interface, so its getter occupies the
        /// final slot. New members can only be appended after it without disturbing existing slots.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        bool CallForEachModel {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
            get;
        }
    }
    
    /// <summary>
    /// A single-method COM interface. Its IID must match the native definition, or casting a COM
    /// object to it fails with an InvalidCastException.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("972E3384-A726-4500-8C28-0E4D31C80F95")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    public interface ITimerEvent {
        
        /// <summary>
        /// RestartTimer is passed by reference in both directions. The implementation sees the
        /// caller's current value, and whatever value it holds when TimerExpired returns is copied
        /// back to the caller.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void TimerExpired([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool RestartTimer);
    }
    
    /// <summary>
    /// The two methods have identical signatures, so only declaration order separates them:
    /// BeforeRedraw takes the first slot and AfterRedraw the second. Swapping the declarations
    /// would swap which method native code reaches.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("2DE1AD04-D3E3-4FC0-BE6D-E47DC8810223")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    public interface IViewUpdateEvents {
        
        /// <summary>
        /// TheViews and TheModels are SAFEARRAYs passed by reference, so an implementation that
        /// assigns a new array to either parameter hands that array back to the caller. DrawMode is
        /// copied in only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void BeforeRedraw(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array TheViews, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array TheModels, 
                    [System.Runtime.InteropServices.InAttribute()] MsdDrawingMode DrawMode);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        void AfterRedraw(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array TheViews, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref System.Array TheModels, 
                    [System.Runtime.InteropServices.InAttribute()] MsdDrawingMode DrawMode);
    }
    
    /// <summary>
    /// A COM interface with one method, declared with its own IID. Its type-library flags differ
    /// from those of the event interfaces above, and they are copied here as they stand.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("4DEBB6D3-B1CE-4286-A821-EC5BAD2903B7")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface IWindowsKeyMessageEvents {
        
        /// <summary>
        /// All six integers are copied in only, and Handled is the one value that flows back.
        /// Whatever the implementation leaves in Handled becomes the caller's value when the call
        /// returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void PreProcessMessage(
                    [System.Runtime.InteropServices.InAttribute()] int WindowHWND, 
                    [System.Runtime.InteropServices.InAttribute()] int MessageNumber, 
                    [System.Runtime.InteropServices.InAttribute()] int wParam, 
                    [System.Runtime.InteropServices.InAttribute()] int lParam, 
                    [System.Runtime.InteropServices.InAttribute()] int X, 
                    [System.Runtime.InteropServices.InAttribute()] int Y, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref bool Handled);
    }
    
    /// <summary>
    /// A single-method enumerator interface whose Next method returns views in batches.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("57EA6480-F2B9-11D4-A8EA-00508B4D8FED")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface I_ViewEnum {
        
        /// <summary>
        /// Views is the requested count and is copied in. The callee writes a VARIANT into
        /// ViewArray and a count into CountReturned, so callers should size their loop by
        /// CountReturned rather than assume the request was met.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void Next([System.Runtime.InteropServices.InAttribute()] uint Views, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object ViewArray, out uint CountReturned);
    }
    
    /// <summary>
    /// A COM class bound to the class GUID in its Guid attribute. Constructing it with new asks COM
    /// to create the object registered under that GUID, and if nothing is registered the
    /// constructor throws a COMException. ClassInterfaceType.None means no class interface is
    /// built, so each extern member is reached through the COM interfaces the class lists.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(2)))]
    [System.Runtime.InteropServices.GuidAttribute("D45EE2FB-CBCD-49E8-9596-A1D9F58C2A30")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class InterpolationCurveClass : _InterpolationCurve, InterpolationCurve {
        
        /// <summary>
        /// pVal is passed by address, so anything the callee writes through that pointer lands in
        /// the caller's int. Size is copied in only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(65)))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        public virtual extern void _GetCurveData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int pVal, [System.Runtime.InteropServices.InAttribute()] int Size);
        
        /// <summary>
        /// C# can declare only a default indexer, not a named one, so the indexed FitPoint property
        /// appears as this get_ method paired with set_FitPoint. Both share one DispId, which is
        /// how COM pairs a property get with its put.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        public virtual extern Point3d get_FitPoint([System.Runtime.InteropServices.InAttribute()] int Index);
        
        /// <summary>
        /// Index selects the point and is copied in. The new Point3d is passed by reference in both
        /// directions, so any change the callee makes to it is copied back into the caller's
        /// variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        public virtual extern void set_FitPoint(
                    [System.Runtime.InteropServices.InAttribute()] int Index, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point3d);
        
        /// <summary>
        /// The result is a SAFEARRAY of VT_RECORD elements of type Point3d, so each element arrives
        /// as a Point3d value. The managed Point3d layout must match the record described in the
        /// type library, or the elements are read with the wrong offsets.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743820)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point3d))]
        public virtual extern System.Array GetFitPoints();
        
        /// <summary>
        /// This uses the same Point3d record SAFEARRAY format as GetFitPoints. Because FitPoints is
        /// in/out by reference, the callee may replace the array, and the caller's variable then
        /// refers to the returned array.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        public virtual extern void SetFitPoints(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point3d))] ref System.Array FitPoints);
        
        /// <summary>
        /// StartTangent is a get/put pair on one DispId, split into two methods. The getter returns
        /// Point3d by value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743822)]
        public virtual extern Point3d get_StartTangent();
        
        /// <summary>
        /// The setter takes the Point3d by reference, in and out, so the caller must pass a
        /// variable rather than an expression. Any change the callee makes is written back to that
        /// variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743822)]
        public virtual extern void set_StartTangent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point3d);
        
        /// <summary>
        /// EndTangent uses the same get/put pattern as StartTangent, with its own DispId.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
        public virtual extern Point3d get_EndTangent();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName()]
        [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
        public virtual extern void set_EndTangent([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point3d);
        
        /// <summary>
        /// No MarshalAs fixes the element type of this array, unlike GetFitPoints. Callers should
        /// check the element type of the returned System.Array before casting it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743826)]
        public virtual extern System.Array GetParameters();
        
        /// <summary>
        /// The result comes back as a plain interface pointer, which the runtime wraps in a runtime
        /// callable wrapper typed as InterpolationCurve.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743827)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern InterpolationCurve Copy();
    }
    
    /// <summary>
    /// A dual COM interface, so declaration order sets its vtable slots. Getters and setters of
    /// each property take consecutive slots, getter first.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("9DFFE7B0-C996-4D3F-817A-4B82D19B768A")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4288)))]
    public interface IntersectableElement {
        
        /// <summary>
        /// This follows the same pattern as _GetCurveData: pVal is passed by address and Size is
        /// copied in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(65)))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        void _GetElementData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int pVal, [System.Runtime.InteropServices.InAttribute()] int Size);
        
        /// <summary>
        /// The points come back as a SAFEARRAY of Point3d records. Rotation is in and out, so the
        /// callee may overwrite the caller's matrix.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point3d))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        System.Array GetIntersectionPoints(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] _Element Intersector, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Matrix3d Rotation);
        
        /// <summary>
        /// Unlike GetIntersectionPoints, Matrix is marked In only. The marshaler is therefore not
        /// asked to copy changes back into the caller's matrix.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType=System.Runtime.InteropServices.VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(Point3d))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
        System.Array GetIntersectionPointsOnIntersector(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] _Element Intersector, 
                    [System.Runtime.InteropServices.InAttribute()] ref Matrix3d Matrix);
        
        /// <summary>
        /// This method and ProjectPointOnPerpendicular2 have the same parameter list but separate
        /// DispIds and slots. Callers pick one by name, and neither delegates to the other here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        Point3d ProjectPointOnPerpendicular(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Matrix3d Rotation);
        
        /// <summary>
        /// Point and ClosePoint are in/out, so both may be updated in place. Rotation is In only,
        /// and the projected point is returned by value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        Point3d ProjectPointOnTangent(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d ClosePoint, 
                    [System.Runtime.InteropServices.InAttribute()] ref Matrix3d Rotation);
        
        /// <summary>
        /// Point, BiasPoint and Rotation are all In only. The caller's structs are only read by the
        /// marshaler, and the result comes back as the return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        Point3d ProjectPointOnPerpendicular1(
                    [System.Runtime.InteropServices.InAttribute()] ref Point3d Point, 
                    [System.Runtime.InteropServices.InAttribute()] ref Point3d BiasPoint, 
                    [System.Runtime.InteropServices.InAttribute()] ref Matrix3d Rotation);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        Point3d ProjectPointOnPerpendicular2(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Point3d Point, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref Matrix3d Rotation);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        int MdlElementRef();
        
        /// <summary>
        /// The int result is returned unconverted. Unlike GetPicture and DrawToFile on
        /// LineStyleClass, DrawBackGround has no default value here, so callers must always pass
        /// it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        int DrawToEnhancedMetafile(
                    [System.Runtime.InteropServices.InAttribute()] int Width, 
                    [System.Runtime.InteropServices.InAttribute()] int Height, 
                    [System.Runtime.InteropServices.InAttribute()] bool DrawBackGround);
        
        /// <summary>
        /// ApplicationName is passed as a BSTR and serves as the key. The returned XDataObject
        /// arrives as an interface pointer wrapped in a runtime callable wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        XDataObject GetXData1([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ApplicationName);
        
        /// <summary>
        /// SetXData1 pairs with GetXData1 through the same ApplicationName key. NewXData is passed
        /// as a typed interface pointer, not through IDispatch.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        void SetXData1([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ApplicationName, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] XDataObject NewXData);
        
        /// <summary>
        /// IsHighlighted is a get/put pair on one DispId. The getter's slot comes before the
        /// setter's, so the two accessors must stay in this order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
        bool IsHighlighted {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743819)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// Transparency crosses COM as a plain double in both directions. No range is enforced on
        /// the managed side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
        double Transparency {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743821)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// ParentID has only a getter, so it is read-only. The DLong struct is returned by value.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743823)]
        DLong ParentID {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743823)]
            get;
        }
        
        /// <summary>
        /// DisplayPriority is a get/put pair of plain ints. Its DispIds follow the pattern of
        /// IsHighlighted and Transparency.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
        int DisplayPriority {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
            get;
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610743824)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// IsSmartSolidElement is a read-only bool. Its getter carries type-library function flags
        /// that are copied here unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743826)]
        bool IsSmartSolidElement {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(1024)))]
            [System.Runtime.InteropServices.DispIdAttribute(1610743826)]
            get;
        }
        
        /// <summary>
        /// Line style parameters are read and written through this method and
        /// SetLineStyleParameters rather than through a property. Both pass a LineStyleParameters
        /// interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743828)]
        LineStyleParameters GetLineStyleParameters();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743829)]
        void SetLineStyleParameters([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] LineStyleParameters Parameters);
    }
    
    /// <summary>
    /// Another class created by COM from its GUID. Its extern members are routed through the
    /// _LineStyle and LineStyle interfaces it lists.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("AD9AE526-0E25-4037-A0D8-8A931261449E")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class LineStyleClass : _LineStyle, LineStyle {
        
        /// <summary>
        /// The name of the line style.
        /// </summary>
        public virtual extern string Name {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// _GetLineStyleData uses the same address-and-size pattern as _GetCurveData.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(65)))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        public virtual extern void _GetLineStyleData([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int pVal, [System.Runtime.InteropServices.InAttribute()] int Size);
        
        /// <summary>
        /// The picture comes back as a bare IUnknown in an object, so callers must cast it to a
        /// concrete interface before using it. DrawBackGround defaults to false when omitted.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        public virtual extern object GetPicture(
                    [System.Runtime.InteropServices.InAttribute()] int Width, 
                    [System.Runtime.InteropServices.InAttribute()] int Height, 
                    [System.Runtime.InteropServices.InAttribute()] bool DrawBackGround = false);
        
        /// <summary>
        /// FileName is passed as a BSTR. As with GetPicture, leaving out DrawBackGround passes
        /// false.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        public virtual extern void DrawToFile(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, 
                    [System.Runtime.InteropServices.InAttribute()] int Width, 
                    [System.Runtime.InteropServices.InAttribute()] int Height, 
                    [System.Runtime.InteropServices.InAttribute()] bool DrawBackGround = false);
    }
    
    /// <summary>
    /// The members fall into three groups: width, shift and corner. Each group has setters and a
    /// Clear method, and every call returns void, so the current mode cannot be read back through
    /// this class.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("0DD0DEE7-B98F-4ADD-B3D5-E2ACE029E68F")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class LineStyleParametersClass : _LineStyleParameters, LineStyleParameters {
        
        /// <summary>
        /// Two widths are passed by value. SetConstantWidthMode takes one, and ClearWidthMode
        /// closes the width group.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        public virtual extern void SetTaperedWidthMode([System.Runtime.InteropServices.InAttribute()] double StartWidth, [System.Runtime.InteropServices.InAttribute()] double EndWidth);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743809)]
        public virtual extern void SetConstantWidthMode([System.Runtime.InteropServices.InAttribute()] double Width);
        
        /// <summary>
        /// ClearIsScaled is a standalone clear method with no matching setter in this class.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743810)]
        public virtual extern void ClearWidthMode();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        public virtual extern void ClearIsScaled();
        
        /// <summary>
        /// The shift group begins here. SetDistanceShiftMode and SetFractionShiftMode each take a
        /// double, while SetCenteredShiftMode takes nothing.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        public virtual extern void SetDistanceShiftMode([System.Runtime.InteropServices.InAttribute()] double Distance);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743813)]
        public virtual extern void SetFractionShiftMode([System.Runtime.InteropServices.InAttribute()] double Fraction);
        
        /// <summary>
        /// SetCenteredShiftMode is followed by ClearShiftMode, which ends the shift group.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743814)]
        public virtual extern void SetCenteredShiftMode();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743815)]
        public virtual extern void ClearShiftMode();
        
        /// <summary>
        /// SetBreakAtCorners and SetRunThroughCorners take no arguments. ClearCornerMode ends the
        /// corner group.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743816)]
        public virtual extern void SetBreakAtCorners();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743817)]
        public virtual extern void SetRunThroughCorners();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743818)]
        public virtual extern void ClearCornerMode();
    }
    
    /// <summary>
    /// Because this class implements IEnumerable, C# foreach can walk the collection through
    /// GetEnumerator.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("734FD5DE-559C-43E1-BE58-F213DD184A08")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class LineStylesClass : _LineStyles, LineStyles, System.Collections.IEnumerable {
        
        /// <summary>
        /// The custom marshaler wraps the COM enumerator in a managed IEnumerator. Each item comes
        /// back as an object, which foreach casts to the declared loop variable type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-4)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(1088)))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
        
        /// <summary>
        /// PreviouslyFoundLineStyle is marked Optional, so C# callers may leave it out, and in that
        /// case null is passed. NamePattern is passed as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610743811)]
        public virtual extern LineStyle Find(
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NamePattern, 
                    [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.Optional()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] LineStyle PreviouslyFoundLineStyle);
        
        /// <summary>
        /// Refresh takes and returns nothing. Its effect shows only in later calls on the
        /// collection.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.TypeLibFuncAttribute(((short)(64)))]
        [System.Runtime.InteropServices.DispIdAttribute(1610743812)]
        public virtual extern void Refresh();
        
        /// <summary>
        /// The default member: the line style of the given name.
        /// </summary>
        public virtual extern LineStyle this[object Index] {
            // Index is typed object, so it crosses as a VARIANT and the callee decides how to read
            // it. A value the callee cannot resolve surfaces as an exception from the failing
            // HRESULT.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
    }
    
    /// <summary>
    /// The fields are laid out sequentially with 8-byte packing to match the native record.
    /// Reordering RowX, RowY and RowZ would change which row native code reads at each offset.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    [System.Runtime.InteropServices.GuidAttribute("1DC0E639-5682-464A-8C8B-238A93CA0BFB")]
    public struct Matrix3d {
        
        public Point3d RowX;
        
        public Point3d RowY;
        
        public Point3d RowZ;
    }
    
    /// <summary>
    /// The string field makes this struct non-blittable, so the marshaler copies it whenever it
    /// crosses to native code and allocates a BSTR for Label. Field order and the 8-byte packing
    /// must match the native record.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(global::System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    [System.Runtime.InteropServices.GuidAttribute("C933D549-EA96-464B-8430-7402B2F84BB7")]
    public struct MeasurementUnit {
        
        /// <summary>
        /// Measurement System
        /// </summary>
        public MsdMeasurementSystem System;
        
        /// <summary>
        /// Valid if System is msdMeasurementSystemBase
        /// </summary>
        public MsdMeasurementBase Base;
        
        /// <summary>
        /// Factor to convert from BASE to Units
        /// </summary>
        public double UnitsPerBaseNumerator;
        
        /// <summary>
        /// Factor to convert from BASE to Units
        /// </summary>
        public double UnitsPerBaseDenominator;
        
        /// <summary>
        /// Unit Label
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Label;
    }
    
    /// <summary>
    /// This struct uses 4-byte packing, unlike the 8-byte structs around it. Changing the Pack
    /// value or the field order moves Priority to a different offset than native code expects.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.GuidAttribute("0E677F16-9AF6-4981-93D9-DA746BAACF92")]
    public struct MessageCenterMessage {
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Message;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Details;
        
        public MsdMessageCenterPriority Priority;
    }
    
    /// <summary>
    /// The members take consecutive values from 0 to 3. A cast from an int outside that range still
    /// compiles, but it yields an unnamed value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("BEAB4D05-5BF7-4FE2-8A0F-092674B1B5D6")]
    public enum MsdACSType {
        
        msdACSTypeNone = 0,
        
        msdACSTypeRectangular = 1,
        
        msdACSTypeCylindrical = 2,
        
        msdACSTypeSpherical = 3,
    }
    
    /// <summary>
    /// The non-zero members are distinct powers of two, so they can be combined with a bitwise OR,
    /// and 0 means none. For example, TrueScale | ElementsVisible is 1 | 4 = 5. Because the enum
    /// has no Flags attribute, ToString on 5 prints "5" rather than the member names.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("9173358D-67F7-4194-87B8-B890AA3AC96B")]
    public enum MsdAddAttachmentFlags {
        
        msdAddAttachmentFlagNone = 0,
        
        msdAddAttachmentFlagTrueScale = 1,

        msdAddAttachmentFlagCoincidentWorld = 2,
        
        msdAddAttachmentElementsVisible = 4,
    }
    
    /// <summary>
    /// Each member's value equals the digit at the end of its name, so an int from 0 to 8 casts
    /// straight to the matching member. The value 9 or anything higher has no name here.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("7FD5D697-5356-43DD-A981-5D0AEA8B2DD9")]
    public enum MsdAngleAccuracy {
        
        msdAngleAccuracy0 = 0,
        
        msdAngleAccuracy1 = 1,
        
        msdAngleAccuracy2 = 2,
        
        msdAngleAccuracy3 = 3,
        
        msdAngleAccuracy4 = 4,
        
        msdAngleAccuracy5 = 5,
        
        msdAngleAccuracy6 = 6,
        
        msdAngleAccuracy7 = 7,
        
        msdAngleAccuracy8 = 8,
    }
}
