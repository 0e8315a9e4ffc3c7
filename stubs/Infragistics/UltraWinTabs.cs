// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinTabs (shared tab settings).
namespace Infragistics.Win.UltraWinTabs
{
    public enum TabStyle { Default, Flat, PropertyPage, PropertyPageFlat, PropertyPageSelected, StateButtons, VisualStudio, Excel, Office2003, VisualStudio2005, Office2007Ribbon, Office2007, ExcelOnOffice2003 }
    public enum ScrollButtonStyle { Default, NextPrevious, FirstLast, NextPagePreviousPage, None }
}
