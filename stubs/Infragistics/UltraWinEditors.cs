// Stand-in for the Infragistics WinForms library: namespace Infragistics.Win.UltraWinEditors (UltraTextEditor), built on System.Windows.Forms.TextBox.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    /// <summary>A text editor: a TextBox inside a border.</summary>
    public class UltraTextEditor : UserControl, ISupportInitialize
    {
        private readonly TextBox box = new TextBox { Dock = DockStyle.Fill, BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle };
        private Infragistics.Win.UIElementBorderStyle border;

        public UltraTextEditor()
        {
            Controls.Add(box);
            box.TextChanged += (s, e) => OnTextChanged(e);
        }

        [Browsable(true), EditorBrowsable(EditorBrowsableState.Always)]
        public override string Text { get { return box.Text; } set { box.Text = value; } }
        public bool Multiline { get { return box.Multiline; } set { box.Multiline = value; } }
        public bool ReadOnly { get { return box.ReadOnly; } set { box.ReadOnly = value; } }
        public ScrollBars Scrollbars { get { return box.ScrollBars; } set { box.ScrollBars = value; } }
        public new Infragistics.Win.UIElementBorderStyle BorderStyle
        {
            get { return border; }
            // Every border style except None becomes a single line here, while Infragistics draws
            // each style as named.
            set { border = value; box.BorderStyle = value == Infragistics.Win.UIElementBorderStyle.None ? System.Windows.Forms.BorderStyle.None : System.Windows.Forms.BorderStyle.FixedSingle; }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
