/*
 * A user control with two rich text panes for XML: rtx holds the document and rtx2 a second view
 * that receives the XSLT result of rtx and can be formatted, validated and saved on its own. The
 * constructor wires each menu item, button and link to private helpers. Numbers keeps a
 * line-number label beside each pane on text, scroll, size and visibility changes. Three static
 * events are shared by all instances: TextChangedLORVATRO reports edits of rtx,
 * XSLTChangedLORVATRO reports pane toggles, and OpenXMLEditorEvent asks to open a file and passes
 * this control's Name. XMLEPOTabGet and XMLEPOTabSet save and restore a tab's settings.
 */
namespace LORVATRO.UI
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.IO;
    using System.Text;
    using System.Text.RegularExpressions;
    using System.Windows.Forms;
    using System.Xml;
    using System.Xml.Schema;
    using System.Xml.Xsl;

    public partial class EPOrichtextBoxXML2 : UserControl
    {
        /// <summary>
        /// Container disposed with the control; the validation tooltip is created in it by
        /// Validate.
        /// </summary>
        private IContainer components;
        private ContextMenuStrip ContextMenuStrip1, ContextMenuStrip2;
        private ToolStripMenuItem FormatXMLToolStripMenuItem, CheckXML, ToolStripMenuItem5, toolSave, toolSaveAs, ToolStripMenuItem10,
            HTMLUnicodeEncodingToolStripMenuItem, HTMLUnicodecharEncodingToolStripMenuItem, HTMLUnicodeEncodingToolStripMenuItemAll,
            FindToolStripMenuItem, mnuItemTransformation, FontToolStripMenuItem, ArialToolStripMenuItem, CourierNewToolStripMenuItem,
            MicrosoftSansSerifToolStripMenuItem, TahomaToolStripMenuItem, TimesNewRomanToolStripMenuItem, VerdanaToolStripMenuItem,
            SizeToolStripMenuItem, ToolStripMenuItem14, ToolStripMenuItem15, ToolStripMenuItem16, ToolStripMenuItem17, ToolStripMenuItem18,
            ToolStripMenuItem19, ToolStripMenuItem20, ToolStripMenuItem21, BoldToolStripMenuItem, ItalicToolStripMenuItem, ColorToolStripMenuItem,
            RedToolStripMenuItem, GreenToolStripMenuItem, BlueToolStripMenuItem, BlackToolStripMenuItem, OpenXMLEditorToolStripMenuItem,
            ClearValuesFromElementsToolStripMenuItem, ToolStripMenuItem2, ToolStripMenuItemValidateXML, ToolStripMenuItem3, ToolStripMenuItem7,
            ToolStripMenuItem8, ToolStripMenuItem9, ToolStripMenuItem11;
        private ToolStripSeparator ToolStripMenuItem1, ToolStripMenuItem4, ToolStripMenuItem6, ToolStripMenuItem12, ToolStripMenuItem13,
            ToolStripMenuItem22, ToolStripSeparator1, ToolStripSeparator2;
        private LinkLabel LinkLabel1, LinkLabel2, LinkLabel3, LinkLabel4, LinkLabel5, LinkLabel6, LinkLabel7, LinkLabel8, LinkLabel9,
            LinkLabel10, LinkLabel11, LinkLabel12, LinkLabelSource, LinkLabelBrowser;
        private Label numberLabel, numberLabel2, lblXSLT;
        public RichTextBox rtx, rtx2;
        private Button btnEdit, btnRefresh, btnOpenFile;
        private TextBox txtXSLT;
        private SplitContainer SplitContainer1, SplitContainer2, SplitContainer3;

        /// <summary>
        /// The backing delegates are static, so one handler list serves every instance: a handler
        /// added through one control hears edits and requests from all of them.
        /// </summary>
        private static Action<EventArgs, string> textChanged;
        private static Action<bool> xsltChanged;
        private static Action<string, string> openXMLEditor;
        /// <summary>
        /// xslt tracks whether the XSLT pane is shown and is written only by ShowXSLT; menu starts
        /// true, matching showMenu's default.
        /// </summary>
        private bool xslt, menu = true;
        /// <summary>
        /// Stored by XMLEPOTabSet and returned by XMLEPOTabGet; nothing else in the control reads
        /// it.
        /// </summary>
        private string fileNameSend;

        // frmMain adds its handlers again for every tab it opens; a handler already added is not added twice.
        public static event Action<EventArgs, string> TextChangedLORVATRO
        {
            // Removing first makes adding idempotent, because removal matches the same target and
            // method: two adds of one handler followed by one remove leave no handler.
            add { textChanged -= value; textChanged += value; }
            remove { textChanged -= value; }
        }

        public static event Action<bool> XSLTChangedLORVATRO
        {
            add { xsltChanged -= value; xsltChanged += value; }
            remove { xsltChanged -= value; }
        }

        public static event Action<string, string> OpenXMLEditorEvent
        {
            add { openXMLEditor -= value; openXMLEditor += value; }
            remove { openXMLEditor -= value; }
        }

        public EPOrichtextBoxXML2()
        {
            // Runs before the wiring below, which attaches handlers to the controls it creates.
            InitializeComponent();
            // Line numbers refresh on every edit; the shared event fires only while
            // RaiseEventTextChanged is true, which rtxHighLightSyntax clears while it recolours.
            rtx.TextChanged += delegate (object s, EventArgs e)
            {
                Numbers(rtx, numberLabel);
                if (RaiseEventTextChanged && textChanged != null) textChanged(e, rtx.Text);
            };
            rtx2.TextChanged += delegate { Numbers(rtx2, numberLabel2); };
            rtx.VScroll += delegate { Numbers(rtx, numberLabel); };
            rtx2.VScroll += delegate { Numbers(rtx2, numberLabel2); };
            rtx.SizeChanged += delegate { Numbers(rtx, numberLabel); };
            rtx2.SizeChanged += delegate { Numbers(rtx2, numberLabel2); };
            rtx.VisibleChanged += delegate { Numbers(rtx, numberLabel); };
            rtx2.VisibleChanged += delegate { Numbers(rtx2, numberLabel2); };

            FormatXMLToolStripMenuItem.Click += delegate { Format(rtx); };
            ToolStripMenuItem2.Click += delegate { Format(rtx2); };
            CheckXML.Click += delegate { ValidateXML(); };
            ToolStripMenuItemValidateXML.Click += delegate { Validate(rtx2, FileName2); };
            // Removes every line break, joining indented XML into one line; the indentation spaces
            // remain.
            ToolStripMenuItem5.Click += delegate { SetText(rtx, rtx.Text.Replace("\r", "").Replace("\n", "")); };
            // Save writes to FileName1 when one is known and otherwise asks for a name as Save As
            // does; either way Write then records the path.
            toolSave.Click += delegate { if (string.IsNullOrEmpty(FileName1)) Save1(); else Save1(FileName1); };
            toolSaveAs.Click += delegate { Save1(); };
            ToolStripMenuItem3.Click += delegate { if (string.IsNullOrEmpty(FileName2)) SaveAs(rtx2); else Write(rtx2, FileName2); };
            ToolStripMenuItem7.Click += delegate { SaveAs(rtx2); };
            // Reload reads FileName1, or StrOriginalFile when none is set, and LoadSTREAM1 then
            // makes that file FileName1.
            ToolStripMenuItem10.Click += delegate { LoadSTREAM1(string.IsNullOrEmpty(FileName1) ? StrOriginalFile : FileName1); };
            HTMLUnicodeEncodingToolStripMenuItem.Click += delegate { SetText(rtx, ClassSharedFunctions.ConvertToHTML_(rtx.Text)); };
            ToolStripMenuItem8.Click += delegate { SetText(rtx2, ClassSharedFunctions.ConvertToHTML_(rtx2.Text)); };
            HTMLUnicodecharEncodingToolStripMenuItem.Click += delegate { rtx.SelectedText = ClassSharedFunctions.ConvertToHTML_(rtx.SelectedText); };
            ToolStripMenuItem9.Click += delegate { rtx2.SelectedText = ClassSharedFunctions.ConvertToHTML_(rtx2.SelectedText); };
            // Escapes &, <, >, quotes and apostrophes first, then turns non-ASCII characters into
            // references, so the whole document becomes plain text that can sit inside another
            // element.
            HTMLUnicodeEncodingToolStripMenuItemAll.Click += delegate { SetText(rtx, ClassSharedFunctions.ConvertToHTML_(System.Security.SecurityElement.Escape(rtx.Text))); };
            FindToolStripMenuItem.Click += delegate { Find(); };
            // Toggling goes through the XSLT property, so the pane is shown or hidden, a shown
            // pane is transformed, and listeners hear the change.
            mnuItemTransformation.Click += delegate { XSLT = !XSLT; };
            // Each font, size and colour item acts on its own Text: a family name, a point size
            // parsed in the current culture, or a colour name; item is captured per iteration.
            foreach (ToolStripItem item in FontToolStripMenuItem.DropDownItems)
                item.Click += (s, e) => SetFont(new Font(item.Text, rtx.Font.Size, rtx.Font.Style));
            foreach (ToolStripItem item in SizeToolStripMenuItem.DropDownItems)
                item.Click += (s, e) => SetFont(new Font(rtx.Font.FontFamily, float.Parse(item.Text), rtx.Font.Style));
            // XOR flips one style bit and keeps the others, so Bold|Italic becomes Italic.
            BoldToolStripMenuItem.Click += delegate { SetFont(new Font(rtx.Font, rtx.Font.Style ^ FontStyle.Bold)); };
            ItalicToolStripMenuItem.Click += delegate { SetFont(new Font(rtx.Font, rtx.Font.Style ^ FontStyle.Italic)); };
            foreach (ToolStripItem item in ColorToolStripMenuItem.DropDownItems)
                item.Click += (s, e) => rtx.ForeColor = Color.FromName(item.Text);
            OpenXMLEditorToolStripMenuItem.Click += delegate { OpenEditor(FileName1, rtx); };
            ToolStripMenuItem11.Click += delegate { OpenEditor(FileName2, rtx2); };
            ClearValuesFromElementsToolStripMenuItem.Click += delegate { SetText(rtx, new EPOXML.EPOXML().ClearValueString(rtx.Text)); };

            // Choosing a file runs the transform at once; cancelling leaves txtXSLT unchanged.
            btnOpenFile.Click += delegate
            {
                using (OpenFileDialog dlg = new OpenFileDialog { Filter = "XSLT files (*.xsl;*.xslt)|*.xsl;*.xslt|All files (*.*)|*.*" })
                    if (dlg.ShowDialog() == DialogResult.OK) { txtXSLT.Text = dlg.FileName; Transform(); }
            };
            btnRefresh.Click += delegate { Transform(); };
            // The XSLT path goes to listeners as typed, together with this control's Name.
            btnEdit.Click += delegate { if (openXMLEditor != null) openXMLEditor(txtXSLT.Text, Name); };
            // The first two groups collapse a split pane and give focus back to its text box; the
            // last two open rtx or rtx2 through Browse.
            foreach (LinkLabel link in new[] { LinkLabel1, LinkLabel10, LinkLabel7, LinkLabel6 })
                link.LinkClicked += delegate { SplitContainer3.Panel2Collapsed = true; rtx.Focus(); };
            foreach (LinkLabel link in new[] { LinkLabelSource, LinkLabel9, LinkLabel4 })
                link.LinkClicked += delegate { SplitContainer2.Panel2Collapsed = true; rtx2.Focus(); };
            foreach (LinkLabel link in new[] { LinkLabel2, LinkLabel12, LinkLabel8, LinkLabel5 })
                link.LinkClicked += delegate { Browse(rtx); };
            foreach (LinkLabel link in new[] { LinkLabelBrowser, LinkLabel11, LinkLabel3 })
                link.LinkClicked += delegate { Browse(rtx2); };
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null) components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// Caption writes rtx.Text directly, without the selection reset that SetText does.
        /// </summary>
        public string Caption { get { return rtx.Text; } set { rtx.Text = value; } }
        public string FileName1 { get; set; }
        public string FileName2 { get; set; }
        public string FileNameCaption { get; set; }
        public string StrOriginalFile { get; set; }
        public string HttpResponse { get; set; }
        public xmlType eXMLType { get; set; }
        /// <summary>
        /// Set it false to change rtx without notifying TextChangedLORVATRO listeners.
        /// </summary>
        public bool RaiseEventTextChanged { get; set; } = true;
        public int Ratio { get; set; }
        public bool ShowEditor { get; set; }
        public bool showUndoLeft { get; set; }
        public bool showUndoRight { get; set; }

        /// <summary>
        /// Turning menus off detaches both context menus; turning them on gives ContextMenuStrip1
        /// to rtx and ContextMenuStrip2 to rtx2.
        /// </summary>
        public bool showMenu
        {
            get { return menu; }
            set
            {
                menu = value;
                rtx.ContextMenuStrip = value ? ContextMenuStrip1 : null;
                rtx2.ContextMenuStrip = value ? ContextMenuStrip2 : null;
            }
        }

        /// <summary>Shows or hides the XSLT file box and the transformation pane below rtx.</summary>
        public bool XSLT
        {
            get { return xslt; }
            set
            {
                // Computed before ShowXSLT overwrites xslt, so listeners hear only real toggles
                // while showing and transforming run on every set: setting true twice transforms
                // twice but notifies once.
                bool changed = xslt != value;
                ShowXSLT(value);
                if (value) Transform();
                if (changed && xsltChanged != null) xsltChanged(value);
            }
        }

        public SharedClassClasses.XMLEPOTab XMLEPOTabGet
        {
            get
            {
                // A fresh snapshot on each read; null file names become "", and the XSLT path is
                // whatever txtXSLT holds.
                SharedClassClasses.XMLEPOTab tab = new SharedClassClasses.XMLEPOTab();
                tab.FileNameXML = FileName1 ?? "";
                tab.FileNameXSL = txtXSLT.Text;
                tab.UseXSL = xslt;
                tab.FileNameSend = fileNameSend ?? "";
                return tab;
            }
        }

        public void XMLEPOTabSet(SharedClassClasses.XMLEPOTab tab)
        {
            FileName1 = tab.FileNameXML;
            fileNameSend = tab.FileNameSend;
            txtXSLT.Text = tab.FileNameXSL;
            // Set last, so the transform triggered by turning XSLT on uses the XSLT path just
            // restored; FileName1 is recorded, but rtx is not reloaded from it.
            XSLT = tab.UseXSL;
        }

        /// <summary>Hides the XSLT pane and both rendered-view panes, so only rtx shows.</summary>
        public void CollapsePanels()
        {
            SplitContainer3.Panel2Collapsed = true;
            SplitContainer2.Panel2Collapsed = true;
            ShowXSLT(false);
        }

        public void LoadSTREAM1(string fileName)
        {
            // With detection on, a byte order mark picks UTF-8 or UTF-16, otherwise UTF-8 is used;
            // a missing file throws to the caller and leaves FileName1 unchanged.
            fileName = CleanPath(fileName);
            using (StreamReader reader = new StreamReader(fileName, true))
                SetText(rtx, reader.ReadToEnd());
            FileName1 = fileName;
        }

        public void SaveSTREAM1(string fileName)
        {
            Write(rtx, fileName);
        }

        /// <summary>Saves rtx to fileName, or to a file the user picks when none is given; returns the path, "" when cancelled.</summary>
        public string Save1(string fileName = null)
        {
            if (fileName == null) return SaveAs(rtx);
            Write(rtx, fileName);
            return fileName;
        }

        public void FormatXML1(bool special)
        {
            Format(rtx);
        }

        public void ValidateXML()
        {
            // Schema locations in rtx resolve against FileName1.
            Validate(rtx, FileName1);
        }

        /// <summary>Colours tags blue, attribute names red and attribute values dark green.</summary>
        public void rtxHighLightSyntax()
        {
            int start = rtx.SelectionStart;
            // The caret and the event flag are saved first, because colouring works by selecting
            // ranges; listeners are not told while ranges are recoloured, and both values come
            // back at the end.
            bool raise = RaiseEventTextChanged;
            RaiseEventTextChanged = false;
            // Everything returns to the base colour first, so tints from an earlier pass do not
            // linger.
            rtx.SelectAll();
            rtx.SelectionColor = rtx.ForeColor;
            // Any run from < to > without another angle bracket inside counts as a tag, including
            // closing tags and declarations.
            foreach (Match m in Regex.Matches(rtx.Text, "<[^<>]*>"))
            {
                Tint(m.Index, m.Length, Color.Blue);
                // Group indexes are relative to the tag, hence the m.Index offset: for <a id="1">
                // starting at 10, the name id starts at 13 and the quoted "1" at 16.
                foreach (Match a in Regex.Matches(m.Value, "\\s([\\w:.-]+)\\s*=\\s*(\"[^\"]*\"|'[^']*')"))
                {
                    Tint(m.Index + a.Groups[1].Index, a.Groups[1].Length, Color.Red);
                    Tint(m.Index + a.Groups[2].Index, a.Groups[2].Length, Color.DarkGreen);
                }
            }
            rtx.Select(start, 0);
            RaiseEventTextChanged = raise;
        }

        /// <summary>Replaces the XSD in rtx by an instance of its first global element: each element once, values empty.</summary>
        public void GenerateXMLfromXSD()
        {
            XmlSchemaSet set = new XmlSchemaSet();
            // A malformed or uncompilable schema throws to the caller, and rtx keeps its text.
            set.Add(null, XmlReader.Create(new StringReader(rtx.Text)));
            set.Compile();
            StringBuilder text = new StringBuilder();
            using (XmlWriter w = XmlWriter.Create(text, new XmlWriterSettings { Indent = true, OmitXmlDeclaration = true }))
                foreach (XmlSchemaElement root in set.GlobalElements.Values)
                {
                    // The loop stops after the first global element; a schema with none leaves rtx
                    // empty.
                    WriteElement(w, root, 0);
                    break;
                }
            rtx.Text = text.ToString();
        }

        private static void WriteElement(XmlWriter w, XmlSchemaElement element, int depth)
        {
            // Only complex types recurse into their content particle, so attributes and simple
            // values are never written.
            w.WriteStartElement(element.QualifiedName.Name, element.QualifiedName.Namespace);
            XmlSchemaComplexType type = element.ElementSchemaType as XmlSchemaComplexType;
            // The depth limit ends self-containing types: a type holding itself stops after 33
            // nested elements, depths 0 to 32.
            if (type != null && depth < 32) WriteParticle(w, type.ContentTypeParticle, depth + 1);
            // Writes <a></a> rather than <a />.
            w.WriteFullEndElement();
        }

        private static void WriteParticle(XmlWriter w, XmlSchemaParticle particle, int depth)
        {
            // Sequences, choices and alls are walked into; any other particle, such as a wildcard,
            // writes nothing, and occurrence counts are ignored.
            if (particle is XmlSchemaElement) WriteElement(w, (XmlSchemaElement)particle, depth);
            else if (particle is XmlSchemaGroupBase)
                foreach (XmlSchemaParticle item in ((XmlSchemaGroupBase)particle).Items) WriteParticle(w, item, depth);
        }

        private void Tint(int start, int length, Color color)
        {
            rtx.Select(start, length);
            rtx.SelectionColor = color;
        }

        private void ShowXSLT(bool value)
        {
            xslt = value;
            SplitContainer1.Panel2Collapsed = !value;
            lblXSLT.Visible = txtXSLT.Visible = btnOpenFile.Visible = btnRefresh.Visible = btnEdit.Visible = value;
            // The top of rtx and its line numbers moves between 0x1d (29) and 4 pixels, and Bottom
            // minus top as the height keeps the bottom edge fixed: bottom 300 gives height 271 or
            // 296.
            int top = value ? 0x1d : 4;
            rtx.SetBounds(rtx.Left, top, rtx.Width, rtx.Bottom - top);
            numberLabel.SetBounds(numberLabel.Left, top, numberLabel.Width, numberLabel.Bottom - top);
        }

        /// <summary>Shows in rtx2 the transformation of rtx by the .xsl file named in txtXSLT.</summary>
        private void Transform()
        {
            // With an empty or missing path rtx2 keeps its old text.
            if (!File.Exists(CleanPath(txtXSLT.Text))) return;
            try
            {
                XslCompiledTransform transform = new XslCompiledTransform();
                transform.Load(CleanPath(txtXSLT.Text));
                StringWriter result = new StringWriter();
                // Load and transform errors, including rtx not being well-formed, put the message
                // in rtx2 instead of throwing.
                transform.Transform(XmlReader.Create(new StringReader(rtx.Text)), null, result);
                rtx2.Text = result.ToString();
            }
            catch (Exception ex)
            {
                rtx2.Text = ex.Message;
            }
        }

        /// <summary>Indents the XML in box; text that is not XML stays as it is.</summary>
        private static void Format(RichTextBox box)
        {
            // Reformatting goes through a DOM load, so text that is not XML stays untouched, and
            // the original whitespace is replaced by the writer's indentation.
            XmlDocument doc = new XmlDocument();
            try
            {
                doc.LoadXml(box.Text);
            }
            catch (XmlException)
            {
                return;
            }
            StringWriter text = new StringWriter();
            XmlTextWriter w = new XmlTextWriter(text) { Formatting = Formatting.Indented };
            doc.WriteTo(w);
            w.Flush();
            SetText(box, text.ToString());
        }

        /// <summary>Replaces the text of box. A changed text first drops the selection: Mono's RichTextBox empties the box, and
        /// hides its scroll bar, before it drops the selection, and drawing the old selection on the empty line ends the program.</summary>
        private static void SetText(RichTextBox box, string text)
        {
            if (box.Text != text) box.Select(0, 0);
            box.Text = text;
        }

        private ToolTip report;

        /// <summary>The last report of ValidateXML or of the pane's Validate XML item.</summary>
        public string ValidationMessage { get; private set; }

        /// <summary>Tells the user, in a tip at the failing line, whether box holds well-formed XML and,
        /// where it names an XSD that exists, whether it is valid against it.</summary>
        private void Validate(RichTextBox box, string baseFile)
        {
            // Schemas named by xsi:schemaLocation are fetched through XmlUrlResolver, and a DTD is
            // skipped rather than rejected.
            XmlReaderSettings settings = new XmlReaderSettings { ValidationType = ValidationType.Schema, DtdProcessing = DtdProcessing.Ignore, XmlResolver = new XmlUrlResolver() };
            settings.ValidationFlags |= XmlSchemaValidationFlags.ProcessSchemaLocation;
            XmlException error = null;
            // Only the first schema error is kept and warnings are ignored; schema errors do not
            // stop the read, so the loop goes on to the end.
            settings.ValidationEventHandler += (s, e) => { if (e.Severity == XmlSeverityType.Error && error == null) error = new XmlException(e.Message, e.Exception, e.Exception.LineNumber, e.Exception.LinePosition); };
            try
            {
                // With a file name, relative schema locations resolve against that file's full
                // path; without one the base URI is null.
                using (XmlReader reader = XmlReader.Create(new StringReader(box.Text), settings, string.IsNullOrEmpty(baseFile) ? null : Path.GetFullPath(CleanPath(baseFile))))
                    while (reader.Read()) { }
            }
            catch (XmlException ex)
            {
                // A well-formedness error ends reading and replaces any schema error recorded
                // before it.
                error = ex;
            }
            ValidationMessage = "The XML is valid.";
            if (error != null)
            {
                ValidationMessage = "The XML is not valid: " + error.Message;
                // LineNumber is 1-based and clamped to the box, so 0 selects the first line and a
                // number past the end the last; the tip then appears under that selection.
                int line = Math.Max(0, Math.Min(error.LineNumber - 1, box.Lines.Length - 1));
                if (box.Lines.Length > 0) box.Select(box.GetFirstCharIndexFromLine(line), box.Lines[line].Length);
            }
            // One tooltip is made and reused, so each report replaces the last; it shows for 8000
            // ms one font height below the selection start.
            if (report == null) report = new ToolTip(components);
            report.Show(ValidationMessage, box, box.GetPositionFromCharIndex(box.SelectionStart) + new Size(0, box.Font.Height), 8000);
        }

        private string SaveAs(RichTextBox box)
        {
            // For rtx the proposed name is FileNameCaption, for rtx2 its FileName2.
            using (SaveFileDialog dlg = new SaveFileDialog { Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*", FileName = box == rtx ? FileNameCaption : FileName2 })
            {
                // Cancelling writes nothing and returns "", which Save1 passes on.
                if (dlg.ShowDialog() != DialogResult.OK) return "";
                Write(box, dlg.FileName);
                return dlg.FileName;
            }
        }

        private void Write(RichTextBox box, string fileName)
        {
            fileName = CleanPath(fileName);
            // StreamWriter with a path writes UTF-8 without a byte order mark and overwrites an
            // existing file, whatever encoding the XML declaration names.
            using (StreamWriter writer = new StreamWriter(fileName))
                writer.Write(box.Text);
            // The pane's file name changes only after the write succeeded.
            if (box == rtx) FileName1 = fileName; else FileName2 = fileName;
        }

        private void Find()
        {
            // Cancel and an empty entry both return "", and either ends the search.
            string text = Microsoft.VisualBasic.Interaction.InputBox("Find:", "Find", rtx.SelectedText);
            if (text.Length == 0) return;
            // Searching starts at the end of the selection, so repeated finds step forward; Min
            // keeps the start inside the text.
            int at = rtx.Find(text, Math.Min(rtx.SelectionStart + rtx.SelectionLength, rtx.TextLength), RichTextBoxFinds.None);
            // With no match after the selection the search wraps to the start, so a lone match
            // already selected is found again.
            if (at < 0) at = rtx.Find(text, 0, RichTextBoxFinds.None);
            if (at < 0) MessageBox.Show("\"" + text + "\" was not found.", msgboxLORVATRO.dlg.Information);
            else { rtx.Focus(); rtx.Select(at, text.Length); rtx.ScrollToCaret(); }
        }

        private void SetFont(Font font)
        {
            // The line-number label takes the same font so its lines stay level with rtx; rtx2
            // keeps its own font.
            rtx.Font = numberLabel.Font = font;
        }

        /// <summary>Opens fileName, or the pane's text saved to a temporary file, through OpenXMLEditorEvent.</summary>
        private void OpenEditor(string fileName, RichTextBox box)
        {
            // Without a file name the pane's text goes to a new temporary .xml file and that path
            // is sent; with one, the file on disk is sent, not unsaved edits.
            if (openXMLEditor != null) openXMLEditor(string.IsNullOrEmpty(fileName) ? TempFile(box.Text, ".xml") : fileName, Name);
        }

        /// <summary>Mono's WebBrowser has no engine here: the pane's text goes to a temporary file opened by its associated program.</summary>
        private static void Browse(RichTextBox box)
        {
            try
            {
                // Text containing "<html" in any case is saved as .html, otherwise as .xml, and
                // the extension picks the program that opens it.
                string ext = box.Text.IndexOf("<html", StringComparison.OrdinalIgnoreCase) >= 0 ? ".html" : ".xml";
                Process.Start(new ProcessStartInfo(TempFile(box.Text, ext)) { UseShellExecute = true });
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, msgboxLORVATRO.dlg.Error);
            }
        }

        private static string TempFile(string text, string ext)
        {
            // A new GUID per call gives a separate file each time.
            string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() + ext);
            File.WriteAllText(file, text);
            return file;
        }

        private static void Numbers(RichTextBox box, Label label)
        {
            // The first visible line comes from the character at point (1,1), and count is how
            // many font heights fit, at least 1: first line index 9, height 300 and font height 15
            // give labels 10 to 29.
            int first = box.GetLineFromCharIndex(box.GetCharIndexFromPosition(new Point(1, 1)));
            int count = Math.Max(1, box.Height / Math.Max(1, box.Font.Height));
            StringBuilder text = new StringBuilder();
            for (int i = first + 1; i <= first + count; i++) text.Append(i).Append("\r\n");
            label.Text = text.ToString();
        }

        private static string CleanPath(string path)
        {
            // Doubled backslashes collapse to one and "/\" becomes "/", the same rule HTTP uses
            // for its file paths.
            return path.Replace("\\\\", "\\").Replace("/\\", "/");
        }
    }
}
