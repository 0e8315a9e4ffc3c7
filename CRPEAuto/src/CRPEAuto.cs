/*
 * Declares C# views of a report engine's COM dispatch interfaces so .NET code can drive the engine
 * through runtime callable wrappers. Each interface is ComImport with a fixed IID in its Guid
 * attribute, so casting a COM object to one of them makes the runtime QueryInterface for that IID.
 * Every method call then goes through IDispatch::Invoke with that member's DispId. Every Add,
 * Create and Drill method returns a bare IDispatch object, which the caller casts to the next
 * interface before using it. Values whose type varies travel as VARIANTs (object marked
 * UnmanagedType.Struct), and text travels as BSTRs.
 */
namespace CRPEAuto
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// InterfaceIsIDispatch makes every call late-bound through
    /// IDispatch::Invoke by DispId; the DispId values, not member order or names, must match the
    /// engine's type library.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589C21-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRDatabaseTable
    {
        /// <summary>
        /// PreserveSig on a dispatch interface does not turn failures into return codes here; an
        /// engine error still arrives as a COMException, so callers should catch rather than test
        /// the bool alone.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        bool TestConnectivity();
        /// <summary>
        /// Optional object parameters left out are passed as Type.Missing, which the engine sees as
        /// a missing VARIANT and keeps its current value for that part of the logon.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetLogOnInfo([In, MarshalAs(UnmanagedType.BStr)] string ServerName, [Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] object Password);
        /// <summary>
        /// DispId 0x11 is 17, directly after SetLogOnInfo's 0x10 (16). Data is sent as a VARIANT
        /// built from the boxed .NET value, so an int goes as VT_I4 and a string as VT_BSTR, tagged
        /// by the integer DataTag.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        void SetPrivateData(int DataTag, [MarshalAs(UnmanagedType.Struct), In] object Data);
        /// <summary>
        /// The returned VARIANT is turned back into a boxed .NET value, for example VT_BSTR into
        /// string. Callers must test its runtime type before casting.
        /// </summary>
        [DispId(0x12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetPrivateData(short VariantType);
        /// <summary>
        /// DispId 0x13 is 19. Unlike SetLogOnInfo, neither string is optional, so every call must
        /// supply both session values as BSTRs.
        /// </summary>
        [DispId(0x13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetSessionInfo([MarshalAs(UnmanagedType.BStr), In] string SessionUserID, [In, MarshalAs(UnmanagedType.BStr)] string SessionPassword);
    }

    /// <summary>
    /// A collection of the engine's database tables. Add creates and returns an item, Delete takes
    /// an int Index, and enumeration walks the items through the engine's DispId -4 enumerator.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665899D1-8F68-11D0-AA69-00A0C9274B91"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRDatabaseTables : System.Collections.IEnumerable
    {
        /// <summary>
        /// Returns the new table as a raw IDispatch object; cast it to ICRDatabaseTable before
        /// calling logon or connectivity methods.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.BStr), In] string Location, [Optional, MarshalAs(UnmanagedType.Struct)] object TableType, [MarshalAs(UnmanagedType.Struct), Optional] object DllName, [Optional, MarshalAs(UnmanagedType.Struct)] object ServerName, [MarshalAs(UnmanagedType.Struct), Optional] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [MarshalAs(UnmanagedType.Struct), Optional] object Password);
        /// <summary>
        /// Index is passed straight to the engine, so whether it is zero- or one-based follows the
        /// engine's collection rules, not .NET's.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM; the custom marshaler wraps the returned IEnumVARIANT so
        /// foreach works over the collection. The marshaler's assembly name pins it to the 2.0
        /// runtime's CustomMarshalers.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// A collection of embedded fields. Unlike the other Add methods, its Add takes an explicit int
    /// Position before the field.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589B51-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICREmbeddedFields : System.Collections.IEnumerable
    {
        /// <summary>
        /// The result is an untyped IDispatch wrapper. Casting it to a specific interface performs
        /// QueryInterface and throws InvalidCastException if the object does not support that IID.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add(int Position, [In, MarshalAs(UnmanagedType.Struct)] object Field);
        /// <summary>
        /// The method is void, so an engine-side failure to delete comes back as an exception, not
        /// as a return value.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        /// <summary>
        /// The new modifier hides the inherited IEnumerable.GetEnumerator, so calls through this
        /// interface type use the DispId -4 declaration. Each Current item is a plain object to be
        /// cast.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Holds two parameterless commands at DispIds 0x1d (29) and 30, which are consecutive numbers
    /// despite the mixed notation.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589A51-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRExportOptions
    {
        /// <summary>
        /// Reset clears export settings on the engine side; PromptForExportOptions shows a dialog,
        /// so it needs an interactive desktop session.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1d)]
        void Reset();
        /// <summary>
        /// The method returns nothing, so no choice made in the dialog comes back to the caller
        /// through this call.
        /// </summary>
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PromptForExportOptions();
    }

    /// <summary>
    /// A collection of field definitions, with Add, Delete by int Index, and a DispId -4
    /// enumerator.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, Guid("66589BA1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRFieldDefinitions : System.Collections.IEnumerable
    {
        /// <summary>
        /// Takes only the field as a VARIANT. There is no position argument as in
        /// ICREmbeddedFields.Add, so placement is up to the engine.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.Struct), In] object Field);
        /// <summary>
        /// The int Index is passed to Invoke as a VT_I4 argument with no range check on the .NET
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void Delete(int Index);
        /// <summary>
        /// Enumerating yields engine objects as object; cast each one before calling members on it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Exposes a single dispatch member, Check, at DispId 10.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589981-8F68-11D0-AA69-00A0C9274B91")]
    public interface ICRFormulaFieldDefinition
    {
        /// <summary>
        /// The engine's VARIANT_BOOL (-1 for true, 0 for false) is converted to a .NET bool by the
        /// interop layer.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        bool Check();
    }

    /// <summary>
    /// A collection of formula field definitions. Unlike the sibling collections, its Delete takes
    /// a VARIANT index rather than an int.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589A01-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRFormulaFieldDefinitions : System.Collections.IEnumerable
    {
        /// <summary>
        /// Both the name and the formula text are required BSTR arguments, passed in that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([In, MarshalAs(UnmanagedType.BStr)] string FormulaFieldName, [MarshalAs(UnmanagedType.BStr), In] string Text);
        /// <summary>
        /// Index is a VARIANT, so the engine receives whatever type the caller boxes, unlike the
        /// int-typed Delete methods on the other collections.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete([In, MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// This has the same DISPID_NEWENUM pattern as the other collections. The custom marshaler
        /// adapts the engine's enumerator to System.Collections.IEnumerator.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Renders one page of output. Both methods return their result as a VARIANT whose shape
    /// depends on the CRRenderResultType argument.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("66589CC1-8F68-11D0-AA69-00A0C9274B91")]
    public interface ICRPage
    {
        /// <summary>
        /// The VARIANT is unboxed by the marshaler, so a VT_BSTR arrives as string and a byte
        /// SAFEARRAY as byte[]. Check the runtime type before casting.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RenderEPF(CRRenderResultType ResultType);
        /// <summary>
        /// The arguments go to Invoke in declaration order: a bool, two enums, the BaseURL as a
        /// BSTR, then the result type.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object RenderHTML(bool IncludeDrillDownLinks, CRHTMLPageStyle PageStyle, CRHTMLToolbarStyle ToolbarStyle, [In, MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
    }

    /// <summary>
    /// The entry point for page output. It creates page generators from a group path and renders
    /// totaller output directly.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589C91-8F68-11D0-AA69-00A0C9274B91"), ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRPageEngine
    {
        /// <summary>
        /// GroupPath is required, while DrillDownLevel may be omitted, in which case a missing
        /// VARIANT is sent. The result must be cast before use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object CreatePageGenerator([In, MarshalAs(UnmanagedType.Struct)] object GroupPath, [MarshalAs(UnmanagedType.Struct), Optional] object DrillDownLevel);
        /// <summary>
        /// StartingChildNumber is an int and PastRootLevels a 16-bit short (range -32768 to 32767).
        /// MaxNodeCount is a VARIANT, so any boxed value is accepted here.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RenderTotallerETF([MarshalAs(UnmanagedType.Struct), In] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [In, MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);
        /// <summary>
        /// Same leading arguments as RenderTotallerETF, followed by OpenGroupPath as a VARIANT, the
        /// drill-down flag, and BaseURL before the result type, for eight parameters in all.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct), In] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct), In] object MaxNodeCount, [MarshalAs(UnmanagedType.Struct), In] object OpenGroupPath, bool IncludeDrillDownLinks, [MarshalAs(UnmanagedType.BStr), In] string BaseURL, CRRenderResultType ResultType);
    }

    /// <summary>
    /// Produces pages, searches, exports and drill-downs. Several members share names and
    /// signatures with ICRPageEngine but are bound to their own DispIds.
    /// </summary>
    [ComImport, Guid("66589CA1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRPageGenerator
    {
        /// <summary>
        /// Returns the engine's int page number for the given VARIANT group path.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        int GetPageNumberForGroup([MarshalAs(UnmanagedType.Struct), In] object GroupPath);
        /// <summary>
        /// Page number and x/y offsets select the point to drill on. The resulting object comes
        /// back untyped and must be cast.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object DrillOnGraph(int PageNumber, int XOffset, int YOffset);
        /// <summary>
        /// PageNumber is a by-reference VARIANT, so C# requires it to be assigned before the call.
        /// The engine can overwrite it, and the caller reads the updated value afterwards alongside
        /// the bool result.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        bool SearchForText([In, MarshalAs(UnmanagedType.BStr)] string Text, CRSearchDirection Direction, [MarshalAs(UnmanagedType.Struct)] ref object PageNumber);
        /// <summary>
        /// Returns the exported output as a VARIANT whose .NET type depends on the chosen
        /// CRRenderResultType.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Export(CRRenderResultType ResultType);
        /// <summary>
        /// Same signature as DrillOnGraph but bound to DispId 12 instead of 8, so the two are
        /// distinct engine calls.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object DrillOnMap(int PageNumber, int XOffset, int YOffset);
        /// <summary>
        /// DispId 13 follows DrillOnMap's 12. The returned subreport object is an untyped IDispatch
        /// wrapper.
        /// </summary>
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object DrillOnSubreport(int PageNumber, int XOffset, int YOffset);
        /// <summary>
        /// Identical signature to ICRPageEngine.RenderTotallerETF, but this interface binds it to
        /// DispId 20 instead of 6. Each declaration only works through its own interface.
        /// </summary>
        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RenderTotallerETF([In, MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct), In] object MaxNodeCount, CRRenderResultType ResultType);
        /// <summary>
        /// DispId 0x15 is 21, versus 7 for the same method on ICRPageEngine.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x15)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct), In] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct), In] object MaxNodeCount, [In, MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [In, MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
        /// <summary>
        /// DispId 0x16 is 22. The parameters match ICRPageEngine.CreatePageGenerator, including the
        /// optional DrillDownLevel that is sent as a missing VARIANT when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x16)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateSubreportPageGenerator([In, MarshalAs(UnmanagedType.Struct)] object GroupPath, [Optional, MarshalAs(UnmanagedType.Struct)] object DrillDownLevel);
    }

    /// <summary>
    /// Offers enumeration only, with no Add or Delete, so pages are reached just by iterating.
    /// </summary>
    [ComImport, Guid("66589CB1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRPages : System.Collections.IEnumerable
    {
        /// <summary>
        /// A foreach over ICRPages resolves to this DispId -4 member through the new redeclaration.
        /// </summary>
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Offers enumeration only, exposed through the same custom marshaler as the other collections.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589B41-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRParagraphs : System.Collections.IEnumerable
    {
        /// <summary>
        /// Each enumerated paragraph arrives as object and needs a cast before members can be
        /// called on it.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Sets a parameter field's current and default values. Both setters take the value as a
    /// VARIANT with an optional ValueType.
    /// </summary>
    [Guid("665899C1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), ComImport]
    public interface ICRParameterFieldDefinition
    {
        /// <summary>
        /// DispId 0x10 is 16. When ValueType is omitted, a missing VARIANT is sent in its place.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        void SetCurrentValue([MarshalAs(UnmanagedType.Struct), In] object CurrentValue, [MarshalAs(UnmanagedType.Struct), Optional] object ValueType);
        /// <summary>
        /// DispId 0x11 is 17, one after SetCurrentValue. The arguments and the optional ValueType
        /// are handled the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        void SetDefaultValue([MarshalAs(UnmanagedType.Struct), In] object DefaultValue, [MarshalAs(UnmanagedType.Struct), Optional] object ValueType);
    }

    /// <summary>
    /// A collection of parameter field definitions, with a typed Add, Delete by int Index, and a
    /// DispId -4 enumerator.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589A11-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRParameterFieldDefinitions : System.Collections.IEnumerable
    {
        /// <summary>
        /// Unlike the other Add methods, the value type is passed as a CRFieldValueType enum rather
        /// than a VARIANT, alongside the name as a BSTR.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.BStr), In] string ParameterFieldName, CRFieldValueType ValueType);
        /// <summary>
        /// The int Index goes to Invoke unchecked, so an invalid index surfaces as an exception
        /// from the engine.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void Delete(int Index);
        /// <summary>
        /// Enumerating returns each parameter field definition as an untyped object to cast.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
