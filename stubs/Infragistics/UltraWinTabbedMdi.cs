// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinTabbedMdi (UltraTabbedMdiManager).
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTabbedMdi
{
    public enum ViewStyle { Default, Office2003, VisualStudio2005, Office2007 }

    public class MdiTabGroupSettings
    {
        public Infragistics.Win.UltraWinTabs.TabStyle TabStyle { get; set; }
    }

    public class MdiTabSettings
    {
        public Infragistics.Win.DefaultableBoolean DisplayFormIcon { get; set; }
    }

    /// <summary>The tabbed MDI manager: MDI children show as ordinary MDI windows of MdiParent.</summary>
    public class UltraTabbedMdiManager : Component, ISupportInitialize
    {
        public UltraTabbedMdiManager() { }
        public UltraTabbedMdiManager(IContainer container) { container?.Add(this); }
        public Form MdiParent { get; set; }
        public MdiTabGroupSettings TabGroupSettings { get; } = new MdiTabGroupSettings();
        public MdiTabSettings TabSettings { get; } = new MdiTabSettings();
        public ViewStyle ViewStyle { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
