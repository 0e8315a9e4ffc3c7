using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.Threading;
using System.Windows.Forms;

namespace GraphSelection.Tests
{
    /// <summary>
    /// Runs a window that a launcher shows on its own STA thread; every other window that comes up
    /// (a graph, a message box) is handed to onOther, noted by its title and texts, and closed.
    /// </summary>
    static class Ui
    {
        public static List<string> Run(Func<Form> show, Action<Form> onShown, Action<Form> onOther)
        {
            var messages = new List<string>();
            Exception failure = null;
            var thread = new Thread(() =>
            {
                try
                {
                    Form main = show();
                    var timer = new System.Windows.Forms.Timer { Interval = 100 };
                    timer.Tick += (s, e) =>
                    {
                        foreach (Form f in new List<Form>(Cast(Application.OpenForms)))
                        {
                            if (f == main || !f.Visible) continue;
                            messages.Add(f.Text + ": " + Texts(f));
                            try { onOther(f); }
                            catch (Exception ex) { failure = failure ?? ex; }
                            f.Close();
                        }
                    };
                    timer.Start();
                    main.BeginInvoke(new MethodInvoker(() =>
                    {
                        try { onShown(main); }
                        catch (Exception ex) { failure = failure ?? ex; }
                        finally { main.Close(); }
                    }));
                    Application.Run(main);
                    timer.Dispose();
                }
                catch (Exception ex) { failure = ex; }
            });
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            if (!thread.Join(TimeSpan.FromMinutes(2))) throw new TimeoutException("window did not close");
            if (failure != null) throw new Exception("window failed; messages: " + string.Join(" | ", messages), failure);
            return messages;
        }

        public static IEnumerable<Form> Cast(FormCollection forms)
        {
            foreach (Form f in forms) yield return f;
        }

        static string Texts(Control c)
        {
            string s = "";
            foreach (Control child in c.Controls)
            {
                if (child is Label || child is TextBox) s += child.Text + " ";
                s += Texts(child);
            }
            return s;
        }

        public static T Find<T>(Form form, string name) where T : Control
        {
            return (T)form.Controls.Find(name, true)[0];
        }

        /// <summary>Raises a control's protected event method (OnClick, OnDoubleClick) as a mouse would.</summary>
        public static void Raise(Control c, string method)
        {
            typeof(Control).GetMethod(method, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(c, new object[] { EventArgs.Empty });
        }

        public static SqlConnection Open(string key)
        {
            var con = new SqlConnection(ConfigurationManager.AppSettings[key]);
            con.Open();
            return con;
        }

        public static void Exec(SqlConnection con, string sql, params object[] values)
        {
            using (var cmd = new SqlCommand(sql, con))
            {
                for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i] ?? DBNull.Value);
                cmd.ExecuteNonQuery();
            }
        }
    }
}
