namespace LORVATRO.UI
{
    using System.Windows.Forms;

    // The dialogs' base form: Caption is the window title.
    public class frmUI : Form
    {
        public string Caption
        {
            get { return this.Text; }
            set { this.Text = value; }
        }

        public int Ratio { get; set; }
    }

    // frmMain's base form.
    public class frmUImain : Form
    {
    }
}
