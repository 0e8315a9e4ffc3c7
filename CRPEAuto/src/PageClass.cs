/*
 * Wraps a COM class whose two render methods have no managed body; the runtime forwards each call
 * to the COM object, and the VARIANT it returns is unpacked into an object.
 */
namespace CRPEAuto
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("66589CC0-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class PageClass : ICRPage, Page
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderEPF(CRRenderResultType ResultType);
        /// <summary>
        /// BaseURL crosses as a BSTR, and the result comes back as whatever managed type the
        /// VARIANT holds.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object RenderHTML(bool IncludeDrillDownLinks, CRHTMLPageStyle PageStyle, CRHTMLToolbarStyle ToolbarStyle, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
    }
}
