/*
 * Declares managed wrappers for COM classes and one dispatch interface, so .NET code can create
 * and drive sections, collections, text objects, previews and windows through COM. Every method is
 * extern with runtime-supplied code, so each call is passed through the runtime-callable wrapper
 * to the COM object. The class Guid identifies the COM class, and each DispId is the member's
 * dispatch identifier. Parameters typed object with MarshalAs Struct travel as VARIANTs and
 * strings as BSTRs. Results marked IDispatch come back as wrapped COM objects. The collection
 * classes expose enumeration so foreach works over them, and WindowClass and _DReportEvents carry
 * events from the COM object to managed handlers.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Runtime.CompilerServices;

namespace CRPEAuto
{
    /// <summary>
    /// Each Create method returns the new object only as object, so callers must cast it to the
    /// interface they expect before using its members.
    /// </summary>
    [ComImport()]
    [Guid("66589900-8F68-11D0-AA69-00A0C9274B91")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class SectionClass : ICRSection, Section
    {
        /// <summary>
        /// Field is marshaled as a VARIANT, so the caller may pass any value the marshaler can
        /// convert. Which forms are accepted is decided by the COM object, not here; the other
        /// field-creating methods below take Field the same way.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateDatabaseFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(10)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateFormulaFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field);
        /// <summary>
        /// SummaryType is an enum and crosses as its integer value, after the Field VARIANT; the
        /// argument order must match the COM signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateSummaryFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field, [In] CRSummaryType SummaryType);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(12)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateSpecialVarFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(13)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateParameterFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(14)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateGroupNameFieldObject([MarshalAs(UnmanagedType.Struct)][In] object Field);
        /// <summary>
        /// The text is passed as a BSTR, so the COM side receives a length-prefixed copy of the
        /// managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(15)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateTextObject([MarshalAs(UnmanagedType.BStr), In] string Text);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(16)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreatePictureObject([MarshalAs(UnmanagedType.BStr), In] string ImageFilePath);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(17)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateCrossTabObject();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(18)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateSubreportObject([MarshalAs(UnmanagedType.BStr), In] string SubreportFilePath);
        /// <summary>
        /// CrossTabObject is marked Optional, so C# callers may leave it out and pass only the
        /// graph data type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(19)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateGraphObject([In] CRGraphDataType GraphDataType, [MarshalAs(UnmanagedType.Struct)][In][Optional] object CrossTabObject);
        /// <summary>
        /// Unlike the Create methods, this returns nothing. It takes the object to remove as a
        /// VARIANT, so any wrapped COM object can be passed in.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(20)]
        public virtual extern void DeleteReportObject([MarshalAs(UnmanagedType.Struct)][In] object ReportObject);
        /// <summary>
        /// The four ints give the left, top, right and bottom edges; BottomRightSection is
        /// optional, like EndSection on CreateLineObject below.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(21)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateBoxObject([In] int Left, [In] int Top, [In] int Right, [In] int Bottom, [MarshalAs(UnmanagedType.Struct)][In][Optional] object BottomRightSection);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(22)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object CreateLineObject([In] int Left, [In] int Top, [In] int Right, [In] int Bottom, [MarshalAs(UnmanagedType.Struct)][In][Optional] object EndSection);
    }

    /// <summary>
    /// Add and Delete here take the index as a VARIANT, unlike the int-indexed Delete of the other
    /// collections, so the key type accepted is left to the COM object.
    /// </summary>
    [ComImport()]
    [Guid("665898F0-8F68-11D0-AA69-00A0C9274B91")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class SectionsClass : ICRSections, Sections, System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([MarshalAs(UnmanagedType.Struct)][In] object Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Delete([MarshalAs(UnmanagedType.Struct)][In] object Index);
        /// <summary>
        /// DispId -4 is the standard enumeration identifier. The custom marshaler wraps the
        /// returned COM enumerator as an IEnumerator, which lets foreach walk the collection. The
        /// marshaler's assembly-qualified name must resolve at run time for this call to be
        /// marshaled. The same pattern repeats on every collection class below.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Here Delete is DispId 5 and Add is DispId 6, the reverse of SectionsClass. DispIds must
    /// match the interface exactly, so renumbering them would send dispatch calls to the wrong
    /// member.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("66589950-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    public class SortFieldsClass : ICRSortFields, SortFields, System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Delete([In] int Index);
        /// <summary>
        /// The sort direction comes first and the field second; swapping the arguments would not
        /// compile, because the first parameter is the enum type.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([In] CRSortDirection SortDirection, [MarshalAs(UnmanagedType.Struct)][In] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Collection of links between a main report and a subreport, with int-indexed Delete and
    /// enumeration like the other collections.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("66589BB0-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    public class SubreportLinksClass : IRSubreportLinks, SubreportLinks, System.Collections.IEnumerable
    {
        /// <summary>
        /// Both fields are passed as VARIANTs. The first belongs to the main report and the second
        /// to the subreport, so their order decides which side each field is linked from.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([MarshalAs(UnmanagedType.Struct)][In] object MainReportField, [MarshalAs(UnmanagedType.Struct)][In] object SubreportField);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Delete([In] int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Collection of summary field definitions. Its DispIds follow the same Delete-then-Add
    /// numbering as SortFieldsClass.
    /// </summary>
    [ComImport()]
    [Guid("66589B80-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class SummaryFieldDefinitionsClass : ICRSummaryFieldDefinitions, SummaryFieldDefinitions, System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Delete([In] int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([MarshalAs(UnmanagedType.Struct)][In] object Field);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Collection of tab stops. Its Add uses DispId 5 and Delete uses DispId 6, matching
    /// SectionsClass rather than SortFieldsClass.
    /// </summary>
    [ComImport()]
    [Guid("66589BD0-8F68-11D0-AA69-00A0C9274B91")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class TabStopsClass : ICRTabStops, TabStops, System.Collections.IEnumerable
    {
        /// <summary>
        /// Alignment is a 16-bit short, so an int value must be cast explicitly and must fit
        /// between -32768 and 32767. XOffset is a full 32-bit int.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Add([In] int XOffset, [In] short Alignment);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Delete([In] int Index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Text object wrapper exposing in-place editing of its text. Both methods change the text held
    /// by the COM object and return nothing.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("66589930-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    public class TextObjectClass : ICRTextObject, TextObject
    {
        /// <summary>
        /// Start and End are ints that mark the range to remove. How the bounds are counted and
        /// checked is left to the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(16)]
        public virtual extern void DeleteText([In] int Start, [In] int End);
        /// <summary>
        /// Position is an int and Text travels as a BSTR, so the inserted string is copied to the
        /// COM side.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(17)]
        public virtual extern void InsertText([In] int Position, [MarshalAs(UnmanagedType.BStr)][In] string Text);
    }

    /// <summary>
    /// View wrapper whose members are parameterless commands, apart from the two page and zoom
    /// methods. Each returns void, so a caller cannot read the resulting state from these calls.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("665898A0-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    public class ViewClass : ICRView, View
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(5)]
        public virtual extern void Close();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(6)]
        public virtual extern void ShowFirstPage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(7)]
        public virtual extern void ShowLastPage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(8)]
        public virtual extern void ShowPreviousPage();
        /// <summary>
        /// NextMagnification takes no level; ZoomPreviewWindow below takes an explicit one.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(9)]
        public virtual extern void NextMagnification();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(10)]
        public virtual extern void Export();
        /// <summary>
        /// PageNumber is a 16-bit short, so pages above 32767 cannot be requested through this
        /// method.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(11)]
        public virtual extern void ShowNthPage([In] short PageNumber);
        /// <summary>
        /// ZoomLevel is also a short and must be cast from int at the call site.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(12)]
        public virtual extern void ZoomPreviewWindow([In] short ZoomLevel);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(13)]
        public virtual extern void PrintOut();
        /// <summary>
        /// ShowNextPage carries DispId 14 even though ShowPreviousPage is DispId 8. DispIds are not
        /// in navigation order, so any dispatch-based caller must use these exact numbers.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(14)]
        public virtual extern void ShowNextPage();
    }

    /// <summary>
    /// Offers only enumeration, with no Add or Delete, so callers can list views but not change the
    /// collection through this class.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("665898B0-8F68-11D0-AA69-00A0C9274B91")]
    public class ViewsClass : ICRViews, Views, System.Collections.IEnumerable
    {
        /// <summary>
        /// Same enumeration contract as the other collections: DispId -4 plus the enumerator custom
        /// marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// ComSourceInterfaces names _DWindowEvents as the outgoing interface. The runtime uses it to
    /// route COM notifications to the extern events below, through _DWindowEvents_Event.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("CRPEAuto._DWindowEvents\0\0")]
    [Guid("665898C0-8F68-11D0-AA69-00A0C9274B91")]
    [ClassInterface(ClassInterfaceType.None)]
    public class WindowClass : ICRWindow, Window, _DWindowEvents_Event
    {
        /// <summary>
        /// Close is DispId 7 on this class, unlike Close on ViewClass, which is DispId 5. The two
        /// members are separate and not interchangeable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(7)]
        public virtual extern void Close();
        /// <summary>
        /// The add and remove accessors of these extern events are supplied by the runtime.
        /// Subscribing the first handler connects a sink to the COM object's event source, and
        /// removing a handler detaches it.
        /// </summary>
        public virtual extern event _DWindowEvents_ClosePrintWindowEventHandler ClosePrintWindow;
        public virtual extern event _DWindowEvents_ActivatePrintWindowEventHandler ActivatePrintWindow;
        public virtual extern event _DWindowEvents_ExportButtonClickedEventHandler ExportButtonClicked;
        public virtual extern event _DWindowEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked;
        public virtual extern event _DWindowEvents_LastPageButtonClickedEventHandler LastPageButtonClicked;
        public virtual extern event _DWindowEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked;
        public virtual extern event _DWindowEvents_NextPageButtonClickedEventHandler NextPageButtonClicked;
        public virtual extern event _DWindowEvents_PrintButtonClickedEventHandler PrintButtonClicked;
        public virtual extern event _DWindowEvents_CancelButtonClickedEventHandler CancelButtonClicked;
        public virtual extern event _DWindowEvents_DeactivatePrintWindowEventHandler DeactivatePrintWindow;
        public virtual extern event _DWindowEvents_CloseButtonClickedEventHandler CloseButtonClicked;
        public virtual extern event _DWindowEvents_SearchButtonClickedEventHandler SearchButtonClicked;
        public virtual extern event _DWindowEvents_PrintSetupButtonClickedEventHandler PrintSetupButtonClicked;
        public virtual extern event _DWindowEvents_RefreshButtonClickedEventHandler RefreshButtonClicked;
        /// <summary>
        /// The handler delegates are declared by the _DWindowEvents_Event side, so each event's
        /// parameters, including any by-ref ones, come from those delegate types.
        /// </summary>
        public virtual extern event _DWindowEvents_ZoomLevelChangingEventHandler ZoomLevelChanging;
        public virtual extern event _DWindowEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked;
        public virtual extern event _DWindowEvents_DrillOnGroupEventHandler DrillOnGroup;
        public virtual extern event _DWindowEvents_DrillOnDetailEventHandler DrillOnDetail;
        public virtual extern event _DWindowEvents_ShowGroupEventHandler ShowGroup;
        /// <summary>
        /// Last event in the list. Like the others, it fires only while a handler is subscribed on
        /// this wrapper.
        /// </summary>
        public virtual extern event _DWindowEvents_RightMouseClickedEventHandler RightMouseClicked;
    }

    /// <summary>
    /// Hidden dispatch-only interface for the report events. A sink implements these three methods,
    /// and the delegates in the events file mirror their parameter lists.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [Guid("66589893-8F68-11D0-AA69-00A0C9274B91")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface _DReportEvents
    {
        /// <summary>
        /// useDefault is in/out, so a value written by the handler is copied back to the COM caller
        /// after the call returns.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void Start([In] CRPrintingDestination Destination, [In, Out] ref bool useDefault);
        /// <summary>
        /// Both arguments are enum values passed in only, so nothing the handler changes is
        /// returned to the COM caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(2)]
        void Stop([In] CRPrintingDestination Destination, [In] CRPrintingProgress Status);
        /// <summary>
        /// RecordsRead and RecordsSelected are ints, Cancelled and Done are booleans, and
        /// ReportName arrives as a VARIANT. The handler must test ReportName's runtime type before
        /// using it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(3)]
        void ReadingRecords([In] int RecordsRead, [In] int RecordsSelected, [In] bool Cancelled, [In] bool Done, [In, MarshalAs(UnmanagedType.Struct)] object ReportName);
    }
}
