/*
 * Wraps a COM SVG viewer control so Windows Forms code can host it and reach its members as
 * ordinary .NET properties and methods. The AxHost base class creates the COM object from the
 * class id given to the constructor, then calls AttachInterfaces, which stores the object's
 * ISVGControl interface in one private field. Every property and method here follows the same
 * pattern: check that field, throw AxHost.InvalidActiveXStateException if it is still null,
 * otherwise forward the call unchanged. No member can be used before the control is created or
 * after a failed attach, and the wrapper adds no conversion or caching of its own.
 */
namespace AxSVGACTIVEXLib {
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    
    
    /// <summary>
    ///Clase de envoltura para el control SVGCtl
    ///
    ///Descripción: SVGCtl Class
    /// </summary>
    [DesignTimeVisibleAttribute(true)]
    [ClsidAttribute(@"{377b5106-3b4e-4a2d-8520-8767590cac86}")]
    public class AxSVGCtl : AxHost {
        
        /// <summary>
        /// Typed interface to the hosted COM object. It is null until AttachInterfaces succeeds,
        /// and every member below checks it before forwarding.
        /// </summary>
        private SVGACTIVEXLib.ISVGControl ocx;
        
        /// <summary>
        /// Passes the same class id as the ClsidAttribute above to AxHost, which creates the COM
        /// object later, when the control's ActiveX state is built, not during this constructor.
        /// The two ids must be kept identical.
        /// </summary>
        public AxSVGCtl() : 
                base("377b5106-3b4e-4a2d-8520-8767590cac86") {
        }
        
        /// <summary>
        /// Hidden keeps the Windows Forms designer from writing this property into generated code,
        /// so a value set here lives only on the running COM object. The same holds for every
        /// property in this class.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(20)]
        public virtual string SRC {
            get {
                // This guard is repeated in every accessor and method. Null means the COM object
                // was never attached, and the exception names the member and whether a get, set or
                // method call was attempted.
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SRC", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SRC;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SRC", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value goes straight to the control with no null or format check, so the COM
                // control decides what an empty or invalid source does.
                this.ocx.SRC = value;
            }
        }
        
        /// <summary>
        /// Dispatch id -525 is the standard OLE stock id for the ready-state property, unlike the
        /// small positive ids the control defines for its own members.
        /// </summary>
        [DispIdAttribute(-525)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int ReadyState {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ReadyState", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ReadyState;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(2)]
        public virtual string DefaultFontFamily {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultFontFamily", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultFontFamily;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultFontFamily", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultFontFamily = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(3)]
        public virtual float DefaultFontSize {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultFontSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultFontSize;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultFontSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultFontSize = value;
            }
        }
        
        /// <summary>
        /// Typed as int rather than bool, so the wrapper passes any integer through without
        /// limiting it to two values.
        /// </summary>
        [DispIdAttribute(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DefaultAntialias {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultAntialias", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefaultAntialias;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DefaultAntialias", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefaultAntialias = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(18)]
        public virtual string FULLSCREEN {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FULLSCREEN", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FULLSCREEN;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FULLSCREEN", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FULLSCREEN = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(19)]
        public virtual string USE_SVGZ {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("USE_SVGZ", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.USE_SVGZ;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("USE_SVGZ", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.USE_SVGZ = value;
            }
        }
        
        [DispIdAttribute(21)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string WMODE {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("WMODE", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.WMODE;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("WMODE", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.WMODE = value;
            }
        }
        
        [DispIdAttribute(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string INTERNALID {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("INTERNALID", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.INTERNALID;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("INTERNALID", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.INTERNALID = value;
            }
        }
        
        [DispIdAttribute(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual object window {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("window", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.window;
            }
        }
        
        /// <summary>
        /// Has no return value; any effect on later updates happens inside the COM control.
        /// </summary>
        public virtual void disableAutoUpdate() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("disableAutoUpdate", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.disableAutoUpdate();
        }
        
        /// <summary>
        /// Returns whatever string the control reports. The wrapper neither parses nor caches it,
        /// so each call goes to the COM object.
        /// </summary>
        public virtual string getSVGViewerVersion() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getSVGViewerVersion", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getSVGViewerVersion();
        }
        
        /// <summary>
        /// Returns the document as an untyped object, in the same way as the window property,
        /// leaving its interpretation to the caller.
        /// </summary>
        public virtual object getSVGDocument() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getSVGDocument", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getSVGDocument();
        }
        
        public virtual object getWindow() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getWindow", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getWindow();
        }
        
        /// <summary>
        /// Method form of the DefaultAntialias setter. It is a separate interface call, so both
        /// routes reach the control independently.
        /// </summary>
        public virtual void setDefaultAntialias(int newVal) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("setDefaultAntialias", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setDefaultAntialias(newVal);
        }
        
        public virtual int getDefaultAntialias() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getDefaultAntialias", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getDefaultAntialias();
        }
        
        public virtual void setDefaultFontSize(float newVal) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("setDefaultFontSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setDefaultFontSize(newVal);
        }
        
        public virtual float getDefaultFontSize() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getDefaultFontSize", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getDefaultFontSize();
        }
        
        public virtual void setDefaultFontFamily(string newVal) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("setDefaultFontFamily", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setDefaultFontFamily(newVal);
        }
        
        public virtual string getDefaultFontFamily() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getDefaultFontFamily", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getDefaultFontFamily();
        }
        
        /// <summary>
        /// Forwarded with no arguments; what is reloaded, and when, is decided by the control.
        /// </summary>
        public virtual void reload() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("reload", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.reload();
        }
        
        /// <summary>
        /// Method counterpart of the SRC setter, forwarded through its own interface member rather
        /// than through the property.
        /// </summary>
        public virtual void setSrc(string newVal) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("setSrc", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.setSrc(newVal);
        }
        
        public virtual string getSrc() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("getSrc", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.getSrc();
        }
        
        /// <summary>
        ///Called by base class when the wrapped OCX is instantiated.
        /// </summary>
        protected override void AttachInterfaces() {
            // The cast to ISVGControl runs inside a try, and any exception it throws is caught and
            // dropped. If the object lacks that interface, the field stays null, and every later
            // member call throws InvalidActiveXStateException instead of surfacing the cast error.
            try {
                this.ocx = ((SVGACTIVEXLib.ISVGControl)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
        
    }
}
