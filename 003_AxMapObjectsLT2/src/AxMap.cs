/*
 * Wraps a COM map control for Windows Forms by deriving from the ActiveXHost AxHost base, which is
 * constructed with the control's CLSID. AttachInterfaces casts the hosted object to
 * MapObjectsLT2._DMap and stores it in ocx, the one piece of state that each wrapper property and
 * method depends on. Each of them throws InvalidActiveXStateException while ocx is null, except
 * BackColor and Enabled, which fall back to the base values. CreateSink connects an
 * AxMapEventMulticaster built around this instance to the _DMapEvents connection point, DetachSink
 * releases that connection, and the internal RaiseOn methods invoke the delegates that callers add
 * through the public events. Three methods whose COM counterparts take an optional last argument
 * pass Missing.Value to them through reflection.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.ComponentModel;
using System.Drawing.Design;
using System.Windows.Forms;
using AxHost = ActiveXHost.AxHost;

namespace AxMapObjectsLT2
{
	/// <summary>
	/// The CLSID in ClsidAttribute and the string passed to the base constructor name the same
	/// class and must be kept identical. DefaultProperty names _Layers, which carries DispId 0, the
	/// COM default member.
	/// </summary>
	[DefaultEvent("DrawingCanceled")]
	[DefaultProperty("_Layers")]
	[DesignTimeVisible(true)]
	[AxHost.ClsidAttribute("{230f6f39-5b15-11d3-9f65-00c04f796aad}")]
	public class AxMap : AxHost
    {
        /// <summary>
        /// The typed COM interface of the hosted control, assigned only in AttachInterfaces. It
        /// stays null before that call or when the cast there fails, and each wrapper member below
        /// tests it before use.
        /// </summary>
        private MapObjectsLT2._DMap ocx;
        /// <summary>
        /// Event sink created in CreateSink with a reference back to this wrapper, held for the
        /// life of the connection made there.
        /// </summary>
        private AxMapEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle of the connection made in CreateSink and released in DetachSink. It is null if
        /// CreateSink never ran or threw before the assignment.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the public events below, one per event. Each stays null while its
        /// event has no handlers, and that null is what the RaiseOn methods test.
        /// </summary>
        private _DMapEvents_DrawErrorEventHandler DrawErrorEvent;
        private _DMapEvents_DragFilesEventHandler DragFilesEvent;
        private _DMapEvents_DropFilesEventHandler DropFilesEvent;
        private EventHandler DblClickEvent;
        private EventHandler ClickEventEvent;
        private _DMapEvents_AfterLayerDrawEventHandler AfterLayerDrawEvent;
        private _DMapEvents_BeforeLayerDrawEventHandler BeforeLayerDrawEvent;
        private EventHandler DrawingCanceledEvent;
        private _DMapEvents_KeyPressEventHandler KeyPressEventEvent;
        private _DMapEvents_KeyDownEventHandler KeyDownEventEvent;
        private _DMapEvents_MouseMoveEventHandler MouseMoveEventEvent;
        private _DMapEvents_MouseUpEventHandler MouseUpEventEvent;
        private _DMapEvents_MouseDownEventHandler MouseDownEventEvent;

		/// <summary>
		/// The base receives the CLSID without braces, matching the ClsidAttribute on the class.
		/// </summary>
		public AxMap() : base("230f6f39-5b15-11d3-9f65-00c04f796aad")
		{
			// Routes the host's about-box request to AboutBox, which throws
			// InvalidActiveXStateException if ocx has not been attached yet.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			[DispId(4)]
			[Browsable(false)]
			public virtual MapObjectsLT2.Layers Layers
		{
			// Like each plain property here, the getter and setter only forward to ocx after
			// confirming it exists. The exception is built from the member name and the access
			// kind, so a read before AttachInterfaces reports Layers with PropertyGet.
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Layers", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Layers;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Layers", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Layers = (MapObjectsLT2.Layers)value;
			}
		}

		[Browsable(false)]
			[DispId(5)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual MapObjectsLT2.Rectangle Extent
		{
			// Extent and FullExtent are separate COM properties with DispIds 5 and 6. This wrapper
			// keeps no relation between them.
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Extent", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Extent;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Extent", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Extent = (MapObjectsLT2.Rectangle)value;
			}
		}

		[DispId(6)]
			[Browsable(false)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual MapObjectsLT2.Rectangle FullExtent
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FullExtent", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FullExtent;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FullExtent", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FullExtent = (MapObjectsLT2.Rectangle)value;
			}
		}

		/// <summary>
		/// The negative DispIds here (-501 BackColor, -504 BorderStyle, -514 Enabled, -515 hWnd,
		/// -520 Appearance) are the OLE stock property identifiers. ComAliasName records that the
		/// COM side holds the color as a 32-bit OLE color.
		/// </summary>
		[DispId(-501)]
			[ComAliasName("System.UInt32")]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			[Browsable(true)]
			public override System.Drawing.Color BackColor
		{
			get
			{
				// Reads from the control only when ocx exists and the base reports its property
				// state valid. Otherwise it returns the value held by the base instead of throwing
				// like the other properties.
				if(ocx != null && PropsValid())
				{
					// The COM value is an OLE color and is converted to a System.Drawing.Color by
					// the base helper.
					return GetColorFromOleColor(ocx.BackColor);
				}
				else
				{
					return base.BackColor;
				}
			}
			set
			{
				// The base copy is updated first and unconditionally. A color set before the
				// control is attached is therefore still what the getter returns through its
				// fallback branch.
				base.BackColor = value;
				if(ocx != null)
				{
					// Converted back to the OLE color form before being written to the COM
					// property.
					ocx.BackColor = GetOleColorFromColor(value);
				}
			}
		}

		[DispId(-504)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual short BorderStyle
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.BorderStyle;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("BorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// The cast to Int16 is an identity conversion on a short. The COM property takes a
				// 16-bit value, so callers are limited to -32768 through 32767.
				ocx.BorderStyle = (System.Int16)value;
			}
		}

		[DispId(2)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual bool ScrollBars
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScrollBars", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.ScrollBars;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("ScrollBars", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.ScrollBars = value;
			}
		}

		/// <summary>
		/// SecretIdentity is forwarded unchanged as an int in both directions, with the same null
		/// check as the other properties.
		/// </summary>
		[DispId(7)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual int SecretIdentity
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SecretIdentity", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.SecretIdentity;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("SecretIdentity", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.SecretIdentity = value;
			}
		}

		[DispId(8)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual MapObjectsLT2.CancelActionConstants CancelAction
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("CancelAction", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.CancelAction;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("CancelAction", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.CancelAction = (MapObjectsLT2.CancelActionConstants)value;
			}
		}

		/// <summary>
		/// DispId 0 makes this the COM default member and the property named by DefaultProperty on
		/// the class. It exposes a Layers value, as the Layers property with DispId 4 does.
		/// </summary>
		[DispId(0)]
			[Browsable(false)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual MapObjectsLT2.Layers _Layers
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("_Layers", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx._Layers;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("_Layers", AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Unlike the Layers setter, no cast is written here. Both setters take the same
				// declared type, so they behave alike at the C# level.
				ocx._Layers = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			[DispId(9)]
			public virtual int RefreshCount
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RefreshCount", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.RefreshCount;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("RefreshCount", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.RefreshCount = value;
			}
		}

		[DispId(-514)]
			[Browsable(true)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public override bool Enabled
		{
			get
			{
				// Same pattern as BackColor: the control's value is returned only when ocx exists
				// and PropsValid holds. Otherwise the base value is returned instead of throwing.
				if(ocx != null && PropsValid())
				{
					return ocx.Enabled;
				}
				else
				{
					return base.Enabled;
				}
			}
			set
			{
				// Set on the base first so the fallback getter reflects the value while ocx is
				// null. The COM property is written only once ocx exists.
				base.Enabled = value;
				if(ocx != null)
				{
					ocx.Enabled = value;
				}
			}
		}

		[DispId(-515)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			[ComAliasName("System.Int32")]
			[Browsable(false)]
			public virtual int hWnd
		{
			// The handle comes from the COM control as a 32-bit int, as the ComAliasName states,
			// not as an IntPtr.
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.hWnd;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("hWnd", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.hWnd = (System.Int32)value;
			}
		}

		[DispId(-520)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual MapObjectsLT2.AppearanceConstants Appearance
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.Appearance;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("Appearance", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.Appearance = (MapObjectsLT2.AppearanceConstants)value;
			}
		}

		/// <summary>
		/// A double passed straight through in both directions. No range check is made in this
		/// wrapper.
		/// </summary>
		[DispId(1)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual double MinWidth
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MinWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MinWidth;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MinWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MinWidth = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			[DispId(10)]
			public virtual MapObjectsLT2.MousePointerConstants MousePointer
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.MousePointer;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("MousePointer", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.MousePointer = (MapObjectsLT2.MousePointerConstants)value;
			}
		}

		[DispId(3)]
			[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
			public virtual bool FullRedrawOnPan
		{
			get
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FullRedrawOnPan", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return ocx.FullRedrawOnPan;
			}
			set
			{
				if(ocx == null)
				{
					throw new AxHost.InvalidActiveXStateException("FullRedrawOnPan", AxHost.ActiveXInvokeKind.PropertySet);
				}
				ocx.FullRedrawOnPan = value;
			}
		}

		/// <summary>
		/// Each public event keeps handlers in its own backing field through Delegate.Combine and
		/// Delegate.Remove. Synchronized makes each accessor lock this instance, so concurrent add
		/// and remove calls on one wrapper do not lose handlers. Adding the same handler twice
		/// makes it run twice, and Remove drops the last matching occurrence and does nothing if
		/// none matches.
		/// </summary>
		public event _DMapEvents_DrawErrorEventHandler DrawError
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				// Combine with a null field returns the new handler itself, so the first
				// subscription needs no special case.
				DrawErrorEvent = (_DMapEvents_DrawErrorEventHandler)System.Delegate.Combine(DrawErrorEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				// Removing the last handler sets the field back to null, and the RaiseOn method
				// then skips the call.
				DrawErrorEvent = (_DMapEvents_DrawErrorEventHandler)System.Delegate.Remove(DrawErrorEvent, value);
			}
		}

		public event _DMapEvents_DragFilesEventHandler DragFiles
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				DragFilesEvent = (_DMapEvents_DragFilesEventHandler)System.Delegate.Combine(DragFilesEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				DragFilesEvent = (_DMapEvents_DragFilesEventHandler)System.Delegate.Remove(DragFilesEvent, value);
			}
		}

		public event _DMapEvents_DropFilesEventHandler DropFiles
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				DropFilesEvent = (_DMapEvents_DropFilesEventHandler)System.Delegate.Combine(DropFilesEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				DropFilesEvent = (_DMapEvents_DropFilesEventHandler)System.Delegate.Remove(DropFilesEvent, value);
			}
		}

		/// <summary>
		/// EventHandler events carry no COM-specific arguments. They are raised with whatever
		/// EventArgs the caller of the matching RaiseOn method supplies.
		/// </summary>
		public event EventHandler DblClick
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				DblClickEvent = (EventHandler)System.Delegate.Combine(DblClickEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				DblClickEvent = (EventHandler)System.Delegate.Remove(DblClickEvent, value);
			}
		}

		/// <summary>
		/// Named ClickEvent rather than Click. It has its own field and is raised only through
		/// RaiseOnClickEvent, apart from any Click event the base may have.
		/// </summary>
		public event EventHandler ClickEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				ClickEventEvent = (EventHandler)System.Delegate.Combine(ClickEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				ClickEventEvent = (EventHandler)System.Delegate.Remove(ClickEventEvent, value);
			}
		}

		public event _DMapEvents_AfterLayerDrawEventHandler AfterLayerDraw
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				AfterLayerDrawEvent = (_DMapEvents_AfterLayerDrawEventHandler)System.Delegate.Combine(AfterLayerDrawEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				AfterLayerDrawEvent = (_DMapEvents_AfterLayerDrawEventHandler)System.Delegate.Remove(AfterLayerDrawEvent, value);
			}
		}

		public event _DMapEvents_BeforeLayerDrawEventHandler BeforeLayerDraw
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				BeforeLayerDrawEvent = (_DMapEvents_BeforeLayerDrawEventHandler)System.Delegate.Combine(BeforeLayerDrawEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				BeforeLayerDrawEvent = (_DMapEvents_BeforeLayerDrawEventHandler)System.Delegate.Remove(BeforeLayerDrawEvent, value);
			}
		}

		public event EventHandler DrawingCanceled
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				DrawingCanceledEvent = (EventHandler)System.Delegate.Combine(DrawingCanceledEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				DrawingCanceledEvent = (EventHandler)System.Delegate.Remove(DrawingCanceledEvent, value);
			}
		}

		/// <summary>
		/// Key and mouse events use the _DMapEvents argument types rather than the Windows Forms
		/// key and mouse event arguments. Each is raised only through its matching RaiseOn method.
		/// </summary>
		public event _DMapEvents_KeyPressEventHandler KeyPressEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				KeyPressEventEvent = (_DMapEvents_KeyPressEventHandler)System.Delegate.Combine(KeyPressEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				KeyPressEventEvent = (_DMapEvents_KeyPressEventHandler)System.Delegate.Remove(KeyPressEventEvent, value);
			}
		}

		public event _DMapEvents_KeyDownEventHandler KeyDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				KeyDownEventEvent = (_DMapEvents_KeyDownEventHandler)System.Delegate.Combine(KeyDownEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				KeyDownEventEvent = (_DMapEvents_KeyDownEventHandler)System.Delegate.Remove(KeyDownEventEvent, value);
			}
		}

		public event _DMapEvents_MouseMoveEventHandler MouseMoveEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseMoveEventEvent = (_DMapEvents_MouseMoveEventHandler)System.Delegate.Combine(MouseMoveEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseMoveEventEvent = (_DMapEvents_MouseMoveEventHandler)System.Delegate.Remove(MouseMoveEventEvent, value);
			}
		}

		public event _DMapEvents_MouseUpEventHandler MouseUpEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseUpEventEvent = (_DMapEvents_MouseUpEventHandler)System.Delegate.Combine(MouseUpEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseUpEventEvent = (_DMapEvents_MouseUpEventHandler)System.Delegate.Remove(MouseUpEventEvent, value);
			}
		}

		public event _DMapEvents_MouseDownEventHandler MouseDownEvent
		{
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				MouseDownEventEvent = (_DMapEvents_MouseDownEventHandler)System.Delegate.Combine(MouseDownEventEvent, value);
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				MouseDownEventEvent = (_DMapEvents_MouseDownEventHandler)System.Delegate.Remove(MouseDownEventEvent, value);
			}
		}

		/// <summary>
		/// Also reached through the delegate registered in the constructor, so an about-box request
		/// made before attachment fails with InvalidActiveXStateException.
		/// </summary>
		public virtual void AboutBox()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.AboutBox();
		}

		/// <summary>
		/// Each Wrapper method returns what the COM method of the same name on ocx returns, typed
		/// as the MapObjectsLT2 interface in its signature. The wrapper adds only the ocx null
		/// check and never inspects the result.
		/// </summary>
		public virtual MapObjectsLT2.LabelPlacer Wrapper45()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper45", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper45();
		}

		public virtual MapObjectsLT2.GroupRenderer Wrapper43()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper43", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper43();
		}

		public virtual MapObjectsLT2.Parts Wrapper31()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper31", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper31();
		}

		public virtual MapObjectsLT2.TableDesc Wrapper28()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper28", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper28();
		}

		public virtual MapObjectsLT2.TextSymbol Wrapper27()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper27", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper27();
		}

		public virtual MapObjectsLT2.ImageLayer Wrapper25()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper25", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper25();
		}

		public virtual MapObjectsLT2.Ellipse Wrapper24()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper24", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper24();
		}

		public virtual MapObjectsLT2.LabelRenderer Wrapper21()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper21", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper21();
		}

		public virtual MapObjectsLT2.DotDensityRenderer Wrapper20()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper20", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper20();
		}

		public virtual MapObjectsLT2.ClassBreaksRenderer Wrapper19()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper19", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper19();
		}

		public virtual MapObjectsLT2.Statistics Wrapper18()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper18", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper18();
		}

		public virtual MapObjectsLT2.Strings Wrapper17()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper17", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper17();
		}

		public virtual MapObjectsLT2.ValueMapRenderer Wrapper16()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper16", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper16();
		}

		public virtual MapObjectsLT2.Symbol Wrapper15()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper15", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper15();
		}

		public virtual MapObjectsLT2.Points Wrapper14()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper14", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper14();
		}

		public virtual MapObjectsLT2.Line Wrapper13()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper13", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper13();
		}

		public virtual MapObjectsLT2.Polygon Wrapper12()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper12", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper12();
		}

		public virtual MapObjectsLT2.Field Wrapper11()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper11", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper11();
		}

		public virtual MapObjectsLT2.Fields Wrapper10()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper10", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper10();
		}

		public virtual MapObjectsLT2.Point Wrapper9()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper9", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper9();
		}

		public virtual MapObjectsLT2.Recordset Wrapper8()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper8", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper8();
		}

		public virtual MapObjectsLT2.Rectangle Wrapper7()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper7", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper7();
		}

		/// <summary>
		/// Same forwarding as Wrapper45. These methods carry no DispId attribute in this class.
		/// </summary>
		public virtual MapObjectsLT2.MapLayer Wrapper6()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper6", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper6();
		}

		public virtual MapObjectsLT2.Layers Wrapper5()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Wrapper5", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.Wrapper5();
		}

		/// <summary>
		/// The rectangle reference is passed through, and rect itself is not checked for null here.
		/// </summary>
		public virtual void RefreshRect(MapObjectsLT2.Rectangle rect)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("RefreshRect", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.RefreshRect(rect);
		}

		/// <summary>
		/// Overload without drawFlags. The call goes through reflection with
		/// System.Reflection.Missing.Value in the sixth slot, which interop passes to COM as an
		/// omitted optional argument.
		/// </summary>
		public virtual void OutputMap2(System.Int32 hDC, System.Int32 x, System.Int32 y, System.Int32 width, System.Int32 height)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OutputMap2", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Slots 0 to 4 hold the boxed ints in parameter order. For example, OutputMap2(hdc, 0,
			// 0, 640, 480) builds {hdc, 0, 0, 640, 480, Missing.Value}.
			object[] _temp = new object[6];
			((object[])_temp)[(0)] = (object)hDC;
			((object[])_temp)[(1)] = (object)x;
			((object[])_temp)[(2)] = (object)y;
			((object[])_temp)[(3)] = (object)width;
			((object[])_temp)[(4)] = (object)height;
			((object[])_temp)[(5)] = (object)System.Reflection.Missing.Value;
			Type t = typeof(MapObjectsLT2._DMap);
			// GetMethod finds the method by name on the _DMap interface type, and Invoke calls it
			// on ocx. An exception thrown by the COM call arrives wrapped in
			// TargetInvocationException, unlike the direct call in the six-argument overload.
			System.Reflection.MethodInfo mi = t.GetMethod("OutputMap2");
			object retValue = mi.Invoke(ocx, _temp);
		}

		public virtual void OutputMap2(System.Int32 hDC, System.Int32 x, System.Int32 y, System.Int32 width, System.Int32 height, object drawFlags)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OutputMap2", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Direct interface call used when the caller supplies drawFlags. Errors surface from
			// the COM call itself.
			ocx.OutputMap2(hDC, x, y, width, height, (object)drawFlags);
		}

		/// <summary>
		/// Same reflection route as the shorter OutputMap2 overload. useSourceDepth is replaced by
		/// Missing.Value in the fourth slot, so a scale factor of 1.0 builds {exportType,
		/// outputFile, 1.0, Missing.Value}.
		/// </summary>
		public virtual void ExportMap2(MapObjectsLT2.ExportMapConstants exportType, string outputFile, double scaleFactor)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ExportMap2", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			object[] _temp = new object[4];
			((object[])_temp)[(0)] = (object)exportType;
			((object[])_temp)[(1)] = (object)outputFile;
			((object[])_temp)[(2)] = (object)scaleFactor;
			((object[])_temp)[(3)] = (object)System.Reflection.Missing.Value;
			Type t = typeof(MapObjectsLT2._DMap);
			System.Reflection.MethodInfo mi = t.GetMethod("ExportMap2");
			object retValue = mi.Invoke(ocx, _temp);
		}

		public virtual void ExportMap2(MapObjectsLT2.ExportMapConstants exportType, string outputFile, double scaleFactor, object useSourceDepth)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ExportMap2", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			// Direct call when useSourceDepth is given, so an exception comes from the COM call
			// rather than wrapped by reflection.
			ocx.ExportMap2(exportType, outputFile, scaleFactor, (object)useSourceDepth);
		}

		/// <summary>
		/// Omits rect by passing Missing.Value through reflection. For example, RefreshLayer(2)
		/// invokes the COM method with {(short)2, Missing.Value}.
		/// </summary>
		public virtual void RefreshLayer(System.Int16 index)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("RefreshLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			object[] _temp = new object[2];
			((object[])_temp)[(0)] = index;
			((object[])_temp)[(1)] = System.Reflection.Missing.Value;
			Type t = typeof(MapObjectsLT2._DMap);
			System.Reflection.MethodInfo mi = t.GetMethod("RefreshLayer");
			object retValue = mi.Invoke(ocx, _temp);
		}

		/// <summary>
		/// rect is typed object and is passed as given when the caller supplies it.
		/// </summary>
		public virtual void RefreshLayer(System.Int16 index, object rect)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("RefreshLayer", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.RefreshLayer(index, (object)rect);
		}

		/// <summary>
		/// Coordinates are passed as doubles with no conversion in this wrapper.
		/// </summary>
		public virtual void CenterAt(double x, double y)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CenterAt", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.CenterAt(x, y);
		}

		public virtual void CopyMap(double scaleFactor)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CopyMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.CopyMap(scaleFactor);
		}

		/// <summary>
		/// Calls the three-argument COM method directly, unlike the three-argument ExportMap2
		/// overload, which goes through reflection.
		/// </summary>
		public virtual void ExportMap(MapObjectsLT2.ExportMapConstants exportType, string outputFile, double scaleFactor)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ExportMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.ExportMap(exportType, outputFile, scaleFactor);
		}

		/// <summary>
		/// All three arguments go to the COM method unchanged, and no validation of docName or
		/// outputFile happens here.
		/// </summary>
		public virtual void PrintMap(string docName, string outputFile, bool landscapeOrientation)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("PrintMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.PrintMap(docName, outputFile, landscapeOrientation);
		}

		/// <summary>
		/// The device context handle is a 32-bit int, as in both OutputMap2 overloads.
		/// </summary>
		public virtual void OutputMap(System.Int32 hDC)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("OutputMap", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.OutputMap(hDC);
		}

		/// <summary>
		/// TrackPolygon, TrackRectangle, TrackLine and TrackCircle each return the COM method's
		/// result, typed as the matching MapObjectsLT2 shape, without inspecting it.
		/// </summary>
		public virtual MapObjectsLT2.Polygon TrackPolygon()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TrackPolygon", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.TrackPolygon();
		}

		/// <summary>
		/// Takes a float and returns the double produced by the COM method. No unit conversion
		/// happens in this wrapper.
		/// </summary>
		public virtual double ToMapDistance(float distance)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ToMapDistance", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.ToMapDistance(distance);
		}

		public virtual MapObjectsLT2.Rectangle TrackRectangle()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TrackRectangle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.TrackRectangle();
		}

		public virtual MapObjectsLT2.Line TrackLine()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TrackLine", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.TrackLine();
		}

		public virtual MapObjectsLT2.Ellipse TrackCircle()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("TrackCircle", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.TrackCircle();
		}

		/// <summary>
		/// The cast of shape to object is an identity cast, so shape is passed on as whatever
		/// object the caller gave.
		/// </summary>
		public virtual void DrawText(string text, object shape, MapObjectsLT2.TextSymbol symbol)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("DrawText", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.DrawText(text, (object)shape, symbol);
		}

		public virtual void DrawShape(object shape, MapObjectsLT2.Symbol symbol)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("DrawShape", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.DrawShape((object)shape, symbol);
		}

		/// <summary>
		/// Calls the COM Refresh method on ocx. The wrapper name carries a Ctl prefix while the COM
		/// method is named Refresh.
		/// </summary>
		public virtual void CtlRefresh()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("CtlRefresh", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Refresh();
		}

		/// <summary>
		/// nTimes is an Int16, so the count passed to the control cannot exceed 32767.
		/// </summary>
		public virtual void FlashShape(object shape, System.Int16 nTimes)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("FlashShape", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.FlashShape((object)shape, nTimes);
		}

		/// <summary>
		/// Screen coordinates arrive as floats and are passed straight to the COM method, which
		/// produces the returned Point.
		/// </summary>
		public virtual MapObjectsLT2.Point ToMapPoint(float x, float y)
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("ToMapPoint", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			return ocx.ToMapPoint(x, y);
		}

		/// <summary>
		/// Forwards with no arguments after the usual ocx null check.
		/// </summary>
		public virtual void Pan()
		{
			if(ocx == null)
			{
				throw new AxHost.InvalidActiveXStateException("Pan", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			ocx.Pan();
		}

		#region Base Class Event Wrappers
		/// <summary>
		/// Builds the event sink around this wrapper and connects it to ocx for the _DMapEvents
		/// interface. It reads ocx, so it depends on AttachInterfaces having stored the interface
		/// first.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				eventMulticaster = new AxMapEventMulticaster(this);
				// Any exception here is caught and dropped, leaving cookie null when the
				// connection fails. The wrapper's properties and methods still work, but control
				// events cannot arrive through this sink.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(MapObjectsLT2._DMapEvents));
			}
			catch(Exception)
			{
			}
		}

		/// <summary>
		/// Releases the connection made in CreateSink. When cookie is null, the exception from the
		/// call is absorbed by the empty catch, so detaching without a prior successful connection
		/// has no effect.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				cookie.Disconnect();
			}
			catch(Exception)
			{
			}
		}

		/// <summary>
		/// Stores the hosted object as _DMap. If GetOcx returns an object that does not implement
		/// that interface, the InvalidCastException is swallowed and ocx stays null, so later
		/// members throw InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				ocx = (MapObjectsLT2._DMap)GetOcx();
			}
			catch(Exception)
			{
			}
		}
		#endregion
	
		/// <summary>
		/// These internal entry points serve the sink created in CreateSink, which receives this
		/// instance. Each invokes its delegate synchronously in subscription order and does nothing
		/// when no handler is attached. An exception from a handler propagates to the caller and
		/// stops the later handlers in the list.
		/// </summary>
		internal void RaiseOnDrawError(object sender, _DMapEvents_DrawErrorEvent e)
		{
			if (DrawErrorEvent != null)
			{
				DrawErrorEvent(sender, e);
			}
		}

		/// <summary>
		/// sender and e are forwarded unchanged, so handlers receive whatever the sink passes, not
		/// necessarily this wrapper as sender.
		/// </summary>
		internal void RaiseOnDragFiles(object sender, _DMapEvents_DragFilesEvent e)
		{
			if (DragFilesEvent != null)
			{
				DragFilesEvent(sender, e);
			}
		}

		internal void RaiseOnDropFiles(object sender, _DMapEvents_DropFilesEvent e)
		{
			if (DropFilesEvent != null)
			{
				DropFilesEvent(sender, e);
			}
		}

		internal void RaiseOnDblClick(object sender, EventArgs e)
		{
			if (DblClickEvent != null)
			{
				DblClickEvent(sender, e);
			}
		}

		internal void RaiseOnClickEvent(object sender, EventArgs e)
		{
			if (ClickEventEvent != null)
			{
				ClickEventEvent(sender, e);
			}
		}

		/// <summary>
		/// BeforeLayerDraw and AfterLayerDraw each reach only their own delegate list. This class
		/// neither orders nor pairs them.
		/// </summary>
		internal void RaiseOnAfterLayerDraw(object sender, _DMapEvents_AfterLayerDrawEvent e)
		{
			if (AfterLayerDrawEvent != null)
			{
				AfterLayerDrawEvent(sender, e);
			}
		}

		internal void RaiseOnBeforeLayerDraw(object sender, _DMapEvents_BeforeLayerDrawEvent e)
		{
			if (BeforeLayerDrawEvent != null)
			{
				BeforeLayerDrawEvent(sender, e);
			}
		}

		/// <summary>
		/// DrawingCanceled is the class's DefaultEvent but is raised the same way as every other
		/// event here.
		/// </summary>
		internal void RaiseOnDrawingCanceled(object sender, EventArgs e)
		{
			if (DrawingCanceledEvent != null)
			{
				DrawingCanceledEvent(sender, e);
			}
		}

		/// <summary>
		/// The key argument object is passed to every handler in turn, so a change one handler
		/// makes to it is seen by the handlers after it.
		/// </summary>
		internal void RaiseOnKeyPressEvent(object sender, _DMapEvents_KeyPressEvent e)
		{
			if (KeyPressEventEvent != null)
			{
				KeyPressEventEvent(sender, e);
			}
		}

		internal void RaiseOnKeyDownEvent(object sender, _DMapEvents_KeyDownEvent e)
		{
			if (KeyDownEventEvent != null)
			{
				KeyDownEventEvent(sender, e);
			}
		}

		/// <summary>
		/// Raised once per call from the sink, with no throttling or coalescing of mouse moves in
		/// this wrapper.
		/// </summary>
		internal void RaiseOnMouseMoveEvent(object sender, _DMapEvents_MouseMoveEvent e)
		{
			if (MouseMoveEventEvent != null)
			{
				MouseMoveEventEvent(sender, e);
			}
		}

		internal void RaiseOnMouseUpEvent(object sender, _DMapEvents_MouseUpEvent e)
		{
			if (MouseUpEventEvent != null)
			{
				MouseUpEventEvent(sender, e);
			}
		}

		/// <summary>
		/// Same null test and synchronous invocation as the other RaiseOn methods.
		/// </summary>
		internal void RaiseOnMouseDownEvent(object sender, _DMapEvents_MouseDownEvent e)
		{
			if (MouseDownEventEvent != null)
			{
				MouseDownEventEvent(sender, e);
			}
		}
	}
}
