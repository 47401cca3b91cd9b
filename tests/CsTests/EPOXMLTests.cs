/*
 * Checks that ClearValueString empties element text and layout whitespace, keeps attributes, and
 * returns text that is not XML unchanged.
 */
using Xunit;

public class EPOXMLTests
{
    [Fact]
    public void ClearValueStringEmptiesValuesAndBlankSpaces()
    {
        string result = new EPOXML.EPOXML().ClearValueString("<r>\n  <a>1</a>\n  <b><c x=\"k\">two</c></b>\n</r>");
        Assert.Equal("<r><a></a><b><c x=\"k\"></c></b></r>", result);
        Assert.Equal("not xml", new EPOXML.EPOXML().ClearValueString("not xml"));
    }
}
