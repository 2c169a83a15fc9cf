/*
 * Declares COM interop interfaces that let .NET code drive MicroStation objects: one sets the
 * width, shift and corner modes of line style parameters, one enumerates and searches a line style
 * collection, and one builds include and exclude filters for locating elements. None has a body,
 * because each method is marked InternalCall inside a ComImport interface, so the runtime's COM
 * interop forwards every call to the unmanaged object. Method order and DispIds must stay as
 * declared, since the runtime binds by vtable position and by dispatch id.
 */
namespace MicroStationDGN
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Width, shift and corner settings each have one or more Set methods plus a Clear method, so a
    /// mode can be switched off again rather than only replaced.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10c0), Guid("25C05802-EEAA-43D6-BEA2-572DE5D575AE")]
    public interface _LineStyleParameters
    {
        /// <summary>
        /// Start and end widths are passed separately here, while a constant width uses the
        /// single-argument method below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void SetTaperedWidthMode([In] double StartWidth, [In] double EndWidth);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        void SetConstantWidthMode([In] double Width);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        void ClearWidthMode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020003)]
        void ClearIsScaled();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004)]
        void SetDistanceShiftMode([In] double Distance);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020005)]
        void SetFractionShiftMode([In] double Fraction);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)]
        void SetCenteredShiftMode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020007)]
        void ClearShiftMode();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)]
        void SetBreakAtCorners();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020009)]
        void SetRunThroughCorners();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000a)]
        void ClearCornerMode();
    }

    /// <summary>
    /// Extends IEnumerable so the collection works with foreach, and the new GetEnumerator below
    /// hides the inherited one to supply the COM enumerator.
    /// </summary>
    [ComImport, TypeLibType((short) 0x10c0), Guid("F5C8BA67-622D-4AFC-9C89-05ABC2358730")]
    public interface _LineStyles : IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM new-enum member, and the custom marshaler wraps the
        /// returned enumerator as a .NET IEnumerator, so foreach over the collection depends on
        /// this attribute line.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x440)][return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        /// <summary>
        /// NamePattern is sent as a BSTR, and the second argument may be omitted, which lets a
        /// caller pass an earlier result back in alongside the pattern.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020003)][return: MarshalAs(UnmanagedType.Interface)]
        LineStyle Find([In, MarshalAs(UnmanagedType.BStr)] string NamePattern, [Optional, In, MarshalAs(UnmanagedType.Interface)] LineStyle PreviouslyFoundLineStyle);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020004), TypeLibFunc((short) 0x40)]
        void Refresh();
    }

    /// <summary>
    /// Classes and types each get an ExcludeAll reset plus per-item Include and Exclude calls,
    /// levels get ExcludeAllLevels here, and the argument-free IncludeOnly methods each restrict by
    /// one element property.
    /// </summary>
    [ComImport, Guid("86EF29D9-84E2-11D5-A970-00508B4D8FED"), TypeLibType((short) 0x1040)]
    public interface _LocateCriteria
    {
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020000)]
        void ExcludeAllClasses();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020001)]
        void ExcludeAllLevels();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020002)]
        void ExcludeAllTypes();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020003)]
        void ExcludeClass([In] MsdElementClass ElemClass);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020005)]
        void ExcludeType([In] MsdElementType Type);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020006)]
        void IncludeClass([In] MsdElementClass ElemClass);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020008)]
        void IncludeOnlyHole();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020009)]
        void IncludeOnlyLocked();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000a)]
        void IncludeOnlyModified();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000b)]
        void IncludeOnlyNew();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000c)]
        void IncludeOnlyNonPlanar();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000d)]
        void IncludeOnlyNonSnappable();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000e)]
        void IncludeOnlyOld();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6002000f)]
        void IncludeOnlyPlanar();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020010)]
        void IncludeOnlySnappable();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020011)]
        void IncludeOnlySolid();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020012)]
        void IncludeOnlyUnlocked();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020013)]
        void IncludeOnlyUnmodified();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60020014)]
        void IncludeType([In] MsdElementType Type);
        /// <summary>
        /// pVal is marshalled both ways as a single int passed by reference, while Size travels in
        /// as a plain value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc((short) 0x41), DispId(0x60020015)]
        void _GetLocateCriteriaData([In, Out] ref int pVal, [In] int Size);
    }
}
