/*
 * Exposes a COM paragraph collection to managed foreach loops. The runtime calls the COM object's
 * new-enum member (-4), and EnumeratorToEnumVariantMarshaler adapts the returned IEnumVARIANT into
 * an IEnumerator.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("66589B40-8F68-11D0-AA69-00A0C9274B91"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ParagraphsClass : ICRParagraphs, Paragraphs, IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
