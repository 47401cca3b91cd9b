/*
 * Checks LORVATRO controls and helpers: click forwarding, textbox property aliases, HTML escaping
 * round trips and the working directory.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using LORVATRO.UI;
using Xunit;

public class LORVATROUITests
{
    [Fact]
    public void ButtonClickRaisesMyClick()
    {
        var btn = new EPObutton();
        object sender = null;
        btn.myClick += (s, e) => sender = s;
        // OnClick is protected, so reflection calls it on the button's first child; myClick must
        // report the EPObutton itself as sender.
        typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(btn.Controls[0], new object[] { EventArgs.Empty });
        Assert.Same(btn, sender);
    }

    [Fact]
    public void TextboxCaptionValueTextAreOneValue()
    {
        var box = new EPOtextbox();
        int changes = 0;
        box.OnTextChangedLORVATRO += (s, e) => changes++;
        box.Caption = "a";
        Assert.Equal("a", box.Value);
        box.Value = "b";
        Assert.Equal("b", box.Text);
        Assert.Equal("b", box.Caption);
        // Two sets, two events: setting one alias raises the change event once.
        Assert.Equal(2, changes);
    }

    [Fact]
    public void ConvertToHTMLRoundTrips()
    {
        string text = "<a x=\"1\">Grüße € \U0001F600 &amp;</a>";
        string html = ClassSharedFunctions.ConvertToHTML_(text);
        // Characters beyond ASCII, including one outside the basic plane, become decimal
        // code-point references while the existing &amp; stays as is.
        Assert.Equal("<a x=\"1\">Gr&#252;&#223;e &#8364; &#128512; &amp;</a>", html);
        Assert.Equal(text, LORVATRO.O.SS.html.ConvertToHTML_back(html, true));
    }

    [Fact]
    public void WorkingDirectoryEndsWithSeparatorAndExists()
    {
        string wd = LORVATRO.Var.SharedVariables.WorkingDirectory;
        Assert.EndsWith(Path.DirectorySeparatorChar.ToString(), wd);
        Assert.True(Directory.Exists(wd));
    }
}
