/*
 * Wraps a COM class that creates page generators and renders totaller output. Each extern method
 * is forwarded to the COM object. Arguments typed as VARIANT let callers pass any value the COM
 * side accepts for group paths and node counts.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("66589C90-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PageEngineClass : ICRPageEngine, PageEngine
    {
        /// <summary>
        /// Returns a late-bound IDispatch reference as object. DrillDownLevel is optional, so
        /// callers may omit it and the interop layer sends a missing-argument marker instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreatePageGenerator([MarshalAs(UnmanagedType.Struct)] object GroupPath, [MarshalAs(UnmanagedType.Struct), Optional] object DrillDownLevel);
        /// <summary>
        /// MaxNodeCount is a VARIANT while the child number and level count are plain integers, so
        /// only MaxNodeCount can take a non-numeric value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderTotallerETF([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
    }
}
