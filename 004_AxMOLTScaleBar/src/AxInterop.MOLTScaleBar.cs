/*
 * Wraps a COM scale-bar control so a Windows Forms host can use it. AxsbScaleBar forwards each
 * property and method to the COM interface held in ocx. AxsbScaleBarEventMulticaster receives the
 * control's outgoing events and re-raises them as .NET events on the wrapper. AttachInterfaces
 * fills ocx, CreateSink then connects the multicaster through a connection point, and DetachSink
 * disconnects it. While ocx is null, every property and method of the wrapper throws
 * InvalidActiveXStateException. Mouse event data travels in mutable argument objects, and their
 * fields are copied back into the control's by-ref parameters after the handlers run.
 */
namespace AxMOLTScaleBar {
	using System;
	using System.ComponentModel;
	using System.Drawing.Design;
	using System.Runtime.InteropServices;
	using System.Windows.Forms;
	using MOLTScaleBar;
	using VBRUN;
	using stdole;
	using System.Runtime.CompilerServices;
	using AxHost = ActiveXHost.AxHost;

    /// <summary>
    /// The class identifier here selects the COM class to host, and the constructor repeats it as a
    /// string, so the two must be changed together. DefaultEventAttribute makes Changed the event a
    /// designer wires by default. DesignTimeVisibleAttribute lets the control appear on the design
    /// surface.
    /// </summary>
    [AxHost.ClsidAttribute("{865526f9-fb60-11d3-ba92-0080c749096f}")]
    [DesignTimeVisibleAttribute(true)]
    [DefaultEventAttribute("Changed")]
    public class AxsbScaleBar : AxHost {
        /// <summary>
        /// COM interface set only in AttachInterfaces; it stays null until then, or for good if the
        /// cast there fails, and every member below tests it before forwarding a call.
        /// </summary>
        private MOLTScaleBar._sbScaleBar ocx;
        /// <summary>
        /// Sink object built in CreateSink; this field keeps a reference to it for the wrapper's
        /// lifetime, alongside the cookie that connects it.
        /// </summary>
        private AxsbScaleBarEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection created in CreateSink and disconnected in DetachSink; if CreateSink failed it
        /// is still null, so the Disconnect call throws and that exception is discarded.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the explicit event accessors below; each stays null while nobody
        /// is subscribed, which the Raise methods test before invoking.
        /// </summary>
        private __sbScaleBar_MouseUpEventHandler mouseUpEventHandler;
        private __sbScaleBar_MouseMoveEventHandler mouseMoveEventHandler;
        private __sbScaleBar_MouseDownEventHandler mouseDownEventHandler;
        private System.EventHandler dblClickHandler;
        private System.EventHandler clickEventHandler;
        private System.EventHandler changedHandler;

        /// <summary>
        /// Passes the same class identifier string as the ClsidAttribute above to the base
        /// constructor; no other state is set up here, because ocx and the sink are attached later
        /// through the overridden hooks.
        /// </summary>
        public AxsbScaleBar() : 
                base("865526f9-fb60-11d3-ba92-0080c749096f") {
        }
        
        /// <summary>
        /// Converts between System.Drawing.Font and the control's stdole font on every get and set
        /// through base-class helpers; nothing is cached, so each read goes back to the control.
        /// The Hidden serialization setting keeps designers from writing this property into
        /// generated code, which applies to every property in this class.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027094)]
        [ComAliasNameAttribute("stdole.StdFont")]
        public virtual System.Drawing.Font CtlFont {
            get {
                // Same guard as every member: it fails with the member name and access kind before
                // any call to a control that was never attached.
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlFont", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Font)(GetFontFromIFont(ocx.Font)));
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlFont", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Font = ((stdole.StdFont)(GetIFontFromFont(((System.Drawing.Font)(value)))));
            }
        }
        
        /// <summary>
        /// Picture travels as stdole.StdPicture on the COM side and as System.Drawing.Image here;
        /// each access converts through the base-class picture helpers, so a read returns a newly
        /// converted Image.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027093)]
        [ComAliasNameAttribute("stdole.StdPicture")]
        public virtual System.Drawing.Image Picture {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Image)(GetPictureFromIPicture(ocx.Picture)));
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Picture", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Picture = ((stdole.StdPicture)(GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Enum values pass straight through to the control; no range check happens here, so any
        /// value the enum type holds reaches the COM side unchanged.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027092)]
        public virtual MOLTScaleBar.sbScaleBarUnits ScaleBarUnits {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleBarUnits", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ScaleBarUnits;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleBarUnits", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ScaleBarUnits = value;
            }
        }
        
        /// <summary>
        /// Same pass-through pattern as ScaleBarUnits, using the screen-unit enum.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027091)]
        public virtual MOLTScaleBar.sbScreenUnits ScreenUnits {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScreenUnits", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ScreenUnits;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScreenUnits", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ScreenUnits = value;
            }
        }
        
        /// <summary>
        /// ComAliasName records that the COM side stores this color as an unsigned 32-bit OLE
        /// color. The getter converts that value to Color, and the setter converts the other way
        /// with GetOleColorFromColor.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027090)]
        [ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color BarColor1 {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarColor1", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(ocx.BarColor1);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarColor1", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BarColor1 = GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Second bar color, converted in both directions just like BarColor1.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027089)]
        [ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color BarColor2 {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarColor2", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(ocx.BarColor2);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarColor2", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BarColor2 = GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Width is a 16-bit short that passes straight through, so values outside that range
        /// cannot reach this property, and no further limit is applied here.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027088)]
        public virtual short BarWidth {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BarWidth;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BarWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BarWidth = value;
            }
        }
        
        /// <summary>
        /// Map unit enum passed directly to and from the control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027087)]
        public virtual MOLTScaleBar.sbMapUnits MapUnits {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MapUnits", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MapUnits;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MapUnits", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MapUnits = value;
            }
        }
        
        /// <summary>
        /// Enum choice for the scale text, forwarded unchanged.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027086)]
        public virtual MOLTScaleBar.sbScaleText ScaleText {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ScaleText;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScaleText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ScaleText = value;
            }
        }
        
        /// <summary>
        /// Text color crosses the same OLE color conversion as the bar colors.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027085)]
        [ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color TextColor {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TextColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(ocx.TextColor);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("TextColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TextColor = GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Reads and writes the control's BackColor after OLE color conversion.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027084)]
        [ComAliasNameAttribute("System.UInt32")]
        public virtual System.Drawing.Color CtlBackColor {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(ocx.BackColor);
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlBackColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BackColor = GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// BrowsableAttribute(false) hides this extent from property grids, so it can only be set
        /// in code. The sbExtent object is handed over as a COM reference in both directions
        /// without conversion.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027083)]
        public virtual MOLTScaleBar.sbExtent MapExtent {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MapExtent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MapExtent;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MapExtent", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MapExtent = value;
            }
        }
        
        /// <summary>
        /// Page extent, hidden from property grids and forwarded like MapExtent.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027082)]
        public virtual MOLTScaleBar.sbExtent PageExtent {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PageExtent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.PageExtent;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PageExtent", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.PageExtent = value;
            }
        }
        
        /// <summary>
        /// Exposes only a getter, so callers can read the scale value the control reports but
        /// cannot assign it through the wrapper.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027081)]
        public virtual double RFScale {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("RFScale", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.RFScale;
            }
        }
        
        /// <summary>
        /// Read-only window handle value from the control, typed as a 32-bit int and hidden from
        /// property grids.
        /// </summary>
        [BrowsableAttribute(false)]
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027080)]
        [ComAliasNameAttribute("System.Int32")]
        public virtual int hWnd {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.hWnd;
            }
        }
        
        /// <summary>
        /// Read-only device-context value reported by the control as an int; the wrapper neither
        /// creates nor releases it.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027079)]
        public virtual int hDC {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("hDC", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.hDC;
            }
        }
        
        /// <summary>
        /// Only a getter is exposed, so Appearance can be read but not changed through this
        /// wrapper.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027078)]
        public virtual short Appearance {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.Appearance;
            }
        }
        
        /// <summary>
        /// Border style constant forwarded in both directions with no validation.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027077)]
        public virtual VBRUN.BorderStyleConstants BorderStyle {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.BorderStyle;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.BorderStyle = value;
            }
        }
        
        /// <summary>
        /// Cursor image crossing the same Image and StdPicture conversion used by Picture.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027076)]
        [ComAliasNameAttribute("stdole.StdPicture")]
        public virtual System.Drawing.Image MouseIcon {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Image)(GetPictureFromIPicture(ocx.MouseIcon)));
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MouseIcon", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MouseIcon = ((stdole.StdPicture)(GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Mouse pointer constant forwarded unchanged to and from the control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027075)]
        public virtual VBRUN.MousePointerConstants MousePointer {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MousePointer;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MousePointer = value;
            }
        }
        
        /// <summary>
        /// Tooltip string passed straight through; whatever the caller assigns, including null, is
        /// handed to the control as is.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027074)]
        public virtual string ToolTipText {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ToolTipText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.ToolTipText;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ToolTipText", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ToolTipText = value;
            }
        }

        /// <summary>
        /// Single-precision spacing value forwarded with no range check in the wrapper.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027073)]
        public virtual float MinTicSpace {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MinTicSpace", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.MinTicSpace;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MinTicSpace", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.MinTicSpace = value;
            }
        }
        
        /// <summary>
        /// Boolean flag passed directly to the control.
        /// </summary>
        [DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)]
        [DispIdAttribute(1745027072)]
        public virtual bool AdjustForLatitude {
            get {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AdjustForLatitude", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.AdjustForLatitude;
            }
            set {
                if ((ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AdjustForLatitude", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.AdjustForLatitude = value;
            }
        }
        
        /// <summary>
        /// The explicit add and remove accessors are marked Synchronized, so they lock on the
        /// instance and concurrent subscribe or unsubscribe calls cannot overwrite each other's
        /// delegate list. Delegate.Combine on a null field simply returns the new handler.
        /// </summary>
        public event __sbScaleBar_MouseUpEventHandler MouseUpEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseUpEventHandler = ((__sbScaleBar_MouseUpEventHandler)(System.Delegate.Combine(this.mouseUpEventHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                // Delegate.Remove drops the last matching occurrence; when the final handler goes,
                // the field returns to null and raising becomes a no-op.
                this.mouseUpEventHandler = ((__sbScaleBar_MouseUpEventHandler)(System.Delegate.Remove(this.mouseUpEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Mouse-move subscribers, stored and synchronized like MouseUpEvent.
        /// </summary>
        public event __sbScaleBar_MouseMoveEventHandler MouseMoveEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseMoveEventHandler = ((__sbScaleBar_MouseMoveEventHandler)(System.Delegate.Combine(this.mouseMoveEventHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.mouseMoveEventHandler = ((__sbScaleBar_MouseMoveEventHandler)(System.Delegate.Remove(this.mouseMoveEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Mouse-down subscribers, stored and synchronized like MouseUpEvent.
        /// </summary>
        public event __sbScaleBar_MouseDownEventHandler MouseDownEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.mouseDownEventHandler = ((__sbScaleBar_MouseDownEventHandler)(System.Delegate.Combine(this.mouseDownEventHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.mouseDownEventHandler = ((__sbScaleBar_MouseDownEventHandler)(System.Delegate.Remove(this.mouseDownEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Double-click subscribers, combined into dblClickHandler under the instance lock.
        /// </summary>
        public event System.EventHandler DblClick {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.dblClickHandler = ((System.EventHandler)(System.Delegate.Combine(this.dblClickHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.dblClickHandler = ((System.EventHandler)(System.Delegate.Remove(this.dblClickHandler, value)));
            }
        }
        
        /// <summary>
        /// Click subscribers, stored in clickEventHandler under the instance lock.
        /// </summary>
        public event System.EventHandler ClickEvent {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.clickEventHandler = ((System.EventHandler)(System.Delegate.Combine(this.clickEventHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.clickEventHandler = ((System.EventHandler)(System.Delegate.Remove(this.clickEventHandler, value)));
            }
        }
        
        /// <summary>
        /// Changed subscribers; this is also the designer's default event.
        /// </summary>
        public event System.EventHandler Changed {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add {
                this.changedHandler = ((System.EventHandler)(System.Delegate.Combine(this.changedHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove {
                this.changedHandler = ((System.EventHandler)(System.Delegate.Remove(this.changedHandler, value)));
            }
        }
        
        /// <summary>
        /// Short form of PaintPicture that lets the seven trailing optional parameters take their
        /// COM defaults. It calls the interface method through reflection rather than directly, so
        /// those arguments can be supplied as Missing.Value. Reflection wraps any exception from
        /// the control in TargetInvocationException.
        /// </summary>
        public virtual void PaintPicture(ref stdole.StdPicture picture, ref float x1, ref float y1) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PaintPicture", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // Ten slots match the full signature. The first three carry the caller's values, and
            // Missing.Value in the other seven marks them as omitted for the COM call.
            object[] paramsArray = new object[] {
                    picture,
                    x1,
                    y1,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value,
                    System.Reflection.Missing.Value};
            // Looks up the method on the interface type by name and invokes it on ocx with the
            // prepared argument array.
            System.Type typeMOLTScaleBar__sbScaleBar = typeof(MOLTScaleBar._sbScaleBar);
            System.Reflection.MethodInfo MethodMOLTScaleBar__sbScaleBar_PaintPicture = typeMOLTScaleBar__sbScaleBar.GetMethod("PaintPicture");
            MethodMOLTScaleBar__sbScaleBar_PaintPicture.Invoke(ocx, paramsArray);
            // MethodInfo.Invoke writes by-ref results back into paramsArray, so the first three
            // slots are read back into the caller's ref arguments. A float slot that was not
            // changed simply returns the value that went in.
            picture = ((stdole.StdPicture)(paramsArray[0]));
            x1 = ((float)(paramsArray[1]));
            y1 = ((float)(paramsArray[2]));
        }
        
        /// <summary>
        /// Full form that calls the interface directly with every argument passed by reference, so
        /// whatever the control writes back appears in the caller's variables.
        /// </summary>
        public virtual void PaintPicture(ref stdole.StdPicture picture, ref float x1, ref float y1, ref object width1, ref object height1, ref object x2, ref object y2, ref object width2, ref object height2, ref object opcode) {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("PaintPicture", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.PaintPicture(ref picture, ref x1, ref y1, ref width1, ref height1, ref x2, ref y2, ref width2, ref height2, ref opcode);
        }
        
        /// <summary>
        /// Forwards to the control's own Refresh method and does nothing else on the wrapper side.
        /// </summary>
        public virtual void CtlRefresh() {
            if ((ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Refresh();
        }

        /// <summary>
        /// Builds the multicaster around this wrapper and connects it to the control's __sbScaleBar
        /// outgoing interface using ocx, so AttachInterfaces must already have run. Any exception
        /// is discarded, which leaves cookie null and means no control events are raised.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxsbScaleBarEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MOLTScaleBar.__sbScaleBar));
            }
            catch (System.Exception ) {
            }

        }
        
        /// <summary>
        /// Disconnects the connection made in CreateSink; a missing cookie or a failed disconnect
        /// throws inside the try, and that exception is ignored.
        /// </summary>
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception ) {
            }

        }
        
        /// <summary>
        /// Casts the hosted object to _sbScaleBar and stores it in ocx; if the cast throws, ocx
        /// stays null and every property or method then reports InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((MOLTScaleBar._sbScaleBar)(this.GetOcx()));
            }
            catch (System.Exception ) {
            }

        }

        /// <summary>
        /// Called by the multicaster. All subscribed handlers run in subscription order with the
        /// same e, so a field one handler changes is seen by later handlers and finally by the
        /// multicaster.
        /// </summary>
        internal void RaiseOnMouseUpEvent(object sender, __sbScaleBar_MouseUpEvent e) {
            if ((this.mouseUpEventHandler != null)) {
                this.mouseUpEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Mouse-move counterpart; a null handler field means no subscribers, and the event is then
        /// dropped.
        /// </summary>
        internal void RaiseOnMouseMoveEvent(object sender, __sbScaleBar_MouseMoveEvent e) {
            if ((this.mouseMoveEventHandler != null)) {
                this.mouseMoveEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Mouse-down counterpart, invoked with the shared mutable argument object.
        /// </summary>
        internal void RaiseOnMouseDownEvent(object sender, __sbScaleBar_MouseDownEvent e) {
            if ((this.mouseDownEventHandler != null)) {
                this.mouseDownEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Raises DblClick with the EventArgs built by the multicaster.
        /// </summary>
        internal void RaiseOnDblClick(object sender, System.EventArgs e) {
            if ((this.dblClickHandler != null)) {
                this.dblClickHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Raises ClickEvent; when no handler is subscribed, nothing happens.
        /// </summary>
        internal void RaiseOnClickEvent(object sender, System.EventArgs e) {
            if ((this.clickEventHandler != null)) {
                this.clickEventHandler(sender, e);
            }
        }
        
        /// <summary>
        /// Raises Changed to any subscribers with the sender the multicaster passes, which is the
        /// wrapper.
        /// </summary>
        internal void RaiseOnChanged(object sender, System.EventArgs e) {
            if ((this.changedHandler != null)) {
                this.changedHandler(sender, e);
            }
        }
    }

    /// <summary>
    /// Carries mouse-up data as public mutable fields. The multicaster copies them back into the
    /// control's ref parameters once handlers return, so editing a field changes what the control
    /// receives.
    /// </summary>
    public class __sbScaleBar_MouseUpEvent {
        public short button;
        public short shift;
        public float x;
        public float y;
        
        /// <summary>
        /// Copies the four values the control passed; button and shift are 16-bit codes kept as
        /// received, with no interpretation.
        /// </summary>
        public __sbScaleBar_MouseUpEvent(short button, short shift, float x, float y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    // Delegate declaration for the event handler function
    public delegate void __sbScaleBar_MouseUpEventHandler(object sender, __sbScaleBar_MouseUpEvent e);
    
    /// <summary>
    /// Mouse-move data, with the same mutable fields that are copied back to the control.
    /// </summary>
    public class __sbScaleBar_MouseMoveEvent {
        public short button;
        public short shift;
        public float x;
        public float y;
        
        /// <summary>
        /// Stores the raw values exactly as received from the control.
        /// </summary>
        public __sbScaleBar_MouseMoveEvent(short button, short shift, float x, float y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    
    // Delegate declaration for the event handler function
    public delegate void __sbScaleBar_MouseMoveEventHandler(object sender, __sbScaleBar_MouseMoveEvent e);
    
    /// <summary>
    /// Mouse-down data, with the same write-back behaviour as the mouse-up and mouse-move classes.
    /// </summary>
    public class __sbScaleBar_MouseDownEvent {
        public short button;
        public short shift;
        public float x;
        public float y;
        
        /// <summary>
        /// Stores the raw values exactly as received from the control.
        /// </summary>
        public __sbScaleBar_MouseDownEvent(short button, short shift, float x, float y) {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    // Delegate declaration for the event handler function
    public delegate void __sbScaleBar_MouseDownEventHandler(object sender, __sbScaleBar_MouseDownEvent e);

    /// <summary>
    /// Implements the control's outgoing event interface. Each callback wraps its arguments, raises
    /// the matching .NET event through the parent wrapper, and, for mouse callbacks, writes handler
    /// edits back through the ref parameters.
    /// </summary>
    public class AxsbScaleBarEventMulticaster : MOLTScaleBar.__sbScaleBar {
        
        /// <summary>
        /// Wrapper that receives every re-raised event; it is also passed as sender, so handlers
        /// see the AxsbScaleBar rather than this sink.
        /// </summary>
        private AxsbScaleBar parent;
        
        public AxsbScaleBarEventMulticaster(AxsbScaleBar parent) {
            this.parent = parent;
        }
        
        /// <summary>
        /// For example, if the control reports x = 12.5 and a handler sets e.x = 0, the control
        /// sees x as 0 when MouseUp returns; with no handlers, all four values go back unchanged.
        /// </summary>
        public virtual void MouseUp(ref short button, ref short shift, ref float x, ref float y) {
            __sbScaleBar_MouseUpEvent e = new __sbScaleBar_MouseUpEvent(button, shift, x, y);
            this.parent.RaiseOnMouseUpEvent(parent, e);
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        
        /// <summary>
        /// Same round trip as MouseUp, with the arguments wrapped in a MouseMove object.
        /// </summary>
        public virtual void MouseMove(ref short button, ref short shift, ref float x, ref float y) {
            __sbScaleBar_MouseMoveEvent e = new __sbScaleBar_MouseMoveEvent(button, shift, x, y);
            this.parent.RaiseOnMouseMoveEvent(parent, e);
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        
        /// <summary>
        /// Same round trip as MouseUp for button presses; any handler edits flow back to the
        /// control.
        /// </summary>
        public virtual void MouseDown(ref short button, ref short shift, ref float x, ref float y) {
            __sbScaleBar_MouseDownEvent e = new __sbScaleBar_MouseDownEvent(button, shift, x, y);
            this.parent.RaiseOnMouseDownEvent(parent, e);
            button = e.button;
            shift = e.shift;
            x = e.x;
            y = e.y;
        }
        
        /// <summary>
        /// No data comes with a double-click, so a fresh empty EventArgs is raised with the wrapper
        /// as sender.
        /// </summary>
        public virtual void DblClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnDblClick(parent, e);
        }
        
        /// <summary>
        /// Click arrives from the control and is raised on the wrapper as ClickEvent.
        /// </summary>
        public virtual void Click() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnClickEvent(parent, e);
        }
        
        /// <summary>
        /// Forwards the control's change notification as the wrapper's Changed event.
        /// </summary>
        public virtual void Changed() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnChanged(parent, e);
        }
    }
}
