/*
 * Declares the COM interop surface of a scale bar component: its dual property and method
 * interface, its dispatch event interface, the enums its properties take, and the machinery that
 * turns its COM events into .NET delegate calls. A subscriber adds a handler through
 * __sbScaleBar_Event, and __sbScaleBar_EventProvider then looks up the component's connection
 * point on first use. For every handler added, the provider advises one new
 * __sbScaleBar_SinkHelper and keeps the returned cookie in it. The component then calls the
 * helper's methods, and each helper forwards only to the one delegate it holds. Removing a handler
 * unadvises its helper, and removing the last helper of any event kind releases the connection
 * point, so the next add looks it up again.
 */
using System.Runtime.InteropServices;

namespace MOLTScaleBar
{
    using System;
    using System.Collections;

    /// <summary>
    /// Outgoing interface the component calls to raise its events. It is IDispatch-only, so calls
    /// arrive by DispId and each DispId from 1 to 6 must stay paired with its method.
    /// </summary>
    [ComImport]
    [GuidAttribute("865526FF-FB60-11D3-BA92-0080C749096F")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibTypeAttribute(4240)]
    public interface __sbScaleBar
    {
        [PreserveSig]
        [DispId(1)]
        void Changed();

        [PreserveSig]
        [DispId(2)]
        void Click();

        [PreserveSig]
        [DispId(3)]
        void DblClick();

        /// <summary>
        /// Button and Shift are marshaled as 16-bit integers and X and Y as 4-byte floats. All four
        /// are passed by reference in both directions, so values changed by the callee travel back
        /// to the caller.
        /// </summary>
        [PreserveSig]
        [DispId(4)]
        void MouseDown([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);

        [PreserveSig]
        [DispId(5)]
        void MouseMove([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);

        [PreserveSig]
        [DispId(6)]
        void MouseUp([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);
    }

    /// <summary>
    /// The six delegates repeat the event methods' signatures, so the sink helper can pass
    /// arguments through unchanged. ComVisible(false) keeps them out of anything exported to COM.
    /// </summary>
    [ComVisible(false)]
    public delegate void __sbScaleBar_ChangedEventHandler();

    [ComVisible(false)]
    public delegate void __sbScaleBar_ClickEventHandler();

    [ComVisible(false)]
    public delegate void __sbScaleBar_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void __sbScaleBar_MouseDownEventHandler([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);

    [ComVisible(false)]
    public delegate void __sbScaleBar_MouseMoveEventHandler([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);

    [ComVisible(false)]
    public delegate void __sbScaleBar_MouseUpEventHandler([MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Button, [MarshalAs(UnmanagedType.I2), In, Out] ref System.Int16 Shift, [MarshalAs(UnmanagedType.R4), In, Out] ref float X, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y);

    /// <summary>
    /// Crosses the COM boundary as its integer value through the MapUnits property, so the numbers
    /// must match the component's and must not be renumbered.
    /// </summary>
    [GuidAttribute("865526FB-FB60-11D3-BA92-0080C749096F")]
    public enum sbMapUnits
    {

        muDecimalDegrees = 0,

        muFeet = 1,

        muMeters = 2,
    }

    /// <summary>
    /// With ClassInterfaceType.None no class interface is generated, and COM sees only the
    /// implemented __sbScaleBar. The provider advises one instance per subscribed handler.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class __sbScaleBar_SinkHelper : MOLTScaleBar.__sbScaleBar
    {
        /// <summary>
        /// A helper made by the provider has exactly one of the six delegate fields set; the others
        /// stay null.
        /// </summary>
        public MOLTScaleBar.__sbScaleBar_MouseUpEventHandler m_MouseUpDelegate;

        public MOLTScaleBar.__sbScaleBar_MouseMoveEventHandler m_MouseMoveDelegate;

        public MOLTScaleBar.__sbScaleBar_MouseDownEventHandler m_MouseDownDelegate;

        public MOLTScaleBar.__sbScaleBar_DblClickEventHandler m_DblClickDelegate;

        public MOLTScaleBar.__sbScaleBar_ClickEventHandler m_ClickDelegate;

        public MOLTScaleBar.__sbScaleBar_ChangedEventHandler m_ChangedDelegate;

        /// <summary>
        /// Cookie returned by Advise for this helper. The provider hands it to Unadvise when the
        /// handler is removed.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Internal, so only this assembly creates helpers. The provider sets the cookie and the
        /// single delegate after Advise returns.
        /// </summary>
        internal __sbScaleBar_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_MouseUpDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_ChangedDelegate = null;
        }

        /// <summary>
        /// The connection point calls every advised sink for every event, so each helper receives
        /// all six events. The null check makes it drop the ones it holds no handler for.
        /// </summary>
        public void MouseUp(ref System.Int16 Button, ref System.Int16 Shift, ref float X, ref float Y)
        {
            if (this.m_MouseUpDelegate != null)
            {
                // The handler gets the caller's variables by reference, so any value it writes
                // reaches the component.
                this.m_MouseUpDelegate(ref Button, ref Shift, ref X, ref Y);
            }
        }

        public void MouseMove(ref System.Int16 Button, ref System.Int16 Shift, ref float X, ref float Y)
        {
            if (this.m_MouseMoveDelegate != null)
            {
                this.m_MouseMoveDelegate(ref Button, ref Shift, ref X, ref Y);
            }
        }

        public void MouseDown(ref System.Int16 Button, ref System.Int16 Shift, ref float X, ref float Y)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(ref Button, ref Shift, ref X, ref Y);
            }
        }

        /// <summary>
        /// Same forwarding as the mouse events, with no arguments to pass.
        /// </summary>
        public void DblClick()
        {
            if (this.m_DblClickDelegate != null)
            {
                this.m_DblClickDelegate();
            }
        }

        public void Click()
        {
            if (this.m_ClickDelegate != null)
            {
                this.m_ClickDelegate();
            }
        }

        public void Changed()
        {
            if (this.m_ChangedDelegate != null)
            {
                this.m_ChangedDelegate();
            }
        }
    }

    internal sealed partial class __sbScaleBar_EventProvider : MOLTScaleBar.__sbScaleBar_Event, System.IDisposable
    {
        /// <summary>
        /// Set once in the constructor and used only to find the connection point again whenever
        /// m_ConnectionPoint is null.
        /// </summary>
        private UCOMIConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Advised helpers in subscription order, shared by all six event kinds. It is null before
        /// the first add and after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Null means not yet connected. Every add checks it and calls Init when it is null.
        /// </summary>
        private UCOMIConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Called under the lock by the add methods whenever no connection point is held. It starts
        /// a fresh helper list, which matches the list being null in that state.
        /// </summary>
        private void Init()
        {
            UCOMIConnectionPoint connectionPoint = null;
            // The sixteen bytes form the interface ID passed to FindConnectionPoint. They must
            // name an interface the container offers a connection point for.
            System.Guid iid = new System.Guid(new System.Byte[] { 255, 38, 85, 134, 96, 251, 211, 17, 186, 146, 0, 128, 199, 73, 9, 111 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref iid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new ArrayList();
        }

        /// <summary>
        /// Each call advises a new helper even if the same handler is already subscribed, so adding
        /// a handler twice delivers each event to it twice.
        /// </summary>
        public void add_MouseUp(MOLTScaleBar.__sbScaleBar_MouseUpEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                // Advise runs before the helper joins the list, so if it throws, no entry without
                // a cookie is left behind. An event arriving between Advise and the delegate
                // assignment finds a null field and is dropped.
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MouseUpDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Finds the first helper whose MouseUp delegate equals the handler, using Delegate.Equals,
        /// which matches on target and method. It removes that helper from the list and unadvises
        /// its cookie. If the list is null or no helper matches, nothing happens. If a handler was
        /// added twice, for example with cookies 5 and 9, the first remove unadvises 5 and a second
        /// remove is needed to unadvise 9.
        /// </summary>
        public void remove_MouseUp(MOLTScaleBar.__sbScaleBar_MouseUpEventHandler handler)
        {
            lock (this)
            {
                // A null list means nothing is subscribed. Count is then 0, the loop never runs,
                // and m_ConnectionPoint is never touched.
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_MouseUpDelegate != null && item.m_MouseUpDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            // Count was taken before RemoveAt, so 1 means the list is now empty
                            // across all six event kinds. Only then are the connection point and
                            // the list dropped, so the next add calls Init again.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            // Stops after the first match, so later helpers holding an equal
                            // delegate stay advised.
                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Works like add_MouseUp but fills the helper's MouseMove delegate, so only MouseMove
        /// calls reach this handler.
        /// </summary>
        public void add_MouseMove(MOLTScaleBar.__sbScaleBar_MouseMoveEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MouseMoveDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Works like remove_MouseUp but matches on the MouseMove delegate. The connection point is
        /// released only when the removed helper was the last one of any kind.
        /// </summary>
        public void remove_MouseMove(MOLTScaleBar.__sbScaleBar_MouseMoveEventHandler handler)
        {
            lock (this)
            {
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_MouseMoveDelegate != null && item.m_MouseMoveDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Works like add_MouseUp but fills the helper's MouseDown delegate.
        /// </summary>
        public void add_MouseDown(MOLTScaleBar.__sbScaleBar_MouseDownEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MouseDownDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Works like remove_MouseUp but matches on the MouseDown delegate.
        /// </summary>
        public void remove_MouseDown(MOLTScaleBar.__sbScaleBar_MouseDownEventHandler handler)
        {
            lock (this)
            {
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_MouseDownDelegate != null && item.m_MouseDownDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Works like add_MouseUp but fills the helper's DblClick delegate. That delegate takes no
        /// arguments.
        /// </summary>
        public void add_DblClick(MOLTScaleBar.__sbScaleBar_DblClickEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_DblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Works like remove_MouseUp but matches on the DblClick delegate.
        /// </summary>
        public void remove_DblClick(MOLTScaleBar.__sbScaleBar_DblClickEventHandler handler)
        {
            lock (this)
            {
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_DblClickDelegate != null && item.m_DblClickDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Works like add_MouseUp but fills the helper's Click delegate.
        /// </summary>
        public void add_Click(MOLTScaleBar.__sbScaleBar_ClickEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Works like remove_MouseUp but matches on the Click delegate.
        /// </summary>
        public void remove_Click(MOLTScaleBar.__sbScaleBar_ClickEventHandler handler)
        {
            lock (this)
            {
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_ClickDelegate != null && item.m_ClickDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// Works like add_MouseUp but fills the helper's Changed delegate.
        /// </summary>
        public void add_Changed(MOLTScaleBar.__sbScaleBar_ChangedEventHandler handler)
        {
            lock (this)
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                MOLTScaleBar.__sbScaleBar_SinkHelper sinkHelper = new MOLTScaleBar.__sbScaleBar_SinkHelper();
                int cookie = 0;
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_ChangedDelegate = handler;
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
        }

        /// <summary>
        /// Works like remove_MouseUp but matches on the Changed delegate.
        /// </summary>
        public void remove_Changed(MOLTScaleBar.__sbScaleBar_ChangedEventHandler handler)
        {
            lock (this)
            {
                int count = this.m_aEventSinkHelpers == null ? 0 : this.m_aEventSinkHelpers.Count;
                int index = 0;
                if (index < count)
                {
                    do
                    {
                        MOLTScaleBar.__sbScaleBar_SinkHelper item = ((MOLTScaleBar.__sbScaleBar_SinkHelper)(this.m_aEventSinkHelpers[index]));
                        if (item.m_ChangedDelegate != null && item.m_ChangedDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(index);
                            this.m_ConnectionPoint.Unadvise(item.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }

                            break;
                        }

                        index = index + 1;
                    } 
                    while (index < count);
                }
            }
        }

        /// <summary>
        /// The cast throws InvalidCastException at once if the object is not a connection point
        /// container. No connection point is looked up until the first handler is added.
        /// </summary>
        public __sbScaleBar_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = ((UCOMIConnectionPointContainer)(container));
        }

        /// <summary>
        /// Release runs first. SuppressFinalize then stops the runtime from finalizing this object
        /// afterwards.
        /// </summary>
        public void Dispose()
        {
            this.Release();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Dual interface, so it can be called through the vtable as well as by DispId. Its declaration
    /// order sets the vtable slots, so members must not be reordered or inserted.
    /// </summary>
    [ComImport]
    [TypeLibTypeAttribute(4304)]
    [GuidAttribute("865526F8-FB60-11D3-BA92-0080C749096F")]
    [InterfaceTypeAttribute(ComInterfaceType.InterfaceIsDual)]
    public interface _sbScaleBar
    {
        /// <summary>
        /// Font, Picture and MouseIcon use the stdole OLE types, so callers need those interop
        /// types to set them.
        /// </summary>
        stdole.StdFont Font { get; set; }
        stdole.StdPicture Picture { get; set; }
        sbScaleBarUnits ScaleBarUnits { get; set; }
        sbScreenUnits ScreenUnits { get; set; }
        uint BarColor1 { get; set; }
        uint BarColor2 { get; set; }
        short BarWidth { get; set; }
        sbMapUnits MapUnits { get; set; }
        sbScaleText ScaleText { get; set; }
        uint TextColor { get; set; }
        uint BackColor { get; set; }
        /// <summary>
        /// MapExtent and PageExtent each carry four bounds through sbExtent.
        /// </summary>
        sbExtent MapExtent { get; set; }
        sbExtent PageExtent { get; set; }
        /// <summary>
        /// RFScale, hWnd, hDC and Appearance declare only getters, so they are read-only from .NET.
        /// </summary>
        double RFScale { get; }
        int hWnd { get; }
        int hDC { get; }
        /// <summary>
        /// Appearance is typed short, not sbAppearance, so compare it against that enum's values by
        /// casting.
        /// </summary>
        short Appearance { get; }
        VBRUN.BorderStyleConstants BorderStyle { get; set; }
        stdole.StdPicture MouseIcon { get; set; }
        VBRUN.MousePointerConstants MousePointer { get; set; }
        string ToolTipText { get; set; }
        float MinTicSpace { get; set; }
        bool AdjustForLatitude { get; set; }

        [DispId(0x6003001C)]
        void Refresh();

        /// <summary>
        /// Picture, X1 and Y1 are required. The seven trailing parameters are optional objects
        /// marshaled as VARIANTs. All of them are passed by reference in both directions.
        /// </summary>
        [DispId(0x60030025)]
        void PaintPicture([MarshalAs(UnmanagedType.Interface), In, Out] ref stdole.StdPicture Picture, [MarshalAs(UnmanagedType.R4), In, Out] ref float X1, [MarshalAs(UnmanagedType.R4), In, Out] ref float Y1, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Width1, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Height1, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object X2, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Y2, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Width2, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Height2, [MarshalAs(UnmanagedType.Struct), In, Out, Optional] ref object Opcode);
    }

    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(32)]
    [ComSourceInterfacesAttribute("MOLTScaleBar.__sbScaleBar\0\0")]
    [GuidAttribute("865526F9-FB60-11D3-BA92-0080C749096F")]
    public partial class sbScaleBarClass : MOLTScaleBar._sbScaleBar, MOLTScaleBar.sbScaleBar, MOLTScaleBar.__sbScaleBar_Event
    {
    }

    /// <summary>
    /// Joins the property interface and the event interface, so one reference gives members and
    /// events alike.
    /// </summary>
    public interface sbScaleBar : _sbScaleBar, __sbScaleBar_Event
    {
    }

    /// <summary>
    /// .NET-side event surface, hidden from COM. __sbScaleBar_EventProvider implements it, and its
    /// add_ and remove_ methods subscribe and unsubscribe each event.
    /// </summary>
    [ComVisible(false)]
    public interface __sbScaleBar_Event
    {
        event __sbScaleBar_ChangedEventHandler Changed;
        event __sbScaleBar_ClickEventHandler Click;
        event __sbScaleBar_DblClickEventHandler DblClick;
        event __sbScaleBar_MouseDownEventHandler MouseDown;
        event __sbScaleBar_MouseMoveEventHandler MouseMove;
        event __sbScaleBar_MouseUpEventHandler MouseUp;
    }

    /// <summary>
    /// Four bounds of an extent. MapExtent and PageExtent get and set it.
    /// </summary>
    public interface sbExtent
    {
        double MinX { get; set; }
        double MinY { get; set; }
        double MaxX { get; set; }
        double MaxY { get; set; }
    }

    /// <summary>
    /// Values for the short returned by Appearance: 0 is sbFlat and 1 is sb3D.
    /// </summary>
    [GuidAttribute("865526FE-FB60-11D3-BA92-0080C749096F")]
    public enum sbAppearance
    {

        sbFlat = 0,

        sb3D = 1,
    }

    /// <summary>
    /// Chooses the text shown with the bar through the ScaleText property. Its integer values cross
    /// COM unchanged.
    /// </summary>
    [GuidAttribute("865526FA-FB60-11D3-BA92-0080C749096F")]
    public enum sbScaleText
    {

        NoText = 0,

        UnitsOnly = 1,

        Verbal = 2,

        RepresentativeFraction = 3,
    }

    /// <summary>
    /// Unit the bar is labeled in, set through ScaleBarUnits. The integers from 0 to 3 must match
    /// the component's.
    /// </summary>
    [GuidAttribute("865526FD-FB60-11D3-BA92-0080C749096F")]
    public enum sbScaleBarUnits
    {

        suMiles = 0,

        suFeet = 1,

        suMeters = 2,

        suKM = 3,
    }

    /// <summary>
    /// Unit of screen measurements, set through ScreenUnits. Only the two values 0 and 1 are
    /// defined.
    /// </summary>
    [GuidAttribute("865526FC-FB60-11D3-BA92-0080C749096F")]
    public enum sbScreenUnits
    {

        suInches = 0,

        suCentimeters = 1,
    }
}
