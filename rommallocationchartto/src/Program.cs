using System;
using System.Windows.Forms;

namespace rommallocationchart
{
    static class Program
    {
        /// <summary>
        /// Started by the graph picker with one argument "company:user:date:key"; the window reads it
        /// and the "conres"/"conacc" settings itself.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new FormRoomAllocationResortwise());
        }
    }
}
