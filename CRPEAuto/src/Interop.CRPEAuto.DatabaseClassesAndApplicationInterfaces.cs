/*
 * Declares the COM wrapper classes for database, formula, field, export and embedded-field
 * objects, plus the dispatch interfaces for the application, areas, cross-tab groups, and the
 * database and its collections. Every method is extern with InternalCall, so the runtime's COM
 * interop makes the call, invoking the member through IDispatch by its DispId. Coclass members
 * carry the DispIds of their interface members; DatabaseClass and ICRDatabase both use 7 and 8.
 * Strings travel as BSTR, object parameters as VARIANT and returned objects as IDispatch.
 * Collections expose their enumerator at DispId -4 through EnumeratorToEnumVariantMarshaler, so
 * foreach works on them.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This is a COM coclass wrapper. ClassInterface None means it exposes only the interfaces it
    /// lists, and every member here has to match its interface declaration by DispId, or dispatch
    /// calls reach the wrong engine method.
    /// </summary>
    [ComImport, Guid("66589940-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class DatabaseClass : ICRDatabase, Database
    {
        /// <summary>
        /// PreserveSig together with InternalCall means the runtime forwards the call straight to
        /// the COM object. The body is supplied by interop, so this member must stay extern and
        /// keep the same DispId as the matching interface method.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        public virtual extern void ConvertDatabaseDriver([In, MarshalAs(UnmanagedType.BStr)] string ToDllName, bool DoConvert);
        /// <summary>
        /// Verify takes no arguments and returns nothing. DispId 8 pairs it with
        /// ICRDatabase.Verify, so a call through either type reaches the same engine method.
        /// </summary>
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Verify();
    }

    /// <summary>
    /// The DispIds on this class run from 15 to 0x13, which is 19, without a gap, and each one pins
    /// one engine method.
    /// </summary>
    [ComImport, Guid("66589C20-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class DatabaseTableClass : ICRDatabaseTable, DatabaseTable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern bool TestConnectivity();
        /// <summary>
        /// Only ServerName is required, and it is sent as a BSTR. DatabaseName, UserID and Password
        /// are optional VARIANTs in that fixed order, because a dispatch call passes them by
        /// position. DispId 0x10 is 16, directly after TestConnectivity's 15.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetLogOnInfo([In, MarshalAs(UnmanagedType.BStr)] string ServerName, [In, MarshalAs(UnmanagedType.Struct), Optional] object DatabaseName, [MarshalAs(UnmanagedType.Struct), Optional, In] object UserID, [Optional, MarshalAs(UnmanagedType.Struct), In] object Password);
        /// <summary>
        /// DataTag goes as a plain int and Data as a VARIANT, so the engine receives whatever
        /// VARIANT type the managed value converts to.
        /// </summary>
        [DispId(0x11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetPrivateData(int DataTag, [In, MarshalAs(UnmanagedType.Struct)] object Data);
        /// <summary>
        /// VariantType is a 16-bit short, and the VARIANT result is unwrapped into a managed
        /// object, so a caller has to cast it to the type it expects.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x12)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetPrivateData(short VariantType);
        /// <summary>
        /// Both session values are required BSTRs, unlike the optional VARIANT credentials of
        /// SetLogOnInfo. DispId 0x13 is 19.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetSessionInfo([MarshalAs(UnmanagedType.BStr), In] string SessionUserID, [In, MarshalAs(UnmanagedType.BStr)] string SessionPassword);
    }

    /// <summary>
    /// Listing IEnumerable alongside the COM interfaces lets foreach run on the class reference
    /// itself, with the one GetEnumerator below serving both.
    /// </summary>
    [ComImport, Guid("66589C50-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class DatabaseFieldDefinitionsClass : ICRDatabaseFieldDefinitions, DatabaseFieldDefinitions, IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard COM DISPID_NEWENUM slot, so the custom marshaler wraps the
        /// engine's IEnumVARIANT as a .NET IEnumerator; this is what lets foreach walk the
        /// collection, and changing the DispId or dropping the marshaler breaks enumeration.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Enumeration is set up the same way as on DatabaseFieldDefinitionsClass, and the class
    /// declares nothing beyond GetEnumerator.
    /// </summary>
    [ComImport, Guid("66589C30-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DatabaseLinksClass : ICRDatabaseLinks, DatabaseLinks, IEnumerable
    {
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// This class is also enumerated only through DispId -4. Unlike the formula and field
    /// collections, it declares no Add or Delete.
    /// </summary>
    [ComImport, Guid("66589C40-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DatabaseParametersClass : ICRDatabaseParameters, DatabaseParameters, IEnumerable
    {
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// FormulaFieldDefinitionClass declares only Check. Its Guid, 66589980-…, is the creatable
    /// class ID, distinct from the interface's 66589981-….
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("66589980-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class FormulaFieldDefinitionClass : ICRFormulaFieldDefinition, FormulaFieldDefinition
    {
        /// <summary>
        /// The result arrives as a bool, so a caller must test it, because nothing in this
        /// declaration turns a false result into an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern bool Check();
    }

    /// <summary>
    /// Add, Delete and GetEnumerator use DispIds 5, 6 and -4, the same trio used by the other
    /// editable collections in this file and by ICRCrossTabGroups.
    /// </summary>
    [ComImport, Guid("66589A00-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class FormulaFieldDefinitionsClass : ICRFormulaFieldDefinitions, FormulaFieldDefinitions, IEnumerable
    {
        /// <summary>
        /// Both names go as BSTRs, and the new formula comes back as an untyped IDispatch object.
        /// Casting it to FormulaFieldDefinition queries the COM object for that interface.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([MarshalAs(UnmanagedType.BStr), In] string FormulaFieldName, [MarshalAs(UnmanagedType.BStr), In] string Text);
        /// <summary>
        /// Index goes as a VARIANT rather than an int, unlike the Delete methods on the other
        /// collections here, so the VARIANT type sent follows the managed value passed.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete([MarshalAs(UnmanagedType.Struct), In] object Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [ComImport, Guid("66589BA0-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class FieldDefinitionsClass : ICRFieldDefinitions, FieldDefinitions, IEnumerable
    {
        /// <summary>
        /// Field is sent as a VARIANT, and the added item comes back as an IDispatch object that a
        /// caller casts to the interface it needs.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([In, MarshalAs(UnmanagedType.Struct)] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        public virtual extern void Delete(int Index);
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [ComImport, Guid("66589A50-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ExportOptionsClass : ICRExportOptions, ExportOptions
    {
        /// <summary>
        /// DispIds 0x1d and 30 are consecutive, 29 and 30.
        /// </summary>
        [DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Reset();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        public virtual extern void PromptForExportOptions();
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("665899D0-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DatabaseTablesClass : ICRDatabaseTables, DatabaseTables, IEnumerable
    {
        /// <summary>
        /// Location is the only required argument. The six optional VARIANTs follow in a fixed
        /// positional order, so supplying only Password means either passing placeholders for
        /// TableType through UserID or using named arguments in C#.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([In, MarshalAs(UnmanagedType.BStr)] string Location, [Optional, MarshalAs(UnmanagedType.Struct), In] object TableType, [MarshalAs(UnmanagedType.Struct), In, Optional] object DllName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object ServerName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct), In] object UserID, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Password);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete(int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("66589B50-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class EmbeddedFieldsClass : ICREmbeddedFields, EmbeddedFields, IEnumerable
    {
        /// <summary>
        /// Position comes before Field as a plain int. Field is sent as a VARIANT, and the new item
        /// comes back as IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add(int Position, [In, MarshalAs(UnmanagedType.Struct)] object Field);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Delete(int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    /// <summary>
    /// TypeLibType 4112 marks this as a dispatch-only interface, so every call is routed by DispId
    /// through IDispatch rather than by vtable slot. The DispId values, not the declaration order,
    /// decide which engine method runs.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589881-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRApplication
    {
        /// <summary>
        /// ReportFileName is a required BSTR and OpenMethod an optional VARIANT. The report comes
        /// back as an IDispatch object, which a cast to Report turns into the typed interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object OpenReport([In, MarshalAs(UnmanagedType.BStr)] string ReportFileName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object OpenMethod);
        /// <summary>
        /// DllName and ServerName are required BSTRs, followed by three optional VARIANTs:
        /// DatabaseName, UserID and Password.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void LogOnServer([In, MarshalAs(UnmanagedType.BStr)] string DllName, [In, MarshalAs(UnmanagedType.BStr)] string ServerName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password);
        /// <summary>
        /// LogOffServer has exactly LogOnServer's parameter list, so the same five values can be
        /// passed to both.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void LogOffServer([In, MarshalAs(UnmanagedType.BStr)] string DllName, [In, MarshalAs(UnmanagedType.BStr)] string ServerName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [In, Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [In, Optional, MarshalAs(UnmanagedType.Struct)] object Password);
        /// <summary>
        /// ReportType is a CRReportKind enum, marshalled as its underlying integer type. The six
        /// label and gap arguments after it are optional VARIANTs, sent by position.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateReport(CRReportKind ReportType, [In, Optional, MarshalAs(UnmanagedType.Struct)] object LabelNumber, [In, Optional, MarshalAs(UnmanagedType.Struct)] object LabelWidth, [In, Optional, MarshalAs(UnmanagedType.Struct)] object LabelHeight, [In, Optional, MarshalAs(UnmanagedType.Struct)] object HorizontalGap, [In, Optional, MarshalAs(UnmanagedType.Struct)] object VerticalGap, [In, Optional, MarshalAs(UnmanagedType.Struct)] object DownThenAcross);
        /// <summary>
        /// Key, the only argument, is a required BSTR, and no value is returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void EnableFeatures([In, MarshalAs(UnmanagedType.BStr)] string Key);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void ClearError();
        /// <summary>
        /// CanClose returns a bool, and its DispId 11 ends this interface's run from 5 to 11.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        bool CanClose();
    }

    /// <summary>
    /// Areas can only be enumerated, since no Add, Delete or other member is declared.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665898D1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRAreas : IEnumerable
    {
        /// <summary>
        /// The new modifier hides IEnumerable.GetEnumerator so that the call goes through the COM
        /// DISPID_NEWENUM member instead of a managed implementation.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589B91-8F68-11D0-AA69-00A0C9274B91")]
    public interface ICRCrossTabGroups : IEnumerable
    {
        /// <summary>
        /// Add takes the field as a VARIANT and returns the new group as IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([In, MarshalAs(UnmanagedType.Struct)] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void Delete(int Index);
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// ICRDatabase declares only ConvertDatabaseDriver and Verify, with DispIds 7 and 8, matching
    /// DatabaseClass.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589941-8F68-11D0-AA69-00A0C9274B91")]
    public interface ICRDatabase
    {
        /// <summary>
        /// The BSTR ToDllName and the plain bool DoConvert are marshalled as declared.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void ConvertDatabaseDriver([MarshalAs(UnmanagedType.BStr), In] string ToDllName, bool DoConvert);
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Verify();
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589C51-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRDatabaseFieldDefinitions : IEnumerable
    {
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589C31-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRDatabaseLinks : IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Like ICRDatabaseFieldDefinitions and ICRDatabaseLinks, this interface only enumerates. Its
    /// Guid, 66589C41-…, is the one that DatabaseParameters extends.
    /// </summary>
    [ComImport, Guid("66589C41-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRDatabaseParameters : IEnumerable
    {
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }
}
