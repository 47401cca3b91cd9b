/*
 * Thin WinForms subclasses used by the forms. Several only add properties that hold a value, while
 * others forward to the base control. EPOcheckbox re-raises CheckedChanged as myCheckedChanged,
 * and EPOcombobox maps Caption and Color onto Text and BackColor. EPOgrid supplies a column layout
 * for header lists, and LORVATROTabControl paints its own tab captions.
 */
namespace LORVATRO.UI
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    public class EPOlabel : Label
    {
        public Color Color { get; set; }

        public bool useResolution { get; set; }
    }

    public class EPOcheckbox : CheckBox
    {
        public event EventHandler myCheckedChanged;

        public string Caption
        {
            get { return this.Text; }
            set { this.Text = value; }
        }

        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            // Raised after the base event, so CheckedChanged handlers run first and both see the
            // same new state.
            this.myCheckedChanged?.Invoke(this, e);
        }
    }

    // frmMain's URL box: an editable combo whose Caption is its text.
    public class EPOcombobox : ComboBox
    {
        public string Caption
        {
            get { return this.Text; }
            set { this.Text = value; }
        }

        public Color Color
        {
            get { return this.BackColor; }
            set { this.BackColor = value; }
        }

        public Color ButtonColor { get; set; }

        public Color ColorBB { get; set; }

        public bool ComboVisible { get; set; }
    }

    public class EPOgrid : DataGrid
    {
        // A table style for an ArrayList of header objects: columns Name and Value.
        // A table style belongs to one grid, so each call makes a new one.
        public static DataGridTableStyle Style
        {
            get
            {
                DataGridTableStyle style = new DataGridTableStyle();
                // MappingName "ArrayList" makes the style apply when the grid's data source is an
                // ArrayList; the column mapping names pick the Name and Value properties of each
                // row object.
                style.MappingName = "ArrayList";
                style.GridColumnStyles.Add(new DataGridTextBoxColumn { MappingName = "Name", HeaderText = "Name" });
                style.GridColumnStyles.Add(new DataGridTextBoxColumn { MappingName = "Value", HeaderText = "Value" });
                return style;
            }
        }

        public bool VisibleScrollbar
        {
            // Exposes DataGrid's protected vertical scroll bar, which code outside the class
            // cannot reach.
            get { return this.VertScrollBar.Visible; }
        }
    }

    public class EPOtabPage : TabPage
    {
    }

    // A tab control that draws its own tab captions when owner-drawn.
    public class LORVATROTabControl : TabControl
    {
        protected override void OnDrawItem(DrawItemEventArgs e)
        {
            Rectangle r = e.Bounds;
            // The selected tab gets the window background and the others the control background;
            // the caption uses the control's font and fore colour.
            e.Graphics.FillRectangle(e.Index == this.SelectedIndex ? SystemBrushes.Window : SystemBrushes.Control, r);
            TextRenderer.DrawText(e.Graphics, this.TabPages[e.Index].Text, this.Font, r, this.ForeColor);
            // The base call still raises DrawItem after this painting, so any handler draws on top
            // of it.
            base.OnDrawItem(e);
        }
    }

    public class LORVATROBrowser : UserControl
    {
        public enum eMODE
        {
            Browser
        }

        public string AppPath { get; set; }

        public bool controlVisible { get; set; }

        public string Drive { get; set; }

        public eMODE MODE { get; set; }
    }

    public class lorvatroItem1 : MenuItem
    {
    }

    public class LorvatroItem2 : MenuItem
    {
    }

    public class LorvatroItemStart : MenuItem
    {
    }

    public class LorvaTroItemEnd : MenuItem
    {
    }
}
