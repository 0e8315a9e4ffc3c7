// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinListBar (UltraListBar), built on System.Windows.Forms.
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinListBar
{
    /// <summary>An empty list bar (the form that has one gives it no groups).</summary>
    public class UltraListBar : Panel, ISupportInitialize
    {
        public void BeginInit() { }
        public void EndInit() { }
    }
}
