// Plain stand-in for the ActiveX SVG viewer control, a renderer that is not rebuilt here. It draws
// nothing: it keeps each value it is given and loads the SVG named by SRC as an XML document.
namespace SVGACTIVEXLib {
    using System.Xml;

    public class SVGCtl : ISVGControl {
        private const int READYSTATE_UNINITIALIZED = 0;
        private const int READYSTATE_COMPLETE = 4;

        private string src;
        private XmlDocument document;


        public string SRC {
            get { return src; }
            set { src = value; reload(); }
        }

        public int ReadyState {
            get { return document == null ? READYSTATE_UNINITIALIZED : READYSTATE_COMPLETE; }
        }

        public string DefaultFontFamily { get; set; }
        public float DefaultFontSize { get; set; }
        public int DefaultAntialias { get; set; }
        public string FULLSCREEN { get; set; }
        public string USE_SVGZ { get; set; }
        public string WMODE { get; set; }
        public string INTERNALID { get; set; }

        /// <summary>Nothing is rendered, so there is no script window.</summary>
        public object window { get { return null; } }

        public object getWindow() { return window; }

        /// <summary>The stand-in never reloads on its own, so there is nothing to turn off.</summary>
        public void disableAutoUpdate() { }

        public string getSVGViewerVersion() {
            return typeof(SVGCtl).Assembly.GetName().Version.ToString();
        }

        public object getSVGDocument() { return document; }

        public void setDefaultAntialias(int newVal) { DefaultAntialias = newVal; }
        public int getDefaultAntialias() { return DefaultAntialias; }
        public void setDefaultFontSize(float newVal) { DefaultFontSize = newVal; }
        public float getDefaultFontSize() { return DefaultFontSize; }
        public void setDefaultFontFamily(string newVal) { DefaultFontFamily = newVal; }
        public string getDefaultFontFamily() { return DefaultFontFamily; }

        /// <summary>Loads the SVG at SRC again; a missing or unreadable file leaves no document.</summary>
        public void reload() {
            document = null;
            if (string.IsNullOrEmpty(src) || !System.IO.File.Exists(src)) {
                return;
            }
            var settings = new XmlReaderSettings { DtdProcessing = DtdProcessing.Ignore, XmlResolver = null };
            try {
                using (var reader = XmlReader.Create(src, settings)) {
                    var loaded = new XmlDocument();
                    loaded.Load(reader);
                    document = loaded;
                }
            } catch (XmlException) {
            }
        }

        public void setSrc(string newVal) { SRC = newVal; }
        public string getSrc() { return SRC; }
    }
}
