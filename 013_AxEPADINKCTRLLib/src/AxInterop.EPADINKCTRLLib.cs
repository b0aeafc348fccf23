/*
 * Wraps a COM ActiveX control in a Windows Forms control so that a form can host it, call its
 * properties and methods, and handle its events. AxPad forwards each call to the COM interface in
 * ocx, which AxHost fills in through AttachInterfaces once the underlying object exists; until
 * then every member throws InvalidActiveXStateException. Events flow the other way. CreateSink
 * connects an AxPadEventMulticaster to the control's event connection point. The multicaster packs
 * each callback's arguments into an event object and hands it to AxPad, whose Raise methods invoke
 * the handlers added through its event accessors. DetachSink later breaks that link.
 */
namespace AxEPADINKCTRLLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.Win32;
    using System.Drawing.Design;

    /// <summary>
    /// The class ID in ClsidAttribute and the one passed to the base constructor must name the same
    /// COM class. DefaultEvent makes OnHandleData the handler a designer creates by default.
    /// </summary>
    [DefaultEvent("OnHandleData")]
    [ClsidAttribute("{153f3497-03a4-4dab-b2bb-fab40db66ffc}")]
    [DesignTimeVisible(true)]
    public class AxPad : AxHost
    {
        /// <summary>
        /// Stays null until AttachInterfaces succeeds. Because that method swallows errors, a
        /// failed cast also leaves it null.
        /// </summary>
        private EPADINKCTRLLib.IPad ocx;
        private AxPadEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the event connection opened by CreateSink so that DetachSink can close it.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Backing delegates for the two events. They stay null while no handler is attached.
        /// </summary>
        private _IPadEvents_OnHandleDataEventHandler onHandleData;
        private _IPadEvents_OnPenMoveEventHandler onPenMove;


        /// <summary>
        /// AxHost uses this class ID string to create the COM object when the control's handle is
        /// created.
        /// </summary>
        public AxPad() : base("153f3497-03a4-4dab-b2bb-fab40db66ffc")
        {
        }

        /// <summary>
        /// The DispId matches the dispatch ID of the COM property. Only a setter exists, and the
        /// attributes keep the property out of designer serialization and the property grid.
        /// </summary>
        [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual EPADINKCTRLLib.State Light
        {
            set
            {
                // Same guard as every member: calling before the COM object is attached raises an
                // AxHost state error naming the member and the kind of access.
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Light", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.Light = value;
            }
        }

        /// <summary>
        /// Readable and writable, and still shown in the property grid because Browsable(false) is
        /// absent, but never serialized into designer code.
        /// </summary>
        [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short PenWidth
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PenWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.PenWidth;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("PenWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.PenWidth = value;
            }
        }

        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual EPADINKCTRLLib._TextAlignment TextAlignment
        {
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("TextAlignment", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.TextAlignment = value;
            }
        }

        [DispId(14)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual EPADINKCTRLLib.FontNameS FontName
        {
            get
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FontName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ocx.FontName;
            }
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("FontName", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.FontName = value;
            }
        }

        /// <summary>
        /// Takes an int rather than a bool, and the value is passed through without any check.
        /// </summary>
        [DispId(15)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual int ShowCloseButton
        {
            set
            {
                if (ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("ShowCloseButton", AxHost.ActiveXInvokeKind.PropertySet);
                }
                ocx.ShowCloseButton = value;
            }
        }

        public event _IPadEvents_OnHandleDataEventHandler OnHandleData
        {
            // Synchronized locks on the instance, so concurrent add and remove calls cannot lose a
            // handler. Combine with a null field simply returns the new handler.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add 
            {
                onHandleData = (_IPadEvents_OnHandleDataEventHandler)Delegate.Combine(onHandleData, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove 
            {
                // Removing the last handler sets the field back to null, which the Raise methods
                // test for.
                onHandleData = (_IPadEvents_OnHandleDataEventHandler)Delegate.Remove(onHandleData, value);
            }
        }

        public event _IPadEvents_OnPenMoveEventHandler OnPenMove
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add 
            {
                onPenMove = (_IPadEvents_OnPenMoveEventHandler)Delegate.Combine(onPenMove, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove 
            {
                onPenMove = (_IPadEvents_OnPenMoveEventHandler)Delegate.Remove(onPenMove, value);
            }
        }

        /// <summary>
        /// Returns the control's integer result unchanged; this wrapper gives it no meaning.
        /// </summary>
        public virtual int OpenConnection()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("OpenConnection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.OpenConnection();
        }

        public virtual void CloseConnection()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CloseConnection", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.CloseConnection();
        }

        /// <summary>
        /// Arguments go to the control as given, with no validation of the path, layer or screen ID
        /// here.
        /// </summary>
        public virtual void SetBitmap(string bstrPath, int layer, int screenID)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetBitmap", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetBitmap(bstrPath, layer, screenID);
        }

        public virtual void SetInkRgn(int leftX, int topY, int rightX, int bottomY)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetInkRgn", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetInkRgn(leftX, topY, rightX, bottomY);
        }

        public virtual void Clear(int layer, int color)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("Clear", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.Clear(layer, color);
        }

        public virtual void SetEventRect(int leftX, int topY, int rightX, int bottomY, int eventID)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("SetEventRect", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.SetEventRect(leftX, topY, rightX, bottomY, eventID);
        }

        public virtual void GetImage(string bstrPath, int width, int height)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetImage", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.GetImage(bstrPath, width, height);
        }

        public virtual void ClearEventRects()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("ClearEventRects", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.ClearEventRects();
        }

        /// <summary>
        /// The integer returned by the control is passed back as is.
        /// </summary>
        public virtual int CreateScreen(EPADINKCTRLLib.ScreenType stype, EPADINKCTRLLib.ButtonType btype, string disptext, EPADINKCTRLLib.FontSize fsize, int screenID)
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("CreateScreen", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return ocx.CreateScreen(stype, btype, disptext, fsize, screenID);
        }

        /// <summary>
        /// AxHost calls this after the COM object is created. Any failure is swallowed, so the
        /// control still works but never raises events, and cookie stays null.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxPadEventMulticaster(this);
                // Subscribes the multicaster to the control's _IPadEvents connection point, so COM
                // callbacks arrive as calls on the multicaster.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(EPADINKCTRLLib._IPadEvents));
            }
            catch (Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink never set cookie, this call throws and the empty catch absorbs it.
                cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                // Casts the raw COM object to IPad. When the cast fails the exception is dropped,
                // and every member keeps throwing the state exception.
                ocx = (EPADINKCTRLLib.IPad)GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Called only by the multicaster. When no handler is attached it does nothing.
        /// </summary>
        internal void RaiseOnOnHandleData(object sender, _IPadEvents_OnHandleDataEvent e)
        {
            if (onHandleData != null)
            {
                onHandleData(sender, e);
            }
        }

        internal void RaiseOnOnPenMove(object sender, _IPadEvents_OnPenMoveEvent e)
        {
            if (onPenMove != null)
            {
                onPenMove(sender, e);
            }
        }
    }

    /// <summary>
    /// Carries the arguments of one OnHandleData callback. It is a plain class with public fields
    /// set once by the constructor and does not derive from EventArgs.
    /// </summary>
    public class _IPadEvents_OnHandleDataEvent
    {
        public int x;
        public int y;
        public int screenID;
        public int eventID;

        public _IPadEvents_OnHandleDataEvent(int x, int y, int screenID, int eventID)
        {
            this.x = x;
            this.y = y;
            this.screenID = screenID;
            this.eventID = eventID;
        }
    }

    /// <summary>
    /// Carries the seven arguments of one OnPenMove callback, copied unchanged from the control.
    /// </summary>
    public class _IPadEvents_OnPenMoveEvent
    {
        public int x;
        public int y;
        public int pressure;
        public int fTouch;
        public int fTap;
        public int buttonState;
        public int dwTimeStamp;

        public _IPadEvents_OnPenMoveEvent(int x, int y, int pressure, int fTouch, int fTap, int buttonState, int dwTimeStamp)
        {
            this.x = x;
            this.y = y;
            this.pressure = pressure;
            this.fTouch = fTouch;
            this.fTap = fTap;
            this.buttonState = buttonState;
            this.dwTimeStamp = dwTimeStamp;
        }
    }

    /// <summary>
    /// Handler signatures for the two events. The sender is always the AxPad instance.
    /// </summary>
    public delegate void _IPadEvents_OnHandleDataEventHandler(object sender, _IPadEvents_OnHandleDataEvent e);
    public delegate void _IPadEvents_OnPenMoveEventHandler(object sender, _IPadEvents_OnPenMoveEvent e);

    /// <summary>
    /// ClassInterface None means COM sees this object only through the _IPadEvents interface it
    /// implements, which the connection point needs.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxPadEventMulticaster : EPADINKCTRLLib._IPadEvents
    {
        /// <summary>
        /// The AxPad that receives every forwarded event.
        /// </summary>
        private AxPad parent;

        public AxPadEventMulticaster(AxPad parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Invoked by the COM control. It passes parent rather than itself as sender, so handlers
        /// see the AxPad. For example, a callback with x 10 and y 20 reaches handlers as e.x 10 and
        /// e.y 20.
        /// </summary>
        public virtual void OnHandleData(int x, int y, int screenID, int eventID)
        {
            _IPadEvents_OnHandleDataEvent e = new _IPadEvents_OnHandleDataEvent(x, y, screenID, eventID);
            parent.RaiseOnOnHandleData(parent, e);
        }

        /// <summary>
        /// Builds the pen event object from the raw arguments and raises it through the parent, in
        /// the same way as OnHandleData.
        /// </summary>
        public virtual void OnPenMove(int x, int y, int pressure, int fTouch, int fTap, int buttonState, int dwTimeStamp)
        {
            _IPadEvents_OnPenMoveEvent e = new _IPadEvents_OnPenMoveEvent(x, y, pressure, fTouch, fTap, buttonState, dwTimeStamp);
            parent.RaiseOnOnPenMove(parent, e);
        }
    }
}
