/*
 * Wraps a creatable COM collection of cross-tab groups so managed code can add, delete and
 * enumerate its entries, with each extern call forwarded by the runtime to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	#region CrossTabGroupsClass
	[ComImport]
	[Guid("66589B90-8F68-11D0-AA69-00A0C9274B91")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class CrossTabGroupsClass : ICRCrossTabGroups, CrossTabGroups, System.Collections.IEnumerable
	{
		/// <summary>
		/// Field goes out as a VARIANT, and the added group comes back as an IDispatch pointer
		/// surfaced as object.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Add([MarshalAs(UnmanagedType.Struct)] [In] object Field);
		
		/// <summary>
		/// Index is passed as a plain int with no range check in this declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		public virtual extern void Delete(int Index);

		/// <summary>
		/// DispId -4 marks the standard new-enum member, so foreach over this class runs through
		/// the marshaled enumerator.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
	#endregion
}
