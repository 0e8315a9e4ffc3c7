// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinToolTip (UltraToolTipManager).
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinToolTip
{
    /// <summary>A tool tip manager to which the form gives no tips.</summary>
    public class UltraToolTipManager : Component, ISupportInitialize
    {
        public UltraToolTipManager() { }
        public UltraToolTipManager(IContainer container) { container?.Add(this); }
        public Control ContainingControl { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
