/*
 * Runs a Windows Forms window on its own STA thread. A 100 ms timer on that thread closes every
 * other visible open form, after noting its title and the text of its labels and text boxes and
 * handing it to onOther. The test action runs once the window is shown, and then the window
 * closes, which ends the message loop. The first exception is rethrown on the caller's thread
 * together with the noted texts. The SQL helpers take connection strings from appSettings and bind
 * positional @p0, @p1 parameters.
 */
using System;
using System.Collections.Generic;
using System.Configuration;
using System.Data.SqlClient;
using System.Threading;
using System.Windows.Forms;

/// <summary>
/// Runs a window on its own STA thread and closes the windows and message boxes it raises, noting
/// their texts; onOther, when given, sees each of them before it closes. create may make the window
/// or return one a launcher has shown already. (Also compiled into the other C# test projects.)
/// </summary>
static class Ui
{
    /// <summary>
    /// The window thread writes messages and failure, and they are read here only after Join, so
    /// the caller sees them complete.
    /// </summary>
    public static List<string> Run(Func<Form> create, Action<Form> onShown, Action<Form> onOther = null)
    {
        var messages = new List<string>();
        // Holds the first exception raised by onShown or onOther; the ?? checks drop later ones.
        Exception failure = null;
        var thread = new Thread(() =>
        {
            try
            {
                Form main = create();
                // A Forms timer created on the window thread ticks on that thread, so the handler
                // can close forms without Invoke.
                var timer = new System.Windows.Forms.Timer { Interval = 100 };
                timer.Tick += (s, e) =>
                {
                    // The open forms are copied into a list first, because Close removes a form
                    // from Application.OpenForms while the loop runs.
                    foreach (Form f in new List<Form>(Application.OpenForms.Cast()))
                    {
                        if (f == main || !f.Visible) continue;
                        if (onOther != null)
                        {
                            try { onOther(f); }
                            catch (Exception ex) { failure = failure ?? ex; }
                        }
                        // Each entry is the title, a colon, then the texts, so a dialog titled
                        // Error with one label Bad gives "Error: Bad ".
                        messages.Add(f.Text + ": " + Texts(f));
                        f.Close();
                    }
                };
                timer.Start();
                MethodInvoker act = () =>
                {
                    try { onShown(main); }
                    catch (Exception ex) { failure = failure ?? ex; }
                    finally { main.Close(); }
                };
                // A window that a launcher has already shown has fired Shown before this point, so
                // the action is queued to run once Application.Run starts the loop.
                if (main.Visible) main.BeginInvoke(act);
                else main.Shown += (s, e) => act();
                Application.Run(main);
                timer.Dispose();
            }
            catch (Exception ex) { failure = ex; }
        });
        thread.SetApartmentState(ApartmentState.STA);
        thread.Start();
        // Gives up after two minutes and leaves the window thread running.
        if (!thread.Join(TimeSpan.FromMinutes(2))) throw new TimeoutException("window did not close");
        if (failure != null) throw new Exception("window failed; messages: " + string.Join(" | ", messages), failure);
        return messages;
    }

    public static IEnumerable<Form> Cast(this FormCollection forms)
    {
        foreach (Form f in forms) yield return f;
    }

    /// <summary>
    /// Walks the control tree depth first, adding each Label's and TextBox's text plus a space;
    /// other controls add only their children's texts.
    /// </summary>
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
        // Searches all descendants; no match throws an index error, and a control of the wrong
        // type throws on the cast.
        return (T)form.Controls.Find(name, true)[0];
    }

    /// <summary>Raises a control's protected event method (OnClick, OnDoubleClick) as a mouse would.</summary>
    public static void Raise(Control c, string method)
    {
        // Finds the method by name among Control's non-public instance methods and calls it with
        // empty event args, so the control's handlers run as for a real click.
        typeof(Control).GetMethod(method, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(c, new object[] { EventArgs.Empty });
    }

    public static SqlConnection Open(string key)
    {
        // The connection string is the appSettings value under key; the caller owns the open
        // connection and must dispose it.
        var con = new SqlConnection(ConfigurationManager.AppSettings[key]);
        con.Open();
        return con;
    }

    public static void Exec(SqlConnection con, string sql, params object[] values)
    {
        using (var cmd = new SqlCommand(sql, con))
        {
            // values[i] binds to @pi, and a null value is sent as DBNull.
            for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i] ?? DBNull.Value);
            cmd.ExecuteNonQuery();
        }
    }

    public static object Scalar(SqlConnection con, string sql, params object[] values)
    {
        using (var cmd = new SqlCommand(sql, con))
        {
            for (int i = 0; i < values.Length; i++) cmd.Parameters.AddWithValue("@p" + i, values[i] ?? DBNull.Value);
            // Returns the first column of the first row, or null when no row comes back.
            return cmd.ExecuteScalar();
        }
    }

    /// <summary>The server part of a conres/conacc setting (server=...).</summary>
    public static string Server(string key)
    {
        // Returns the text after the first part that begins exactly with server=, so
        // "server=db1;database=x" gives "db1"; a part with leading spaces or other casing does not
        // match, and a missing key throws on Split.
        foreach (string part in ConfigurationManager.AppSettings[key].Split(';'))
            if (part.StartsWith("server=")) return part.Substring(7);
        return "";
    }
}
