/*
 * Wraps a COM parameter-field definition with two setters that forward to the COM object. Both
 * take the value as a VARIANT, so any managed value the COM side accepts can be passed.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("665899C0-8F68-11D0-AA69-00A0C9274B91")]
    public class ParameterFieldDefinitionClass : ICRParameterFieldDefinition, ParameterFieldDefinition
    {
        /// <summary>
        /// ValueType is optional in both setters. When it is omitted, the interop layer sends a
        /// missing-argument marker, so no explicit type goes with the value.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void SetCurrentValue([MarshalAs(UnmanagedType.Struct)] object CurrentValue, [MarshalAs(UnmanagedType.Struct), Optional] object ValueType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        public virtual extern void SetDefaultValue([MarshalAs(UnmanagedType.Struct)] object DefaultValue, [MarshalAs(UnmanagedType.Struct), Optional] object ValueType);
    }
}
