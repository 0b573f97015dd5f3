/*
 * Checks AxSVGCtl attached by hand to an SVGCtl, where SRC round-trips through getSrc and the SVG
 * is parsed, and unattached, where a call throws InvalidActiveXStateException naming the member.
 */
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;
using AxSVGACTIVEXLib;
using Xunit;

public class AxSVGCtlTests {
    [Fact]
    public void AttachedControlTakesTheSourceAndLoadsTheDocument() {
        var ctl = new AxSVGCtl();
        // The ActiveX host's part: the created control where AxHost keeps it, then AttachInterfaces.
        typeof(AxHost).GetField("instance", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(ctl, new SVGACTIVEXLib.SVGCtl());
        typeof(AxSVGCtl).GetMethod("AttachInterfaces", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(ctl, null);
        string svg = Path.GetTempFileName();
        File.WriteAllText(svg, "<svg xmlns=\"http://www.w3.org/2000/svg\"><rect width=\"5\" height=\"5\"/></svg>");

        // SVGCtl reloads when SRC is set, so the document already exists for the next assertion.
        ctl.SRC = svg;

        Assert.Equal(svg, ctl.getSrc());
        Assert.Equal("svg", ((XmlDocument)ctl.getSVGDocument()).DocumentElement.Name);
    }

    [Fact]
    public void UnattachedControlThrowsNamingTheMember() {
        var e = Assert.Throws<AxHost.InvalidActiveXStateException>(() => new AxSVGCtl().getSrc());
        // ToString carries the exception message, which is where the member name is looked for.
        Assert.Contains("getSrc", e.ToString());
    }
}
