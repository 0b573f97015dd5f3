// Example: reads an SVG file back through the AxSVGCtl wrapper.
// There is no COM here, so the example does the ActiveX host's part: it puts the stand-in
// control where AxHost keeps the created control and calls AttachInterfaces.
using System;
using System.Reflection;
using System.Windows.Forms;
using System.Xml;
using AxSVGACTIVEXLib;

static class Program {
    static AxSVGCtl Attached() {
        var ctl = new AxSVGCtl();
        typeof(AxHost).GetField("instance", BindingFlags.NonPublic | BindingFlags.Instance)
            .SetValue(ctl, new SVGACTIVEXLib.SVGCtl());
        typeof(AxSVGCtl).GetMethod("AttachInterfaces", BindingFlags.NonPublic | BindingFlags.Instance)
            .Invoke(ctl, null);
        return ctl;
    }

    [STAThread]
    static int Main(string[] args) {
        if (args.Length != 1) {
            Console.Error.WriteLine("usage: AxSVGExample <file.svg>");
            return 2;
        }
        var svg = Attached();
        svg.SRC = args[0];
        Console.WriteLine("getSrc: " + svg.getSrc());
        Console.WriteLine("ReadyState: " + svg.ReadyState);
        var doc = (XmlDocument)svg.getSVGDocument();
        Console.WriteLine("root element: " + (doc == null ? "(no document)" : doc.DocumentElement.Name));
        Console.WriteLine("viewer version: " + svg.getSVGViewerVersion());
        svg.setDefaultFontFamily("Arial");
        svg.DefaultFontSize = 12.5f;
        svg.setDefaultAntialias(1);
        Console.WriteLine("font: " + svg.DefaultFontFamily + " " + svg.getDefaultFontSize() + ", antialias " + svg.DefaultAntialias);

        try {
            Console.WriteLine(new AxSVGCtl().getSrc());
        } catch (AxHost.InvalidActiveXStateException e) {
            Console.WriteLine("unattached: " + e.ToString());
        }
        return 0;
    }
}
