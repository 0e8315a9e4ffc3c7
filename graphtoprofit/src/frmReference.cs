/*
 * A form with no behavior of its own; the constructor only builds the designer layout.
 */
using System.Data.SqlClient;
using System.Windows.Forms;

namespace graphtoprofit
{
public partial class frmReference : System.Windows.Forms.Form
{
	public frmReference()
	{
		InitializeComponent();
	}
	
}
}
