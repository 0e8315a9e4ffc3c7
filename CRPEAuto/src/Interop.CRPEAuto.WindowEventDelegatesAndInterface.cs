/*
 * Declares the managed side of a COM event interface for a report print window: one delegate type
 * per event, plus the _DWindowEvents dispinterface, whose methods carry the same names and
 * parameter lists. A COM source raises an event by calling IDispatch::Invoke with a DISPID, and
 * the runtime routes that call to the interface method tagged with the same DispId. The delegate
 * types give managed handlers the same argument lists. Most events pass a by-reference useDefault
 * flag that a handler can overwrite, and the new value goes back to the caller when the call
 * returns. The delegates are hidden from COM, while the interface is marked ComImport, so its
 * shape has to match the COM definition exactly.
 */
namespace CRPEAuto
{

    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisible(false) keeps this delegate, like every delegate in this file, out of any type
    /// library or COM view of the assembly. ViewIndex is a 16-bit short to match CloseButtonClicked
    /// below, so widening it to int would break the match.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_CloseButtonClickedEventHandler(short ViewIndex, ref bool useDefault);

    /// <summary>
    /// SearchString is marshaled as a BSTR, the length-prefixed COM string, and a null BSTR arrives
    /// as a null managed string.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_SearchButtonClickedEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SearchString, ref bool useDefault);

    /// <summary>
    /// Unlike most handlers here, this one has no useDefault flag, so it receives the new Visible
    /// value but has no way to send anything back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_GroupTreeButtonClickedEventHandler(bool Visible);

    /// <summary>
    /// UnmanagedType.Struct on an object parameter means a COM VARIANT, so GroupNameList and
    /// ReportName arrive as whatever managed object the VARIANT converts to. An empty VARIANT
    /// arrives as null, so handlers should check the runtime type before casting. CRDrillType
    /// travels as its underlying integer.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_DrillOnGroupEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object GroupNameList, CRDrillType DrillType, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);

    /// <summary>
    /// FieldValues and ReportName follow the same VARIANT rules as the drill-on-group handler, and
    /// SelectedFieldIndex is a plain 32-bit int.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_DrillOnDetailEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object FieldValues, int SelectedFieldIndex, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);

    /// <summary>
    /// Same shape as the drill-on-group handler without the drill type, so both object parameters
    /// are VARIANTs that may arrive as null.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_ShowGroupEventHandler([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object GroupNameList, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);

    /// <summary>
    /// Nine parameters in a fixed order that must stay identical to RightMouseClicked. FieldValue
    /// is marshaled as a raw IDispatch pointer rather than a VARIANT, so it arrives as a COM object
    /// wrapper or null, not as a converted value.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_RightMouseClickedEventHandler(CRClickAction ClickAction, short ClickFlags, int MouseX, int MouseY, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object FieldValue, int ObjectHandle, short SectionCode, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
    
    /// <summary>
    /// From here on, each handler takes at most the useDefault flag. Because the flag is passed by
    /// reference, setting it inside the handler changes the value the caller reads after the event
    /// returns.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_ClosePrintWindowEventHandler(ref bool useDefault);
    
    /// <summary>
    /// Takes no arguments and returns nothing, so a handler can react to the activation but send
    /// nothing back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_ActivatePrintWindowEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_ExportButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_FirstPageButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_LastPageButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_PrevPageButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_NextPageButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_PrintButtonClickedEventHandler(ref bool useDefault);
    
    /// <summary>
    /// Like the activate event, this one carries no arguments and offers no way to answer the
    /// caller.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_DeactivatePrintWindowEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_CancelButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_PrintSetupButtonClickedEventHandler(ref bool useDefault);
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_RefreshButtonClickedEventHandler(ref bool useDefault);
    
    /// <summary>
    /// ZoomLevel is passed by value as a short, so a handler sees the level but cannot change it
    /// through this call.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DWindowEvents_ZoomLevelChangingEventHandler(short ZoomLevel);
    
    /// <summary>
    /// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch, so these methods are reached only
    /// through IDispatch::Invoke by DISPID, never through vtable slots. TypeLibType 4112 combines
    /// the FHidden and FDispatchable flags. The Guid identifies the interface to COM, and changing
    /// it breaks the link to the COM definition.
    /// </summary>
    [
        System.Runtime.InteropServices.ComImport(),
        System.Runtime.InteropServices.TypeLibType(((System.Int16)(4112))),
        System.Runtime.InteropServices.InterfaceType(((System.Int16)(2))),
        System.Runtime.InteropServices.Guid("665898C3-8F68-11D0-AA69-00A0C9274B91")
    ]
    public interface _DWindowEvents
    {
        /// <summary>
        /// PreserveSig keeps the signature as declared instead of turning an HRESULT into an
        /// exception. DispId 1 is the number the source passes to Invoke, so renaming the method
        /// leaves dispatch unaffected, but changing the DispId routes the event to a different
        /// method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1)]
        void ClosePrintWindow(ref bool useDefault);
        
        /// <summary>
        /// DispIds are not in declaration order: ActivatePrintWindow is 10 and
        /// DeactivatePrintWindow below is 9. On a dispinterface only the DispId matters, so
        /// reordering members changes nothing, but swapping these two numbers would swap the two
        /// events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        void ActivatePrintWindow();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(2)]
        void ExportButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(3)]
        void FirstPageButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(4)]
        void LastPageButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(5)]
        void PrevPageButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        void NextPageButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        void PrintButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        void CancelButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        void DeactivatePrintWindow();
        
        /// <summary>
        /// Each parameter list in this interface matches the delegate with the same event name, so
        /// a change to one needs the same change to the other to keep them aligned.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(11)]
        void CloseButtonClicked(short ViewIndex, ref bool useDefault);
        
        /// <summary>
        /// The BStr marshaling here must agree with the SearchString parameter of the search
        /// delegate; otherwise the two would treat the string differently.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(12)]
        void SearchButtonClicked([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.BStr)] string SearchString, ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(13)]
        void PrintSetupButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(14)]
        void RefreshButtonClicked(ref bool useDefault);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(15)]
        void ZoomLevelChanging(short ZoomLevel);
        
        /// <summary>
        /// Visible is passed by value, so this is one of the few events whose handler cannot hand a
        /// value back to the source.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(16)]
        void GroupTreeButtonClicked(bool Visible);
        
        /// <summary>
        /// useDefault sits third, between DrillType and ReportName, rather than last. Invoke passes
        /// arguments by position, so this order cannot change without breaking the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(17)]
        void DrillOnGroup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object GroupNameList, CRDrillType DrillType, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
        
        /// <summary>
        /// Same argument layout as DrillOnGroup, with an int index in place of the drill type and
        /// useDefault again in third place.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(18)]
        void DrillOnDetail([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object FieldValues, int SelectedFieldIndex, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
        
        /// <summary>
        /// Three parameters, with useDefault in the middle, so its position differs from both drill
        /// events.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(19)]
        void ShowGroup([System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object GroupNameList, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
        
        /// <summary>
        /// DispId 20 is the highest number in use. ClickFlags and SectionCode are 16-bit shorts,
        /// while MouseX, MouseY and ObjectHandle are 32-bit ints, and each width must match the COM
        /// definition.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(20)]
        void RightMouseClicked(CRClickAction ClickAction, short ClickFlags, int MouseX, int MouseY, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)] object FieldValue, int ObjectHandle, short SectionCode, ref bool useDefault, [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
    }
}
