// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinTabs (shared tab settings).
namespace Infragistics.Win.UltraWinTabs
{
    public enum TabStyle { Default }
    public enum ScrollButtonStyle { Default }
}
