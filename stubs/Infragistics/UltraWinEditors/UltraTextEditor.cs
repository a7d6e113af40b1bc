// Stand-in for Infragistics.Win.UltraWinEditors.UltraTextEditor: a text box with buttons on its right;
// a button's click raises EditorButtonClick, whose Context is what the editor edits for (set by the
// grid cell that uses it as its editor, else null).
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinEditors
{
    public partial class UltraTextEditor : UserControl, ISupportInitialize
    {
        private readonly TextBox m_textBox = new TextBox { Dock = DockStyle.Fill };
        private readonly FlowLayoutPanel m_buttons = new FlowLayoutPanel { Dock = DockStyle.Right, AutoSize = true, WrapContents = false };

        public UltraTextEditor()
        {
            Controls.Add(m_textBox);
            Controls.Add(m_buttons);
            m_textBox.TextChanged += TextBox_TextChanged;
            ButtonsRight = new EditorButtonsCollection(this);
        }

        public EditorButtonsCollection ButtonsRight { get; }

        /// <summary>What the editor edits for when its buttons are clicked (the grid cell).</summary>
        public object Context { get; set; }

        public override string Text
        {
            get { return m_textBox.Text; }
            set { m_textBox.Text = value; }
        }

        public event EditorButtonEventHandler EditorButtonClick;

        internal void AddButton(EditorButton button)
        {
            // Text and Width are read once and ButtonStyle is ignored, so later changes to the
            // EditorButton do not show in this stub, unlike Infragistics.
            var control = new Button { Text = button.Text, Width = button.Width > 0 ? button.Width : 50, Height = Height };
            control.Click += delegate { PerformButtonClick(button); };
            m_buttons.Controls.Add(control);
        }

        public void PerformButtonClick(EditorButton button)
        {
            EditorButtonClick?.Invoke(this, new EditorButtonEventArgs(button, Context));
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
        }
    }

    public class EditorButton
    {
        public UIElementButtonStyle ButtonStyle { get; set; }
        public string Text { get; set; }
        public int Width { get; set; }
    }

    public class EditorButtonsCollection : Collection<EditorButton>
    {
        private readonly UltraTextEditor m_editor;

        internal EditorButtonsCollection(UltraTextEditor editor)
        {
            m_editor = editor;
        }

        /// <summary>
        /// Only insertion is mirrored: removing or clearing ButtonsRight leaves the button controls
        /// on screen in this stub, whereas Infragistics takes them off the editor.
        /// </summary>
        protected override void InsertItem(int index, EditorButton item)
        {
            base.InsertItem(index, item);
            m_editor.AddButton(item);
        }
    }

    public delegate void EditorButtonEventHandler(object sender, EditorButtonEventArgs e);

    public class EditorButtonEventArgs : EventArgs
    {
        public EditorButtonEventArgs(EditorButton button, object context)
        {
            Button = button;
            Context = context;
        }

        public EditorButton Button { get; }
        public object Context { get; }
    }
}
