/*
 * The inner TextBox holds the path that FileName, Text and Caption all expose. A click on the
 * button runs Browse, which picks a folder or file dialog by Type, seeds it from InitDir,
 * DefaultExt or the current path, and writes the chosen path back into the box.
 */
namespace LORVATRO.UI
{
    using System;
    using System.Windows.Forms;

    // A file or folder picker: a text box holding the path and a browse button.
    public class LORVATROFind : UserControl
    {
        public enum eAction
        {
            File,
            Folder,
            /// <summary>
            /// Exist also uses the file dialog, but it only accepts a file that already exists;
            /// File accepts a typed new name.
            /// </summary>
            Exist
        }

        private readonly TextBox box = new TextBox();
        private readonly Button browse = new Button();

        public LORVATROFind()
        {
            this.box.Dock = DockStyle.Fill;
            this.browse.Dock = DockStyle.Right;
            this.browse.Width = 24;
            this.browse.Text = "...";
            this.browse.Click += this.Browse;
            this.Controls.Add(this.box);
            this.Controls.Add(this.browse);
        }

        public string FileName
        {
            get { return this.box.Text; }
            set { this.box.Text = value; }
        }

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

        public string DefaultExt { get; set; }

        public string InitDir { get; set; }

        public eAction Type { get; set; }

        public int Ratio { get; set; }

        public bool RectangleTextBox { get; set; }

        /// <summary>
        /// When a dialog is cancelled, FileName keeps its previous value.
        /// </summary>
        private void Browse(object sender, EventArgs e)
        {
            if (this.Type == eAction.Folder)
            {
                using (FolderBrowserDialog dlg = new FolderBrowserDialog())
                {
                    // An empty box starts the folder dialog at InitDir; otherwise it starts at the
                    // current path.
                    dlg.SelectedPath = string.IsNullOrEmpty(this.FileName) ? this.InitDir : this.FileName;
                    if (dlg.ShowDialog(this) == DialogResult.OK) this.FileName = dlg.SelectedPath;
                }
                return;
            }
            using (OpenFileDialog dlg = new OpenFileDialog())
            {
                // With DefaultExt "*.xml" the filter becomes "*.xml|*.xml|*.*|*.*", which is two
                // entries that use each pattern as its own label. Empty DefaultExt gives "*.*"
                // twice.
                string ext = string.IsNullOrEmpty(this.DefaultExt) ? "*.*" : this.DefaultExt;
                dlg.Filter = ext + "|" + ext + "|*.*|*.*";
                // Trimming '*' and '.' turns "*.xml" into "xml". "*.*" becomes empty, so no
                // extension is appended.
                dlg.DefaultExt = ext.TrimStart('*', '.');
                dlg.InitialDirectory = this.InitDir;
                dlg.CheckFileExists = this.Type == eAction.Exist;
                if (dlg.ShowDialog(this) == DialogResult.OK) this.FileName = dlg.FileName;
            }
        }
    }
}
