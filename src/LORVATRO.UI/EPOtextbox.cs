/*
 * Every property except the trailing auto-properties reads and writes the inner TextBox directly,
 * so the wrapper keeps no second copy of text, alignment, masking or colour. The inner box's text
 * changes are re-raised as OnTextChangedLORVATRO. CanBeBlank, IsEmail, Ratio, RectangleTextBox and
 * useResolution are plain stored flags that do not change the inner box.
 */
namespace LORVATRO.UI
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    // A text box in a user control: Text, Caption and Value are all the box's text.
    public class EPOtextbox : UserControl
    {
        private readonly TextBox box = new TextBox();

        public event EventHandler OnTextChangedLORVATRO;

        public EPOtextbox()
        {
            // Fill docking with no border makes the inner box cover the whole control, so the
            // control's bounds are the box's bounds.
            this.box.Dock = DockStyle.Fill;
            this.box.BorderStyle = BorderStyle.None;
            // The sender is replaced by the wrapper, so handlers see the EPOtextbox, not the inner
            // TextBox. With no subscriber the ?. makes this a no-op.
            this.box.TextChanged += (sender, e) => this.OnTextChangedLORVATRO?.Invoke(this, e);
            this.Controls.Add(this.box);
        }

        /// <summary>
        /// Overriding Text sends form and designer assignments to the inner box instead of the
        /// UserControl's own Text.
        /// </summary>
        public override string Text
        {
            get { return this.box.Text; }
            set { this.box.Text = value; }
        }

        public string Caption
        {
            get { return this.box.Text; }
            set { this.box.Text = value; }
        }

        public string Value
        {
            get { return this.box.Text; }
            set { this.box.Text = value; }
        }

        public bool Multiline
        {
            get { return this.box.Multiline; }
            set { this.box.Multiline = value; }
        }

        public char PasswordChar
        {
            get { return this.box.PasswordChar; }
            set { this.box.PasswordChar = value; }
        }

        public HorizontalAlignment TextAling
        {
            get { return this.box.TextAlign; }
            set { this.box.TextAlign = value; }
        }

        /// <summary>
        /// This sets the inner box's background; because the box fills the control, that is the
        /// colour that shows.
        /// </summary>
        public Color Color
        {
            get { return this.box.BackColor; }
            set { this.box.BackColor = value; }
        }

        public bool CanBeBlank { get; set; }

        public bool IsEmail { get; set; }

        public int Ratio { get; set; }

        public bool RectangleTextBox { get; set; }

        public bool useResolution { get; set; }
    }
}
