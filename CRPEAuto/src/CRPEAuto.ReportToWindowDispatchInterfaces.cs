/*
 * Declares late-bound COM dispatch interfaces through which managed code drives an external report
 * engine: a report, its sections and their report objects, sort fields, summary field definitions,
 * tab stops, text objects, preview views and windows, and subreport links. Each interface is
 * imported by its GUID, and every call goes through IDispatch::Invoke using the DispId on the
 * member. So the DispId values, not the order of declaration, must agree with the server's type
 * library. Methods that create or open something return a plain IDispatch-backed object, which the
 * caller casts to the interface it needs; the cast performs a QueryInterface on the server. The
 * collection interfaces expose DispId -4, so foreach can walk them through a marshaled
 * IEnumVARIANT.
 */
namespace CRPEAuto {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The GUID is the interface ID the runtime asks the server for when a wrapper is cast to
    /// ICRReport. FHidden keeps the interface out of type-library browsers, and FDispatchable marks
    /// it as callable through IDispatch.
    /// </summary>
    [Guid("66589891-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRReport {
        
        /// <summary>
        /// ConditionField crosses as a VARIANT, so any value the server accepts as a field can be
        /// passed. GroupNumber crosses as a 16-bit VT_I2, so only -32768..32767 can be expressed.
        /// The two enums travel as their integer values.
        /// </summary>
        [DispId(31)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AddGroup(short GroupNumber, [MarshalAs(UnmanagedType.Struct)] object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection);
        
        [DispId(32)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteGroup(short GroupNumber);
        
        /// <summary>
        /// All seven arguments are VARIANTs marked optional. An omitted one goes to the server as a
        /// missing argument (Type.Missing, sent as VT_ERROR with DISP_E_PARAMNOTFOUND), so the
        /// server applies its own default. The result arrives as an IDispatch wrapper typed object,
        /// and the caller must cast it to the interface the server actually returns.
        /// </summary>
        [DispId(33)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Preview([Optional()] [MarshalAs(UnmanagedType.Struct)] object Title, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Left, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Top, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Width, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Height, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Style, [Optional()] [MarshalAs(UnmanagedType.Struct)] object ParentWindow);
        
        /// <summary>
        /// PromptUser is an optional VARIANT; leaving it out lets the server decide whether to
        /// prompt.
        /// </summary>
        [DispId(34)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Export([Optional()] [MarshalAs(UnmanagedType.Struct)] object PromptUser);
        
        [DispId(35)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void CancelPrinting();
        
        /// <summary>
        /// The name crosses as a BSTR, and the opened subreport comes back as an IDispatch wrapper
        /// for the caller to cast.
        /// </summary>
        [DispId(36)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object OpenSubreport([MarshalAs(UnmanagedType.BStr)] string SubreportName);
        
        [DispId(37)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DiscardSavedData();
        
        /// <summary>
        /// All three arguments are BSTRs given in driver, printer, port order. Because they share
        /// one type, swapping them still compiles, and only the server can detect the mistake.
        /// </summary>
        [DispId(38)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SelectPrinter([MarshalAs(UnmanagedType.BStr)] string DriverName, [MarshalAs(UnmanagedType.BStr)] string PrinterName, [MarshalAs(UnmanagedType.BStr)] string PortName);
        
        /// <summary>
        /// Each argument is an optional VARIANT, so its boxed value decides the variant type. For
        /// example, passing the int 2 for NumberOfCopy sends VT_I4 with the value 2, and omitting
        /// StartPageNumber sends a missing argument.
        /// </summary>
        [DispId(39)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintOut([Optional()] [MarshalAs(UnmanagedType.Struct)] object PromptUser, [Optional()] [MarshalAs(UnmanagedType.Struct)] object NumberOfCopy, [Optional()] [MarshalAs(UnmanagedType.Struct)] object Collated, [Optional()] [MarshalAs(UnmanagedType.Struct)] object StartPageNumber, [Optional()] [MarshalAs(UnmanagedType.Struct)] object StopPageNumber);
        
        [DispId(40)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearError();
        
        /// <summary>
        /// The target path crosses as a BSTR; how the server handles an existing file is decided on
        /// its side.
        /// </summary>
        [DispId(41)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Save([MarshalAs(UnmanagedType.BStr)] string ReportFileName);
        
        [DispId(42)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ReadRecords();
    }
    
    /// <summary>
    /// This collection offers nothing but enumeration, so its items can only be reached by walking
    /// it with foreach.
    /// </summary>
    [Guid("66589911-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRReportObjects : System.Collections.IEnumerable {
        
        /// <summary>
        /// DispId -4 is DISPID_NEWENUM. The server returns an IEnumVARIANT, and
        /// EnumeratorToEnumVariantMarshaler wraps it as an IEnumerator, so foreach yields each
        /// element as an object. The marshaler is named by its full assembly-qualified type so the
        /// runtime can load it, and appending the empty string does not change that name.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Acts as a factory for report objects placed in one section: each Create method returns the
    /// new object as an IDispatch wrapper, and DeleteReportObject removes one.
    /// </summary>
    [Guid("66589901-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRSection {
        
        /// <summary>
        /// Field is a VARIANT, so the server, not the compiler, checks what kind of field value was
        /// passed.
        /// </summary>
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateDatabaseFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateFormulaFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
        
        /// <summary>
        /// Besides the field VARIANT, SummaryType is sent as the integer value of the enum.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateSummaryFieldObject([MarshalAs(UnmanagedType.Struct)] object Field, CRSummaryType SummaryType);
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateSpecialVarFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateParameterFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateGroupNameFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateTextObject([MarshalAs(UnmanagedType.BStr)] string Text);
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreatePictureObject([MarshalAs(UnmanagedType.BStr)] string ImageFilePath);
        
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateCrossTabObject();
        
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateSubreportObject([MarshalAs(UnmanagedType.BStr)] string SubreportFilePath);
        
        /// <summary>
        /// GraphDataType travels as its enum integer. CrossTabObject is an optional VARIANT, and a
        /// wrapper passed here goes across holding its IDispatch pointer.
        /// </summary>
        [DispId(19)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateGraphObject(CRGraphDataType GraphDataType, [Optional()] [MarshalAs(UnmanagedType.Struct)] object CrossTabObject);
        
        /// <summary>
        /// The object to delete is passed as a VARIANT holding the wrapper's IDispatch. After the
        /// call, the managed wrapper may still exist even though the server has removed the object.
        /// </summary>
        [DispId(20)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteReportObject([MarshalAs(UnmanagedType.Struct)] object ReportObject);
        
        /// <summary>
        /// The four coordinates cross as VT_I4 integers whose unit the server defines.
        /// BottomRightSection is an optional VARIANT, and leaving it out sends a missing argument.
        /// </summary>
        [DispId(21)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateBoxObject(int Left, int Top, int Right, int Bottom, [Optional()] [MarshalAs(UnmanagedType.Struct)] object BottomRightSection);
        
        /// <summary>
        /// Takes the same coordinate layout as CreateBoxObject, with an optional EndSection VARIANT
        /// for where the line ends.
        /// </summary>
        [DispId(22)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object CreateLineObject(int Left, int Top, int Right, int Bottom, [Optional()] [MarshalAs(UnmanagedType.Struct)] object EndSection);
    }
    
    /// <summary>
    /// Index in both Add and Delete is a VARIANT, so the boxed type of the argument decides what
    /// the server receives.
    /// </summary>
    [Guid("665898F1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRSections : System.Collections.IEnumerable {
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.Struct)] object Index);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete([MarshalAs(UnmanagedType.Struct)] object Index);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    [Guid("66589951-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRSortFields : System.Collections.IEnumerable {
        
        /// <summary>
        /// Here Delete is DispId 5 and Add is DispId 6, the reverse of ICRSections. DispIds are
        /// scoped to each interface, so they must be copied from this interface's own type
        /// information, never from a neighbouring one.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        
        /// <summary>
        /// SortDirection is sent as its enum integer. The new sort field comes back as an IDispatch
        /// wrapper.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add(CRSortDirection SortDirection, [MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    [Guid("66589B81-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRSummaryFieldDefinitions : System.Collections.IEnumerable {
        
        /// <summary>
        /// The index is a plain VT_I4, so what counts as a valid range is checked only by the
        /// server.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        
        /// <summary>
        /// Field is a VARIANT; the returned definition is an IDispatch wrapper.
        /// </summary>
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.Struct)] object Field);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    [Guid("66589BD1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRTabStops : System.Collections.IEnumerable {
        
        /// <summary>
        /// XOffset crosses as VT_I4 and Alignment as VT_I2. An int alignment value must therefore
        /// be narrowed to short by the caller.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add(int XOffset, short Alignment);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Edits the text of one text object in place through two position-based calls.
    /// </summary>
    [Guid("66589931-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRTextObject {
        
        /// <summary>
        /// Start and End are VT_I4 positions whose base and inclusiveness are defined by the
        /// server.
        /// </summary>
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteText(int Start, int End);
        
        /// <summary>
        /// Position is a VT_I4 and Text a BSTR; the inserted text goes in at that position.
        /// </summary>
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void InsertText(int Position, [MarshalAs(UnmanagedType.BStr)] string Text);
    }
    
    /// <summary>
    /// Controls one preview view. Apart from ShowNthPage and ZoomPreviewWindow, every member is a
    /// call with no arguments.
    /// </summary>
    [Guid("665898A1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRView {
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Close();
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowFirstPage();
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowLastPage();
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowPreviousPage();
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void NextMagnification();
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Export();
        
        /// <summary>
        /// PageNumber crosses as VT_I2, so pages beyond 32767 cannot be addressed through this
        /// call.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowNthPage(short PageNumber);
        
        /// <summary>
        /// ZoomLevel is a VT_I2, so its meaning and accepted range come from the server.
        /// </summary>
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ZoomPreviewWindow(short ZoomLevel);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintOut();
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ShowNextPage();
    }
    
    /// <summary>
    /// Like ICRReportObjects, this collection can only be enumerated; each view it yields is an
    /// object the caller casts.
    /// </summary>
    [Guid("665898B1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRViews : System.Collections.IEnumerable {
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Exposes only Close, so the managed side can do nothing else with a window through this
    /// interface.
    /// </summary>
    [Guid("665898C1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRWindow {
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Close();
    }
    
    /// <summary>
    /// Add takes two VARIANT fields, one from the main report and one from the subreport, and
    /// returns the new link as an IDispatch wrapper. Delete removes a link by its VT_I4 index.
    /// </summary>
    [Guid("66589BB1-8F68-11D0-AA69-00A0C9274B91")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface IRSubreportLinks : System.Collections.IEnumerable {
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add([MarshalAs(UnmanagedType.Struct)] object MainReportField, [MarshalAs(UnmanagedType.Struct)] object SubreportField);
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Delete(int Index);
        
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a" +
            "")]
        System.Collections.IEnumerator GetEnumerator();
    }
}
