/*
 * Lets the user pick one of eight graphs from a grid of pictures, then checks the user's rights
 * for that graph and either opens it or reports the refusal. A single click moves the black
 * selection frame and stores a graph code in graphtype, and mouse-over moves the blue hover frame.
 * A double click, or Select after a click, runs showgraph with the stored code. Six codes hand the
 * caller's values to a Classdatabase object and call its show; the two room allocation codes start
 * an executable in this program's folder instead.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using graphtoprofit;
using FiesMessageBox;

namespace ReportGraphSelection
{
    public partial class FrmGraphSelection : Form
    {
        /// <summary>
        /// The creator fills these before Show. showgraph passes them unchanged to the rights check
        /// and to whatever it opens.
        /// </summary>
        public int companyid;
        public int intrefaceid;
        public int userid;
        public DateTime prosdate;
        public string mesagecaption;
        /// <summary>
        /// ProjectKey goes last in the room allocation argument string and is copied to
        /// graph.projectkey in the other cases.
        /// </summary>
        public string ProjectKey;
        public string graphtype;

        public FrmGraphSelection()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Runs on the first Show, after the creator has set the fields, so any graphtype passed in
        /// is replaced. TOPP matches the picture the black frame starts around in the designer
        /// layout: picTopp is at (16,23) and the frame at (13,19).
        /// </summary>
        private void FrmGraphSelection_Load(object sender, EventArgs e)
        {
            graphtype = "TOPP";
        }

        /// <summary>
        /// Each click handler moves the black frame 3 pixels left of and 4 above its picture and
        /// stores that picture's code. For picRacto at (263,172) the frame goes to (260,168). The
        /// frame is larger than a picture and was added to the group box after the pictures, so it
        /// sits behind and shows as a border.
        /// </summary>
        private void picRacto_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picRacto.Location.X - 3, picRacto.Location.Y - 4);
            // The code must match a case label in showgraph exactly, or Select and double clicks
            // do nothing.
            graphtype ="RACT";
        }

        private void picTopRn_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picTopRn.Location.X - 3, picTopRn.Location.Y - 4);
            graphtype = "TOPRN";
        }

        private void picTopp_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picTopp.Location.X - 3, picTopp.Location.Y - 4);
            graphtype = "TOPP";
        }

        private void picTopi_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picTopi.Location.X - 3, picTopi.Location.Y - 4);
            graphtype = "TOPI";
        }

        private void picRpp_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picRpp.Location.X - 3, picRpp.Location.Y - 4);
            graphtype = "RPP";
        }

        private void picRpRn_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picRpRn.Location.X - 3, picRpRn.Location.Y - 4);
            graphtype = "RPRN";
        }

        private void picRpi_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picRpi.Location.X - 3, picRpi.Location.Y - 4);
            graphtype = "RPI";
        }

        private void picRacr_Click(object sender, EventArgs e)
        {
            lblBorder.Location = new Point(picRacr.Location.X - 3, picRacr.Location.Y - 4);
            graphtype = "RACR";
        }

        /// <summary>
        /// cmdCancell is also the form's CancelButton, so pressing Esc clicks it and closes the
        /// form through this handler.
        /// </summary>
        private void cmdCancell_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Dispatches on the code stored by the last click. Each code is tied to one interface id,
        /// which is used both in the rights check and as graph.intrefaceid, so the two numbers in a
        /// case must stay equal. A code with no case label, or a null graphtype, falls through the
        /// switch and shows no message.
        /// </summary>
        private void showgraph()
        {
            // Both objects are created before the switch, and both try their SQL connections in
            // their constructors. This happens on every call, even when the rights check fails.
            Classdatabase graph = new Classdatabase();
            // This is the local ClassDatabase. graph above is a Classdatabase, a different type
            // because C# names are case-sensitive.
            ClassDatabase rightsCheck = new ClassDatabase();
            string gstrvalues = "";
            // Holds the graph code for the switch; the two room allocation cases then reuse it for
            // the executable's file name.
            string gstrprojectname = graphtype;
            switch (gstrprojectname)
            {
                case "TOPP":
                    {
                        // Every property is copied onto graph before show is called. A refusal
                        // shows only a message box titled with mesagecaption.
                        if (rightsCheck.securitycheck(companyid, userid, 1819))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1819;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            // Every graph uses this same refusal text; only the caption comes from
                            // the caller.
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "TOPRN":
                    {
                        if (rightsCheck.securitycheck(companyid, userid, 1820))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1820;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "TOPI":
                    {
                        if (rightsCheck.securitycheck(companyid, userid, 1821))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1821;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "RPP":
                    {
                        if (rightsCheck.securitycheck(companyid, userid, 1822))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1822;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "RPRN":
                    {
                        if (rightsCheck.securitycheck(companyid ,userid, 1823))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1823;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "RPI":
                    {

                        if (rightsCheck.securitycheck(companyid, userid, 1824))
                        {
                            graph.Companyid = companyid;
                            graph.messagecaption = mesagecaption;
                            graph.intrefaceid = 1824;
                            graph.packeadate = prosdate;
                            graph.projectkey = ProjectKey;
                            graph.userid = userid;
                            graph.graphtype = graphtype;
                            graph.show();
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "RACR":
                    {
                        if (rightsCheck.securitycheck(companyid,userid,1826))
                        {
                            gstrprojectname = "\\rommallocationchart.exe";
                            // Builds colon-separated arguments in the order company, user, date,
                            // project key. For company 5 and user 12 the text starts "5:12:",
                            // followed by the short date in the current culture's format, a colon
                            // and ProjectKey. The leading backslash joins the file name onto
                            // Application.StartupPath.
                            gstrvalues = Convert.ToString(companyid).Trim() + ":" + Convert.ToString(userid).Trim() + ":" + prosdate.ToShortDateString() + ":" + ProjectKey;
                            // Process.Start throws if the file cannot be started, and nothing here
                            // catches it.
                            System.Diagnostics.Process.Start(Application.StartupPath + gstrprojectname, gstrvalues);
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                        break;
                    }
                case "RACT":
                    {
                        // The two room allocation charts are checked under 1826 and 1827. Only
                        // these cases start a process instead of using graph.
                        if (rightsCheck.securitycheck(companyid,userid,1827))
                        {
                            gstrprojectname = "\\rommallocationchartto.exe";
                            // Unlike RACR, this passes prosdate through its default string
                            // conversion, which includes the time. The two launched programs
                            // therefore receive the date in different formats.
                            gstrvalues = Convert.ToString(companyid).Trim() + ":" + Convert.ToString(userid).Trim() + ":" + prosdate + ":" + ProjectKey;
                            System.Diagnostics.Process.Start(Application.StartupPath + gstrprojectname, gstrvalues);
                        }
                        else
                        {
                            FiesMessageBox.FiesMsgBox.Show("You dont have sufficient rights to view this Graph", mesagecaption, FiesMessageBox.FiesMsgBox.CYButtons.smbCancel, FiesMessageBox.FiesMsgBox.CYIcon.smiFiesMessage);
                        }
                       break;
                    }
            }
        }

        /// <summary>
        /// Hover handlers move only the blue frame, using the same offset of 3 and 4 pixels as the
        /// black one. No handler moves it back when the pointer leaves, so it stays on the last
        /// picture entered.
        /// </summary>
        private void picTopRn_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picTopRn.Location.X - 3, picTopRn.Location.Y - 4);
        }

        private void picTopp_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picTopp.Location.X - 3, picTopp.Location.Y - 4);
        }

        private void picTopi_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picTopi.Location.X - 3, picTopi.Location.Y - 4);
        }

        private void picRpp_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picRpp.Location.X - 3, picRpp.Location.Y - 4);
        }

        private void picRpRn_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picRpRn.Location.X - 3, picRpRn.Location.Y - 4);
        }

        private void picRpi_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picRpi.Location.X - 3, picRpi.Location.Y - 4);
        }

        private void picRacto_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picRacto.Location.X - 3, picRacto.Location.Y - 4);
        }

        private void picRacr_MouseEnter(object sender, EventArgs e)
        {
            lblBorderHover.Location = new Point(picRacr.Location.X - 3, picRacr.Location.Y - 4);
        }

        /// <summary>
        /// WinForms raises Click before DoubleClick, so the picture's code is already in graphtype
        /// when showgraph runs.
        /// </summary>
        private void picTopp_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }
        private void picTopRn_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picTopi_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picRpp_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picRpRn_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picRpi_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picRacto_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        private void picRacr_DoubleClick(object sender, EventArgs e)
        {
            showgraph();
        }

        /// <summary>
        /// Opens the graph clicked last, or TOPP if nothing has been clicked since Load.
        /// </summary>
        private void cmdSelect_Click(object sender, EventArgs e)
        {
            showgraph();
        }
    }
}
