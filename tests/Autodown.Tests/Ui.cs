using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Threading;
using System.Windows.Forms;

namespace Autodown.Tests
{
    /// <summary>
    /// Runs a test's body on a UI (STA) thread. Every modal window that opens meanwhile (message
    /// boxes, dialogs) is offered to onDialog, which may fill and close it and return true; other
    /// windows are closed. The windows seen are returned as "caption: text".
    /// </summary>
    static class Ui
    {
        public static List<string> Run(Action body, Func<Form, bool> onDialog = null)
        {
            var seen = new List<string>();
            Exception error = null;
            var thread = new Thread(() =>
            {
                var handled = new HashSet<Form>();
                var timer = new System.Windows.Forms.Timer { Interval = 50 };
                timer.Tick += (s, e) =>
                {
                    foreach (Form f in Application.OpenForms.Cast<Form>().ToList())
                    {
                        if (!f.Modal || !f.Visible || handled.Contains(f)) continue;
                        handled.Add(f);
                        seen.Add(f.Text + ": " + (f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(f) ?? f.Name));
                        if (onDialog == null || !onDialog(f)) f.Close();
                    }
                };
                timer.Start();
                try { body(); }
                catch (Exception ex) { error = ex; }
                finally { timer.Dispose(); }
            });
            thread.SetApartmentState(ApartmentState.STA);
            thread.Start();
            if (!thread.Join(TimeSpan.FromMinutes(2))) throw new TimeoutException("The window did not finish: " + string.Join(" | ", seen));
            if (error != null) ExceptionDispatchInfo.Capture(error).Throw();
            return seen;
        }

        /// <summary>One tick of a form's timer (the timers of these windows tick every few seconds).</summary>
        public static void Tick(Form form, string timer)
        {
            var t = (System.Windows.Forms.Timer)form.GetType().GetField(timer, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
            typeof(System.Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(t, new object[] { EventArgs.Empty });
        }

        public static T Find<T>(Control parent, string name) where T : Control
        {
            return (T)parent.Controls.Find(name, true).Single();
        }
    }
}
