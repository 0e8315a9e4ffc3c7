using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace GraphSelection.Tests
{
    /// <summary>
    /// The graph picker that the hub's Graph menu opens (ReportGraphSelection.ClassDatabase.show()):
    /// a double-clicked tile, or Select, opens the performance graph window of that tile with the
    /// tile's graph type and interface id and the hub's session values, once the user's rights on
    /// that interface hold "P"; the two room allocation tiles start the chart programs that lie
    /// beside the program with one argument "company:user:date:key".
    /// </summary>
    public class GraphSelectionTests
    {
        const string Key = "CALDANIX/VB/PROJ/002";
        static readonly DateTime Date = new DateTime(2030, 3, 31);

        static Form Picker(int userid)
        {
            var launcher = new ReportGraphSelection.ClassDatabase
            {
                Companyid = 1,
                messagecaption = "Graph picker test",
                intrefaceid = 0,
                packeadate = Date,
                projectkey = Key,
                userid = userid
            };
            launcher.show();
            return Ui.Cast(Application.OpenForms).Single(f => f is ReportGraphSelection.FrmGraphSelection);
        }

        /// <summary>What each graph window showed: graph type, interface id, company, user, date, key.</summary>
        static List<string> Graphs(Action<Form> pick, int userid, out List<string> messages)
        {
            var graphs = new List<string>();
            messages = Ui.Run(() => Picker(userid), pick, other =>
            {
                var g = other as graphtoprofit.FrmGraph;
                if (g != null)
                    graphs.Add(string.Join("|", g.graphtype, g.intrefaceid, g.companyid, g.userid, g.prosdate.ToString("yyyy-MM-dd"), g.ProjectKey));
            });
            return graphs;
        }

        [Theory]
        [InlineData("picTopp", "TOPP", 1819)]
        [InlineData("picTopRn", "TOPRN", 1820)]
        [InlineData("picTopi", "TOPI", 1821)]
        [InlineData("picRpp", "RPP", 1822)]
        [InlineData("picRpRn", "RPRN", 1823)]
        [InlineData("picRpi", "RPI", 1824)]
        public void DoubleClickedTileOpensItsGraph(string tile, string graphtype, int interfaceid)
        {
            List<string> messages;
            var graphs = Graphs(form =>
            {
                PictureBox pic = Ui.Find<PictureBox>(form, tile);
                Ui.Raise(pic, "OnClick");
                Ui.Raise(pic, "OnDoubleClick");
            }, 1, out messages);
            Assert.Equal(new[] { graphtype + "|" + interfaceid + "|1|1|2030-03-31|" + Key }, graphs);
            Assert.Single(messages);
        }

        [Fact]
        public void SelectWithoutAPickOpensTheFirstGraph()
        {
            List<string> messages;
            var graphs = Graphs(form => Ui.Find<Button>(form, "cmdSelect").PerformClick(), 1, out messages);
            Assert.Equal(new[] { "TOPP|1819|1|1|2030-03-31|" + Key }, graphs);
        }

        [Fact]
        public void GraphNeedsTheRightToPrint()
        {
            using (var res = Ui.Open("conres"))
            {
                Ui.Exec(res, "delete from userrightsdetails where userid=9281");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9281, 1822, "NEDCV");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9281, 1823, "NP");
                try
                {
                    List<string> messages;
                    var graphs = Graphs(form =>
                    {
                        foreach (string tile in new[] { "picRpp", "picRpRn" })
                        {
                            PictureBox pic = Ui.Find<PictureBox>(form, tile);
                            Ui.Raise(pic, "OnClick");
                            Ui.Raise(pic, "OnDoubleClick");
                        }
                    }, 9281, out messages);
                    Assert.Equal(new[] { "RPRN|1823|1|9281|2030-03-31|" + Key }, graphs);
                    Assert.Contains(messages, m => m.Contains("You dont have sufficient rights to view this Graph"));
                }
                finally
                {
                    Ui.Exec(res, "delete from userrightsdetails where userid=9281");
                }
            }
        }

        /// <summary>
        /// The chart tiles start a program beside the running one (here the test runner's folder): a
        /// recorder script stands in there for the chart program under its name and notes the path it
        /// was started by and its arguments. The user has the print right on both chart interfaces.
        /// </summary>
        [Theory]
        [InlineData("picRacr", "rommallocationchart.exe", 1826, "31/03/2030")]
        [InlineData("picRacto", "rommallocationchartto.exe", 1827, "31/03/2030 00:00:00")]
        public void ChartTileStartsTheChartProgramBesideTheProgram(string tile, string program, int interfaceid, string date)
        {
            string exe = System.IO.Path.Combine(Application.StartupPath, program);
            string record = System.IO.Path.GetTempFileName();
            System.IO.File.Delete(record);
            Assert.False(System.IO.File.Exists(exe));
            using (var res = Ui.Open("conres"))
            {
                Ui.Exec(res, "delete from userrightsdetails where userid=9282");
                Ui.Exec(res, "insert into userrightsdetails (companyid, userid, interfaceid, functionrights) values (@p0, @p1, @p2, @p3)", 1, 9282, interfaceid, "NEDCPVAU");
                System.IO.File.WriteAllText(exe, "#!/bin/sh\nprintf '%s\\n' \"$0\" \"$*\" > '" + record + "'\n");
                System.Diagnostics.Process.Start("chmod", "+x '" + exe + "'").WaitForExit();
                try
                {
                    List<string> messages;
                    var graphs = Graphs(form =>
                    {
                        PictureBox pic = Ui.Find<PictureBox>(form, tile);
                        Ui.Raise(pic, "OnClick");
                        Ui.Raise(pic, "OnDoubleClick");
                    }, 9282, out messages);
                    Assert.Empty(graphs);
                    Assert.Empty(messages);
                    for (int i = 0; i < 100 && !System.IO.File.Exists(record); i++) System.Threading.Thread.Sleep(100);
                    System.Threading.Thread.Sleep(200);
                    string[] started = System.IO.File.ReadAllLines(record);
                    Assert.Equal(exe, started[0]);
                    Assert.Equal("1:9282:" + date + ":" + Key, started[1]);
                }
                finally
                {
                    System.IO.File.Delete(exe);
                    System.IO.File.Delete(record);
                    Ui.Exec(res, "delete from userrightsdetails where userid=9282");
                }
            }
        }
    }
}
