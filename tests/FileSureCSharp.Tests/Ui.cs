using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace Tests
{
    /// <summary>Finds controls of the forms under test and answers their modal windows.</summary>
    public static class Ui
    {
        public static Control Find(Control parent, string name)
        {
            Control found = parent.Controls.Find(name, true).FirstOrDefault();
            Assert(found != null, "No control " + name);
            return found;
        }

        private static void Assert(bool condition, string message)
        {
            if (!condition)
                throw new InvalidOperationException(message);
        }

        /// <summary>
        /// When a form of type T (that the filter accepts) opens, hands it to act and closes it. The
        /// timer runs on the test's thread, inside the modal loop of the window it waits for.
        /// </summary>
        public static void CloseWhenOpen<T>(Action<T> act = null, Func<T, bool> filter = null, bool close = true) where T : Form
        {
            var timer = new Timer { Interval = 100 };
            DateTime give_up = DateTime.Now.AddSeconds(30);
            timer.Tick += (sender, e) =>
            {
                T form = Application.OpenForms.OfType<T>().FirstOrDefault(f => f.Visible && (filter == null || filter(f)));
                if (form == null && DateTime.Now < give_up)
                    return;
                timer.Stop();
                timer.Dispose();
                if (form == null)
                    return;
                act?.Invoke(form);
                if (close)
                    form.Close();
            };
            timer.Start();
        }

        /// <summary>The message of a MessageBox window (Mono draws it from a field of its form).</summary>
        public static string MessageText(Form messageBox)
        {
            FieldInfo field = messageBox.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
            return field?.GetValue(messageBox) as string ?? messageBox.Text;
        }
    
        /// <summary>
        /// When a save-file dialog opens, types the file's path as its file name and presses its
        /// Save button (Mono's dialog is a form with a file-name combo box), which closes it.
        /// </summary>
        public static void AnswerSaveFileDialog(string path)
        {
            CloseWhenOpen<Form>(f =>
            {
                ComboBox name = AllControls(f).OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown);
                name.Text = path;
                AllControls(f).OfType<Button>().First(b => b.Text.Replace("&", "") == "Save").PerformClick();
            }, f => f.Text == "Save As", false);
        }

        private static System.Collections.Generic.IEnumerable<Control> AllControls(Control parent)
        {
            foreach (Control child in parent.Controls)
            {
                yield return child;
                foreach (Control grandChild in AllControls(child))
                    yield return grandChild;
            }
        }
    }
}
