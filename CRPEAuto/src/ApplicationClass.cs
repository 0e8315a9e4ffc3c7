/*
 * Declares the managed side of a COM automation library for building and printing reports: two
 * creatable wrapper classes whose extern methods forward each call to the underlying COM object,
 * plus the enumerations whose integer values cross that boundary as arguments and property values.
 * No method here has a body. Constructing ApplicationClass asks the COM runtime for the object
 * registered under its GUID, and every later call is routed through the implemented interfaces
 * using the listed DispIds. The COM side sees the enums' integer values, not their names, so a
 * member's value must stay matched to what the COM object expects.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	#region ApplicationClass
	/// <summary>
	/// Managed proxy for the top-level COM object. ComImport with the Guid means new
	/// ApplicationClass() makes the runtime create the COM instance registered under that CLSID,
	/// and FCanCreate marks it as creatable. With ClassInterfaceType.None no class interface is
	/// generated, so calls reach the object through the implemented interfaces, and each DispId
	/// names the member for IDispatch callers.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("66589880-8F68-11D0-AA69-00A0C9274B91")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ApplicationClass : ICRApplication, Application
	{
		/// <summary>
		/// Opens a report file and returns it as an IDispatch pointer surfaced as object, so
		/// callers cast it or use late binding. The file name travels as a BSTR. OpenMethod is a
		/// VARIANT that C# callers may leave out because of the Optional attribute.
		/// </summary>
		[DispId(5)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object OpenReport([MarshalAs(UnmanagedType.BStr)] [In] string ReportFileName, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object OpenMethod);
		
		/// <summary>
		/// DllName and ServerName are required BSTRs. The database name, user ID and password are
		/// optional VARIANTs, so a caller can leave out any trailing ones.
		/// </summary>
		[DispId(6)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void LogOnServer([In] [MarshalAs(UnmanagedType.BStr)] string DllName, [In] [MarshalAs(UnmanagedType.BStr)] string ServerName, [Optional, MarshalAs(UnmanagedType.Struct)] [In]  object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object Password);
		
		/// <summary>
		/// Takes the same five arguments in the same order and with the same marshaling as
		/// LogOnServer, so the values given at log-on can be passed again here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(7)]
		public virtual extern void LogOffServer([MarshalAs(UnmanagedType.BStr)] [In] string DllName, [MarshalAs(UnmanagedType.BStr)] [In] string ServerName, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object Password);
		
		/// <summary>
		/// ReportType is the only required argument and is passed as a plain CRReportKind int, not
		/// wrapped in a VARIANT. The six optional VARIANTs are positional, so in C# a caller that
		/// sets only DownThenAcross must pass it by name.
		/// </summary>
		[DispId(8)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object CreateReport(CRReportKind ReportType, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object LabelNumber, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object LabelWidth, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object LabelHeight, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object HorizontalGap, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object VerticalGap, [Optional, MarshalAs(UnmanagedType.Struct)] [In] object DownThenAcross);
		
		/// <summary>
		/// Sends one BSTR key and returns nothing, so this declaration gives the caller no result
		/// to check.
		/// </summary>
		[DispId(9)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		public virtual extern void EnableFeatures([MarshalAs(UnmanagedType.BStr)] [In] string Key);
		
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(10)]
		public virtual extern void ClearError();
		
		/// <summary>
		/// In COM interop an unattributed bool return marshals as VARIANT_BOOL by default, so the
		/// runtime turns the COM value -1 into true and 0 into false.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(11)]
		public virtual extern bool CanClose();
	}
	#endregion

	#region AreasClass
	/// <summary>
	/// Creatable COM collection wrapper whose only member declared here is the enumerator.
	/// Implementing System.Collections.IEnumerable lets foreach walk the areas, with each item
	/// arriving as object.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("665898D0-8F68-11D0-AA69-00A0C9274B91")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class AreasClass : ICRAreas, Areas, System.Collections.IEnumerable
	{
		/// <summary>
		/// DispId -4 is the standard DISPID_NEWENUM, so this member maps to the collection's
		/// _NewEnum. The custom marshaler wraps the returned IEnumVARIANT in a managed IEnumerator.
		/// The assembly-qualified name in MarshalType must resolve at run time for the call to
		/// succeed.
		/// </summary>
		[DispId(-4)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		public virtual extern System.Collections.IEnumerator GetEnumerator();
	}
	#endregion

	#region CRAlignment
	/// <summary>
	/// Values are explicit from 0 to 8. Members 1 to 5 name horizontal placements and 6 to 8
	/// vertical ones, and crDefaultAlign is 0.
	/// </summary>
	[Guid("66589692-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRAlignment
	{
		crDefaultAlign = 0,
		crLeftAlign = 1,
		crHorCenterAlign = 2,
		crRightAlign = 3,
		crJustified = 4,
		crDecimal = 5,
		crTopAlign = 6,
		crBottomAlign = 7,
		crVerCenterAlign = 8
	}
	#endregion

	#region CRAmPmType
	[Guid("6658969F-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRAmPmType
	{
		crAmPmBefore,
		crAmPmAfter
	}
	#endregion

	#region CRAreaKind
	/// <summary>
	/// Values are explicit: 1 to 5, then 7 and 8. A loop running from 1 to 8 therefore also
	/// produces 6, which has no member name.
	/// </summary>
	[Guid("665896A7-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRAreaKind
	{
		crReportHeader = 1,
		crPageHeader = 2,
		crGroupHeader = 3,
		crDetail = 4,
		crGroupFooter = 5,
		crPageFooter = 7,
		crReportFooter = 8
	}
	#endregion

	#region CRBooleanOutputType
	[Guid("66589697-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRBooleanOutputType
	{
		crTrueOrFalse,
		crTOrF,
		crYesOrNo,
		crYOrN,
		crOneOrZero
	}
	#endregion

	#region CRClickAction
	[Guid("665896B8-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRClickAction
	{
		crCANotSupported,
		crCARButtonDown,
		crCARButtonUp
	}
	#endregion

	#region CRColor
	/// <summary>
	/// Each value packs a colour as 0x00BBGGRR, the Windows COLORREF layout, with red in the low
	/// byte. For example, crRed is 255 (0x0000FF), crBlue is 16711680 (0xFF0000), and crYellow is
	/// 65535, which is red 0xFF plus green 0xFF00.
	/// </summary>
	[Guid("665896AA-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRColor
	{
		crBlack = 0,
		crMaroon = 128,
		crGreen = 32768,
		crOlive = 32896,
		crNavy = 8388608,
		crPurple = 8388736,
		crTeal = 8421376,
		crGray = 8421504,
		crSilver = 12632256,
		crRed = 255,
		crLime = 65280,
		crYellow = 65535,
		crBlue = 16711680,
		crFuchsia = 16711935,
		crAqua = 16776960,
		crWhite = 16777215,
		/// <summary>
		/// As an int, -1 is negative, while every real colour above lies between 0 and 0xFFFFFF, so
		/// this value cannot equal any of them.
		/// </summary>
		crNoColor = -1
	}
	#endregion

	#region CRConvertDateTimeType
	[Guid("665896AD-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRConvertDateTimeType
	{
		crConvertDateTimeToString,
		crConvertDateTimeToDate,
		crKeepDateTimeType
	}
	#endregion

	#region CRCurrencyPositionType
	[Guid("66589696-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRCurrencyPositionType
	{
		crLeadingCurrencyInsideNegative,
		crLeadingCurrencyOutsideNegative,
		crTrailingCurrencyInsideNegative,
		crTrailingCurrencyOutsideNegative
	}
	#endregion

	#region CRCurrencySymbolType
	[Guid("66589695-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRCurrencySymbolType
	{
		crCSTNoSymbol,
		crCSTFixedSymbol,
		crCSTFloatingSymbol
	}
	#endregion

	#region CRDatabaseType
	[Guid("665896A4-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDatabaseType
	{
		crStandardDatabase = 1,
		crSQLDatabase = 2
	}
	#endregion

	#region CRDateOrder
	[Guid("66589699-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDateOrder
	{
		crYearMonthDay,
		crDayMonthYear,
		crMonthDayYear
	}
	#endregion

	#region CRDateTimeOrder
	[Guid("665896A3-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDateTimeOrder
	{
		crDateThenTime,
		crTimeThenDate,
		crDateOnly,
		crTimeOnly
	}
	#endregion

	#region CRDateWindowsDefaultType
	[Guid("66589698-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDateWindowsDefaultType
	{
		crUseWindowsLongDate,
		crUseWindowsShortDate,
		crNotUsingWindowsDefaults
	}
	#endregion

	#region CRDayType
	[Guid("6658969C-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDayType
	{
		crNumericDay,
		crLeadingZeroNumericDay,
		crNoDay
	}
	#endregion

	#region CRDrillType
	[Guid("665896AC-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRDrillType
	{
		crDrillOnGroup,
		crDrillOnGroupTree,
		crDrillOnGraph
	}
	#endregion

	#region CRExchangeDestinationType
	[Guid("665896A6-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRExchangeDestinationType
	{
		crExhangeFolderType,
		/// <summary>
		/// crExhangeFolderType takes the implicit 0, and this member is pinned at 1011, so the two
		/// values are not adjacent.
		/// </summary>
		crExchangePostDocMessage = 1011
	}
	#endregion

	#region CRExportDestinationType
	/// <summary>
	/// Implicit values 0 to 4. crEDTNoDestination is 0, which is also what an unassigned field of
	/// this type holds.
	/// </summary>
	[Guid("6658968C-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRExportDestinationType
	{
		crEDTNoDestination,
		crEDTDiskFile,
		crEDTEMailMAPI,
		crEDTEMailVIM,
		crEDTMicrosoftExchange
	}
	#endregion

	#region CRExportFormatType
	/// <summary>
	/// Every value is implicit, from crEFTNoFormat 0 to crEFTNetScape20 26; crEFTText, for example,
	/// is 8. Inserting or reordering a member shifts the number of every member after it.
	/// </summary>
	[Guid("6658968B-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRExportFormatType
	{
		crEFTNoFormat,
		crEFTCrystalReport,
		crEFTDataInterchange,
		crEFTRecordStyle,
		crEFTRichText,
		crEFTCommaSeparatedValues,
		crEFTTabSeparatedValues,
		crEFTCharSeparatedValues,
		crEFTText,
		crEFTTabSeparatedText,
		crEFTPaginatedText,
		crEFTLotus123WKS,
		crEFTLotus123WK1,
		crEFTLotus123WK3,
		crEFTWordForWindows,
		crEFTWordForDOS,
		crEFTWordPerfect,
		crEFTQuattroPro50,
		crEFTExcel21,
		crEFTExcel30,
		crEFTExcel40,
		crEFTExcel50,
		crEFTExcel50Tabular,
		crEFTODBC,
		crEFTHTML32Standard,
		crEFTExplorer32Extend,
		crEFTNetScape20
	}
	#endregion

	#region CRFieldKind
	/// <summary>
	/// Starts at 1 and counts up implicitly, so crFormulaField is 2 and crParameterField is 6. No
	/// member is 0, so a default-initialised field of this type holds no named member.
	/// </summary>
	[Guid("66589683-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRFieldKind
	{
		crDatabaseField = 1,
		crFormulaField,
		crSummaryField,
		crSpecialVarField,
		crGroupNameField,
		crParameterField
	}
	#endregion

	#region CRFieldValueType
	/// <summary>
	/// Implicit values run from 1 (crInt8sField) to 22 (crUnknownField). For example, crStringField
	/// is 12 and crDateTimeField is 16.
	/// </summary>
	[Guid("66589684-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRFieldValueType
	{
		crInt8sField = 1,
		crInt8uField,
		crInt16sField,
		crInt16uField,
		crInt32sField,
		crInt32uField,
		crNumberField,
		crCurrencyField,
		crBooleanField,
		crDateField,
		crTimeField,
		crStringField,
		crTransientMemoField,
		crPersistentMemoField,
		crBlobField,
		crDateTimeField,
		crBitmapField,
		crIconField,
		crPictureField,
		crOleField,
		crChartField,
		crUnknownField
	}
	#endregion

	#region CRFontWeight
	/// <summary>
	/// Values follow the GDI font-weight scale in steps of 100, from 0 for no preference up to 900,
	/// with 400 for normal and 700 for bold.
	/// </summary>
	[Guid("665896A5-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRFontWeight
	{
		crFWDontCare = 0,
		crFWThin = 100,
		crFWExtraLight = 200,
		crFWLight = 300,
		crFWNormal = 400,
		crFWMedium = 500,
		crFWSemiBold = 600,
		crFWBold = 700,
		crFWExtraBold = 800,
		crFWHeavy = 900
	}
	#endregion

	#region CRGraphDataType
	[Guid("6658968D-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRGraphDataType
	{
		crGroupGraph,
		crDetailGraph,
		crCrossTabGraph
	}
	#endregion

	#region CRGraphDirection
	[Guid("66589691-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRGraphDirection
	{
		crGDRowsOnly,
		crGDColumnsOnly,
		crGDMixedRowColumn,
		crGDMixedColumnRow,
		/// <summary>
		/// The four row and column members take 0 to 3 implicitly, while this one is pinned at 20.
		/// </summary>
		crGDUnknownDirection = 20
	}
	#endregion

	#region CRGraphDisplayType
	/// <summary>
	/// Values fall into bands: bars at 0 and 2 to 6, pies from 40, line at 80, area at 120,
	/// three-dimensional bar at 160, then 500 and 1000. An implicit member takes the value after
	/// the one before it, so crPercentBarGraph is 3 and crProportionalMultiPieGraph is 43. No
	/// member has 1 or 41.
	/// </summary>
	[Guid("66589690-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRGraphDisplayType
	{
		crSideBySideGraph,
		crStackedBarGraph = 2,
		crPercentBarGraph,
		crFaked3DSideBySideBarGraph,
		crFaked3DStackedBarGraph,
		crFaked3DPercentBarGraph,
		crPieGraph = 40,
		crMultiplePieGraph = 42,
		crProportionalMultiPieGraph,
		crLineGraph = 80,
		crAreaGraph = 120,
		crThreedBarGraph = 160,
		crUserDefinedGraph = 500,
		crUnknownTypeGraph = 1000
	}
	#endregion

	#region CRGroupCondition
	/// <summary>
	/// Implicit values 0 to 14: crGCDaily 0 through crGCAnnually 7, the yes/no conditions 8 to 13,
	/// and crGCAnyValue 14.
	/// </summary>
	[Guid("66589682-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRGroupCondition
	{
		crGCDaily,
		crGCWeekly,
		crGCBiweekly,
		crGCSemimonthly,
		crGCMonthly,
		crGCQuarterly,
		crGCSemiAnnually,
		crGCAnnually,
		crGCToYes,
		crGCToNo,
		crGCEveryYes,
		crGCEveryNo,
		crGCNextIsYes,
		crGCNextIsNo,
		crGCAnyValue
	}
	#endregion

	#region CRHTMLPageStyle
	[Guid("665896B3-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRHTMLPageStyle
	{
		crPlainPageStyle,
		crToolbarPageStyle,
		crFramePageStyle,
		crToolbarAtTopPageStyle,
		crToolbarAtBottomPageStyle
	}
	#endregion

	#region CRHTMLToolbarStyle
	/// <summary>
	/// crToolbarRefreshButton is 1 and crToolbarSearchBox follows as 2; no member is 0.
	/// </summary>
	[Guid("665896B4-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRHTMLToolbarStyle
	{
		crToolbarRefreshButton = 1,
		crToolbarSearchBox
	}
	#endregion

	#region CRHourType
	[Guid("665896A0-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRHourType
	{
		crNumericHour,
		crNumericHourNoLeadingZero,
		crNoHour
	}
	#endregion

	#region CRImageType
	[Guid("665896B2-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRImageType
	{
		crDIBImageType = 1,
		crJPEGImageType
	}
	#endregion

	#region CRJoinType
	/// <summary>
	/// Numbering starts at 4, so crJTLeftOuter is 5, crJTOuter is 7 and crJTNotEqual is 12. Values
	/// 0 to 3 have no member.
	/// </summary>
	[Guid("665896A8-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRJoinType
	{
		crJTEqual = 4,
		crJTLeftOuter,
		crJTRightOuter,
		crJTOuter,
		crJTGreaterThan,
		crJTLessThan,
		crJTGreaterOrEqual,
		crJTLessOrEqual,
		crJTNotEqual
	}
	#endregion

	#region CRLeadingDayType
	[Guid("6658969D-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRLeadingDayType
	{
		crShortLeadingDay,
		crLongLeadingDay,
		crNoLeadingDay
	}
	#endregion

	#region CRLineStyle
	[Guid("6658968E-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRLineStyle
	{
		crLSNoLine,
		crLSSingleLine,
		crLSDoubleLine,
		crLSDashLine,
		crLSDotLine
	}
	#endregion

	#region CRLookUpType
	[Guid("665896A9-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRLookUpType
	{
		crLookUpParallel = 1,
		crLookUpProduct,
		crLookUpSeries
	}
	#endregion

	#region CRMinuteType
	[Guid("665896A1-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRMinuteType
	{
		crNumericMinute,
		crNumericMinuteNoLeadingZero,
		crNoMinute
	}
	#endregion

	#region CRMonthType
	[Guid("6658969B-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRMonthType
	{
		crNumericMonth,
		crLeadingZeroNumericMonth,
		crShortMonth,
		crLongMonth,
		crNoMonth
	}
	#endregion

	#region CRNegativeType
	[Guid("66589693-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRNegativeType
	{
		crNotNegative,
		crLeadingMinus,
		crTrailingMinus,
		crBracketed
	}
	#endregion

	#region CRObjectKind
	/// <summary>
	/// Implicit values 1 to 9, for example crFieldObject 1, crSubreportObject 5 and
	/// crBlobFieldObject 9.
	/// </summary>
	[Guid("6658968F-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRObjectKind
	{
		crFieldObject = 1,
		crTextObject,
		crLineObject,
		crBoxObject,
		crSubreportObject,
		crOleObject,
		crGraphObject,
		crCrossTabObject,
		crBlobFieldObject
	}
	#endregion

	#region CROpenReportMethod
	[Guid("665896B7-8F68-11D0-AA69-00A0C9274B91")]
	public enum CROpenReportMethod
	{
		crOpenReportByDefault,
		crOpenReportByTempCopy
	}
	#endregion

	#region CRPaperOrientation
	[Guid("66589689-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRPaperOrientation
	{
		crDefaultPaperOrientation,
		crPortrait,
		crLandscape
	}
	#endregion

	#region CRPaperSize
	/// <summary>
	/// Implicit values run in declaration order from 0 (crDefaultPaperSize) to 41
	/// (crPaperFanfoldLegalGerman), for example crPaperLetter 1, crPaperA4 9 and crPaperEnvelope10
	/// 20. Inserting or moving a member renumbers every member after it.
	/// </summary>
	[Guid("6658968A-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRPaperSize
	{
		crDefaultPaperSize,
		crPaperLetter,
		crPaperLetterSmall,
		crPaperTabloid,
		crPaperLedger,
		crPaperLegal,
		crPaperStatement,
		crPaperExecutive,
		crPaperA3,
		crPaperA4,
		crPaperA4Small,
		crPaperA5,
		crPaperB4,
		crPaperB5,
		crPaperFolio,
		crPaperQuarto,
		crPaper10x14,
		crPaper11x17,
		crPaperNote,
		crPaperEnvelope9,
		crPaperEnvelope10,
		crPaperEnvelope11,
		crPaperEnvelope12,
		crPaperEnvelope14,
		crPaperCsheet,
		crPaperDsheet,
		crPaperEsheet,
		crPaperEnvelopeDL,
		crPaperEnvelopeC5,
		crPaperEnvelopeC3,
		crPaperEnvelopeC4,
		crPaperEnvelopeC6,
		crPaperEnvelopeC65,
		crPaperEnvelopeB4,
		crPaperEnvelopeB5,
		crPaperEnvelopeB6,
		crPaperEnvelopeItaly,
		crPaperEnvelopeMonarch,
		crPaperEnvelopePersonal,
		crPaperFanfoldUS,
		crPaperFanfoldStdGerman,
		crPaperFanfoldLegalGerman
	}
	#endregion

	#region CRPrintingDestination
	[Guid("665896AB-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRPrintingDestination
	{
		crToNoWhere,
		crToWindow,
		crToPrinter,
		crToExport,
		crFromQuery
	}
	#endregion

	#region CRPrintingProgress
	/// <summary>
	/// Starts at 1, so crPrintingCompleted is 3 and crPrintingHalted is 6; 0 is not a named state.
	/// </summary>
	[Guid("66589681-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRPrintingProgress
	{
		crPrintingNotStarted = 1,
		crPrintingInProgress,
		crPrintingCompleted,
		crPrintingFailed,
		crPrintingCancelled,
		crPrintingHalted
	}
	#endregion

	#region CRRenderResultType
	/// <summary>
	/// Both values are COM VARTYPE codes. 8 is VT_BSTR, and 8209 is VT_ARRAY (0x2000, 8192)
	/// combined with VT_UI1 (0x11, 17), that is 8192 + 17, a SAFEARRAY of bytes.
	/// </summary>
	[Guid("665896AE-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRRenderResultType
	{
		crUISafeArrayType = 8209,
		crBSTRType = 8
	}
	#endregion

	#region CRReportKind
	/// <summary>
	/// This is the type of CreateReport's required ReportType argument. Values start at 1:
	/// crColumnarReport 1, crLabelReport 2, crMulColumnReport 3.
	/// </summary>
	[Guid("66589687-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRReportKind
	{
		crColumnarReport = 1,
		crLabelReport,
		crMulColumnReport
	}
	#endregion

	#region CRRoundingType
	/// <summary>
	/// Implicit values 1 to 17, with crRoundToUnit at 11. Going by the names, each step is one
	/// power of ten, so a value v names 10^(v − 11): 1 is 10^-10 and 17 is 10^6.
	/// </summary>
	[Guid("66589694-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRRoundingType
	{
		crRoundToTenBillionth = 1,
		crRoundToBillionth,
		crRoundToHundredMillionth,
		crRoundToTenMillionth,
		crRoundToMillionth,
		crRoundToHundredThousandth,
		crRoundToTenThousandth,
		crRoundToThousandth,
		crRoundToHundredth,
		crRoundToTenth,
		crRoundToUnit,
		crRoundToTen,
		crRoundToHundred,
		crRoundToThousand,
		crRoundToTenThousand,
		crRoundToHundredThousand,
		crRoundToMillion
	}
	#endregion

	#region CRSearchDirection
	[Guid("665896AF-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRSearchDirection
	{
		crForward,
		crBackward
	}
	#endregion

	#region CRSecondType
	[Guid("665896A2-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRSecondType
	{
		crNumericSecond,
		crNumericSecondNoLeadingZero,
		crNumericNoSecond
	}
	#endregion

	#region CRSortDirection
	/// <summary>
	/// crDescendingOrder is 0 and crAscendingOrder is 1, so an unassigned field of this type reads
	/// as descending.
	/// </summary>
	[Guid("66589680-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRSortDirection
	{
		crDescendingOrder,
		crAscendingOrder,
		crOriginalOrder,
		crSpecifiedOrder
	}
	#endregion

	#region CRSpecialVarType
	[Guid("66589685-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRSpecialVarType
	{
		crSVTPrintDate,
		crSVTPrintTime,
		crSVTModificationDate,
		crSVTModificationTime,
		crSVTDataDate,
		crSVTDataTime,
		crSVTRecordNumber,
		crSVTPageNumber,
		crSVTGroupNumber,
		crSVTTotalPageCount,
		crSVTReportTitle,
		crSVTReportComments
	}
	#endregion

	#region CRStoredProcedureParamType
	/// <summary>
	/// Values are the ODBC SQL data-type codes. Standard types are positive (crSPTChar 1,
	/// crSPTInteger 4, crSPTVarChar 12) and extended ones negative, from crSPTLongVarChar -1 to
	/// crSPTBit -7; no member is 0.
	/// </summary>
	[Guid("665896B6-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRStoredProcedureParamType
	{
		crSPTLongVarChar = -1,
		crSPTBinary = -2,
		crSPTVarBinary = -3,
		crSPTLongVarBinary = -4,
		crSPTBigInt = -5,
		crSPTTinyInt = -6,
		crSPTBit = -7,
		crSPTChar = 1,
		crSPTNumeric = 2,
		crSPTDecimal = 3,
		crSPTInteger = 4,
		crSPTSmallInt = 5,
		crSPTFloat = 6,
		crSPTReal = 7,
		crSPTDouble = 8,
		crSPTDate = 9,
		crSPTTime = 10,
		crSPTTimeStamp = 11,
		crSPTVarChar = 12
	}
	#endregion

	#region CRSummaryType
	[Guid("66589686-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRSummaryType
	{
		crSTSum,
		crSTAverage,
		crSTSampleVariance,
		crSTSampleStandardDeviation,
		crSTMaximum,
		crSTMinimum,
		crSTCount,
		crSTPopVariance,
		crSTPopStandardDeviation,
		crSTDistinctCount
	}
	#endregion

	#region CRTableFileType
	[Guid("66589688-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRTableFileType
	{
		CRDTFlatFile = 0,
		CRDTRecurringFile,
		CRDTStoredProcedure
	}
	#endregion

	#region CRTimeBase
	[Guid("6658969E-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRTimeBase
	{
		cr12Hour,
		cr24Hour
	}
	#endregion

	#region CRTopBottomNGroupSortOrder
	[Guid("665896B5-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRTopBottomNGroupSortOrder
	{
		crAllGroupsUnsorted,
		crAllGroupsSorted,
		crTopNGroups,
		crBottomNGroups
	}
	#endregion

	#region CRTrackCursor
	[Guid("665896B1-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRTrackCursor
	{
		crDefaultCursor,
		crArrowCursor,
		crCrossCursor,
		crIBeamCursor,
		crUpArrowCursor,
		crSizeAllCursor,
		crSizeNWSECursor,
		crSizeNESWCursor,
		crSizeWECursor,
		crSizeNSCursor,
		crNoCursor,
		crWaitCursor,
		crAppStartingCursor,
		crHelpCursor,
		crSizeCursor,
		crIconCursor,
		/// <summary>
		/// Members before this one take 0 to 15 implicitly, from crDefaultCursor to crIconCursor,
		/// while crMagnifyCursor is set apart at 99.
		/// </summary>
		crMagnifyCursor = 99
	}
	#endregion

	#region CRYearType
	[Guid("6658969A-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRYearType
	{
		crShortYear,
		crLongYear,
		crNoYear
	}
	#endregion

	#region CRZoomLevel
	[Guid("665896B0-8F68-11D0-AA69-00A0C9274B91")]
	public enum CRZoomLevel
	{
		crFullSize,
		crPageWidth,
		crWholePage
	}
	#endregion
}
