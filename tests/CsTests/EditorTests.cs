/*
 * Exercises the EPOrichtextBoxXML2 editor: file load and save, XML indenting, validation, an XSLT
 * result in rtx2, and its tab settings. Tests that need window handles place the control on a
 * shown Form.
 */
using System;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using LORVATRO.UI;
using Xunit;

public class EditorTests
{
    /// <summary>
    /// Each call makes a new random folder under the temp path, writes text only when it is not
    /// null, and returns the full file path.
    /// </summary>
    static string Temp(string name, string text)
    {
        string dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
        Directory.CreateDirectory(dir);
        string file = Path.Combine(dir, name);
        if (text != null) File.WriteAllText(file, text);
        return file;
    }

    [Fact]
    public void LoadEditSaveReadBack()
    {
        string file = Temp("a.xml", "<a>1</a>");
        var editor = new EPOrichtextBoxXML2();
        editor.LoadSTREAM1(file);
        Assert.Equal("<a>1</a>", editor.rtx.Text);
        editor.rtx.Text = "<a>2</a>";
        // Save1 should return the path written; reloading then shows that the edited text, not the
        // first, reached the disk.
        Assert.Equal(file, editor.Save1(file));
        editor.LoadSTREAM1(file);
        Assert.Equal("<a>2</a>", editor.rtx.Text);
    }

    [Fact]
    public void FormatXML1IndentsOneLineDocument()
    {
        var editor = new EPOrichtextBoxXML2();
        editor.rtx.Text = "<a><b x=\"1\">t</b></a>";
        editor.FormatXML1(true);
        // Carriage returns are stripped so the check ignores how the box stores line ends.
        Assert.Equal("<a>\n  <b x=\"1\">t</b>\n</a>", editor.rtx.Text.Replace("\r", ""));
    }

    [Fact]
    public void FormatWhileSelectionIsShownKeepsTheBoxDrawable()
    {
        Exception error = null;
        // UI-thread exceptions go to Application.ThreadException rather than to the test, so they
        // are recorded and asserted after the handler is removed.
        ThreadExceptionEventHandler record = (s, e) => error = e.Exception;
        Application.ThreadException += record;
        var editor = new EPOrichtextBoxXML2 { Dock = DockStyle.Fill };
        using (var form = new Form { Width = 250 })
        {
            form.Controls.Add(editor);
            form.Show();
            editor.rtx.Text = "<Note><A>Gruesse</A><B>Preis 5</B><C>x</C></Note>";
            editor.rtx.Focus();
            // Formatting runs with focus set and a selection inside the first tag; DoEvents lets
            // painting happen before and after it.
            editor.rtx.Select(1, 4);
            Application.DoEvents();
            editor.FormatXML1(true);
            Application.DoEvents();
        }
        Application.ThreadException -= record;
        Assert.Null(error);
        Assert.StartsWith("<Note>\n  <A>", editor.rtx.Text.Replace("\r", ""));
    }

    [Fact]
    public void ValidateXMLReportsBrokenDocument()
    {
        var editor = new EPOrichtextBoxXML2();
        using (var form = new Form())
        {
            form.Controls.Add(editor);
            form.Show();
            editor.rtx.Text = "<a>\n<b></a>";
            editor.ValidateXML();
        }
        Assert.StartsWith("The XML is not valid", editor.ValidationMessage);
        Assert.Contains("Line 2", editor.ValidationMessage);
    }

    [Fact]
    public void XsltPaneShowsTransformation()
    {
        string xsl = Temp("t.xsl", "<xsl:stylesheet version=\"1.0\" xmlns:xsl=\"http://www.w3.org/1999/XSL/Transform\">"
            + "<xsl:output method=\"text\"/><xsl:template match=\"/\">Hello <xsl:value-of select=\"a\"/></xsl:template></xsl:stylesheet>");
        var editor = new EPOrichtextBoxXML2();
        editor.rtx.Text = "<a>world</a>";
        // UseXSL with a stylesheet path makes the editor transform the box text into rtx2; its
        // text-output template yields plain Hello world.
        editor.XMLEPOTabSet(new SharedClassClasses.XMLEPOTab { FileNameXML = "", FileNameXSL = xsl, UseXSL = true, FileNameSend = "" });
        Assert.Equal("Hello world", editor.rtx2.Text);
    }

    [Fact]
    public void XMLEPOTabSetThenGetReturnsSameValues()
    {
        var editor = new EPOrichtextBoxXML2();
        editor.XMLEPOTabSet(new SharedClassClasses.XMLEPOTab { FileNameXML = "r.xml", FileNameXSL = "s.xsl", UseXSL = true, FileNameSend = "q.xml" });
        var tab = editor.XMLEPOTabGet;
        Assert.Equal(new object[] { "r.xml", "s.xsl", true, "q.xml" }, new object[] { tab.FileNameXML, tab.FileNameXSL, tab.UseXSL, tab.FileNameSend });
    }
}
