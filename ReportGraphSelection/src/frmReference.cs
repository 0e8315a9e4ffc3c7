/*
 * Empty form whose designer code sets only its title and scaling.
 */
using System.Windows.Forms;

namespace ReportGraphSelection
{
    public partial class frmReference : Form
    {
        public frmReference()
        {
            InitializeComponent();
        }
    }
}
