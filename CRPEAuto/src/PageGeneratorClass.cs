/*
 * Wraps a COM page-generator class. Its calls reach the COM object with page numbers and X/Y
 * offsets as plain integers and group paths as VARIANTs. The three drill methods and
 * CreateSubreportPageGenerator hand back further COM objects through IDispatch. Export and the
 * render methods return their output as a VARIANT unpacked into an object.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("66589CA0-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PageGeneratorClass : ICRPageGenerator, PageGenerator
    {
        /// <summary>
        /// Takes a VARIANT group path and returns a plain int, with no VARIANT unpacking on the
        /// result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern int GetPageNumberForGroup([MarshalAs(UnmanagedType.Struct)] object GroupPath);
        /// <summary>
        /// DrillOnGraph, DrillOnMap and DrillOnSubreport share one shape: a page number plus X and
        /// Y offsets. Each returns an IDispatch reference wrapped as a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object DrillOnGraph(int PageNumber, int XOffset, int YOffset);
        /// <summary>
        /// PageNumber is passed by reference as a VARIANT, so the COM side can change the caller's
        /// variable. The bool result is separate from that value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern bool SearchForText([MarshalAs(UnmanagedType.BStr)] string Text, CRSearchDirection Direction, [MarshalAs(UnmanagedType.Struct)] ref object PageNumber);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Export(CRRenderResultType ResultType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object DrillOnMap(int PageNumber, int XOffset, int YOffset);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object DrillOnSubreport(int PageNumber, int XOffset, int YOffset);
        /// <summary>
        /// The DispId values identify each member to IDispatch callers and must stay equal to the
        /// COM type's own numbering, including the jump from 13 to 20.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderTotallerETF([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x15)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
        /// <summary>
        /// Has the same optional DrillDownLevel shape as the page engine's CreatePageGenerator, and
        /// the new generator comes back through IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x16)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateSubreportPageGenerator([MarshalAs(UnmanagedType.Struct)] object GroupPath, [MarshalAs(UnmanagedType.Struct), Optional] object DrillDownLevel);
    }
}
