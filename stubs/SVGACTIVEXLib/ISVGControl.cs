// Stand-in for the interface that the ActiveX SVG viewer's type library gives: the members that
// AxSVGACTIVEXLib.AxSVGCtl calls, no more.
namespace SVGACTIVEXLib {
    public interface ISVGControl {
        string SRC { get; set; }
        int ReadyState { get; }
        string DefaultFontFamily { get; set; }
        float DefaultFontSize { get; set; }
        int DefaultAntialias { get; set; }
        string FULLSCREEN { get; set; }
        string USE_SVGZ { get; set; }
        string WMODE { get; set; }
        string INTERNALID { get; set; }
        object window { get; }
        void disableAutoUpdate();
        string getSVGViewerVersion();
        object getSVGDocument();
        object getWindow();
        void setDefaultAntialias(int newVal);
        int getDefaultAntialias();
        void setDefaultFontSize(float newVal);
        float getDefaultFontSize();
        void setDefaultFontFamily(string newVal);
        string getDefaultFontFamily();
        void reload();
        void setSrc(string newVal);
        string getSrc();
    }
}
