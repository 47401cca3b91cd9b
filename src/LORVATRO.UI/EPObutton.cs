/*
 * Wraps a standard Button that fills a UserControl and forwards its look to it: Caption, Image,
 * alignments, flat style, border colour and face colour read and write the inner button directly.
 * Clicks on the inner button are raised again as myClick with this control as sender. Info sets
 * the tooltip over the button, and the remaining auto-properties only hold their values.
 */
namespace LORVATRO.UI
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    // A button in a user control; a click raises myClick.
    public class EPObutton : UserControl
    {
        private readonly Button button = new Button();
        private readonly ToolTip toolTip = new ToolTip();
        private string info;

        public event EventHandler myClick;

        public EPObutton()
        {
            this.button.Dock = DockStyle.Fill;
            // The sender is replaced by the wrapper, so handlers see the EPObutton rather than the
            // inner Button.
            this.button.Click += (sender, e) => this.myClick?.Invoke(this, e);
            this.Controls.Add(this.button);
        }

        public string Caption
        {
            get { return this.button.Text; }
            set { this.button.Text = value; }
        }

        public Image Image
        {
            get { return this.button.Image; }
            set { this.button.Image = value; }
        }

        public ContentAlignment ImageAlign
        {
            get { return this.button.ImageAlign; }
            set { this.button.ImageAlign = value; }
        }

        public ContentAlignment TextAling
        {
            get { return this.button.TextAlign; }
            set { this.button.TextAlign = value; }
        }

        public FlatStyle FlatStyle
        {
            get { return this.button.FlatStyle; }
            set { this.button.FlatStyle = value; }
        }

        // Color is the button's border, ColorBack its face.
        public Color Color
        {
            get { return this.button.FlatAppearance.BorderColor; }
            // The border colour only shows when FlatStyle is Flat.
            set { this.button.FlatAppearance.BorderColor = value; }
        }

        public Color ColorBack
        {
            get { return this.button.BackColor; }
            set { this.button.BackColor = value; }
        }

        public string Info
        {
            get { return this.info; }
            set
            {
                this.info = value;
                // The tip goes on the inner button because that button covers the whole control
                // and receives the mouse.
                this.toolTip.SetToolTip(this.button, value);
            }
        }

        public ContentAlignment ImageAlingMy { get; set; }

        public int Ratio { get; set; }

        public bool RectangleTextBox { get; set; }

        public bool UseBackColorSame { get; set; }

        public bool UseRectangle { get; set; }

        public bool useResolution { get; set; }

        protected override void Dispose(bool disposing)
        {
            // The tooltip is not held in a components container, so it is disposed here by hand;
            // the inner button is disposed with Controls in the base call.
            if (disposing) this.toolTip.Dispose();
            base.Dispose(disposing);
        }
    }
}
