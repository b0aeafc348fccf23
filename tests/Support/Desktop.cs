using System;
using System.Collections.Generic;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Support
{
    /// <summary>
    /// Runs a user action and answers the modal windows it opens, as a user would, recording what
    /// each message box said.
    /// </summary>
    public static class Desktop
    {
        static readonly FieldInfo MessageText = typeof(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
            .GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);

        /// <summary>
        /// Runs action; message boxes it opens are recorded and closed with OK, any other modal
        /// window is handed to answer (none: closed with Cancel), from the window's own message
        /// loop, so that what answer opens is answered too. Returns the messages in order.
        /// </summary>
        public static List<string> Run(Action action, Action<Form> answer = null)
        {
            var seen = new HashSet<Form>();
            var said = new List<string>();
            var timer = new Timer { Interval = 50 };
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToList())
                {
                    if (!form.Modal || !form.Visible || seen.Contains(form))
                        continue;
                    seen.Add(form);
                    if (form.GetType().DeclaringType == typeof(MessageBox))
                    {
                        said.Add((string)MessageText.GetValue(form));
                        form.DialogResult = DialogResult.OK;
                    }
                    else if (answer != null)
                        form.BeginInvoke(answer, form);
                    else
                        form.DialogResult = DialogResult.Cancel;
                }
            };
            timer.Start();
            try
            {
                action();
            }
            finally
            {
                timer.Dispose();
            }
            return said;
        }

        /// <summary>Clicks the button with that caption in the window.</summary>
        public static void Press(Control window, string caption)
        {
            foreach (Control c in window.Controls)
            {
                if (c is Button && c.Text == caption)
                {
                    ((Button)c).PerformClick();
                    return;
                }
                Press(c, caption);
            }
        }

        /// <summary>Lets the forms handle what is queued for them.</summary>
        public static void Settle()
        {
            for (int i = 0; i < 5; i++)
                Application.DoEvents();
        }
    }
}
