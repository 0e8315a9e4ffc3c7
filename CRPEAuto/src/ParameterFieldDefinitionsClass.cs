/*
 * Wraps a COM collection of parameter-field definitions. Add creates one from a name and a value
 * type and returns it through IDispatch. Delete removes one by index. GetEnumerator lets foreach
 * walk the set through the new-enum dispatch ID -4.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589A10-8F68-11D0-AA69-00A0C9274B91")]
    public class ParameterFieldDefinitionsClass : ICRParameterFieldDefinitions, ParameterFieldDefinitions, IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([MarshalAs(UnmanagedType.BStr)] string ParameterFieldName, CRFieldValueType ValueType);
        /// <summary>
        /// The managed side does no range check, so the int reaches the COM object exactly as
        /// passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void Delete(int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
