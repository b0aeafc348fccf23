/*
 * Declares the managed bindings for a COM pad control: the dual IPad interface with its dispatch
 * IDs, the PadClass coclass whose extern members are carried out by the COM object, the
 * _IPadEvents outgoing interface with matching delegates, and the enums these take. Incoming COM
 * events go through _IPadEvents_EventProvider. On the first subscription it looks up a connection
 * point on the container passed to its constructor, then advises one _IPadEvents_SinkHelper per
 * subscribed delegate. Each sink keeps its Advise cookie so that removing the delegate can
 * Unadvise it. Removing the last sink releases the connection point, so the next add starts again
 * with Init.
 */
using System;
using System.Runtime.InteropServices;
namespace EPADINKCTRLLib
{
    /// <summary>
    /// Sink object handed to IConnectionPoint.Advise. COM calls its _IPadEvents methods, and it
    /// forwards each call to whichever delegate field is set. The provider sets only one of the two
    /// fields per sink, so the other callback does nothing for that sink.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _IPadEvents_SinkHelper : _IPadEvents
    {
        /// <summary>
        /// Set by the provider's OnHandleData add accessor and compared with Equals on remove to
        /// find this sink again.
        /// </summary>
        public _IPadEvents_OnHandleDataEventHandler m_OnHandleDataDelegate;
        public _IPadEvents_OnPenMoveEventHandler m_OnPenMoveDelegate;
        /// <summary>
        /// Cookie returned by Advise and passed back to Unadvise when the delegate is removed; it
        /// stays 0 until Advise has returned.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Does nothing when this sink was created for an OnPenMove subscription, because only the
        /// pen-move field is set then.
        /// </summary>
        public void OnHandleData(int x, int y, int ScreenID, int EventID)
        {
            if (m_OnHandleDataDelegate != null)
            {
                m_OnHandleDataDelegate(x, y, ScreenID, EventID);
                return;
            }
        }
        /// <summary>
        /// Forwards all seven values unchanged; does nothing when this sink was created for
        /// OnHandleData.
        /// </summary>
        public void OnPenMove(int x, int y, int pressure, int fTouch, int fTap, int buttonState, int dwTimeStamp)
        {
            if (m_OnPenMoveDelegate != null)
            {
                m_OnPenMoveDelegate(x, y, pressure, fTouch, fTap, buttonState, dwTimeStamp);
                return;
            }
        }
        /// <summary>
        /// Internal, so sinks are only created inside this assembly. It starts with no cookie and
        /// no delegates; the provider fills them in right after Advise.
        /// </summary>
        internal _IPadEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnHandleDataDelegate = null;
            m_OnPenMoveDelegate = null;
        }
    }
    internal sealed partial class _IPadEvents_EventProvider : _IPadEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init asks it for the connection point.
        /// </summary>
        System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One entry per live subscription of either event, in add order. It is null before the
        /// first add and after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means no subscription is active; each add accessor tests it to decide whether to
        /// call Init.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs lazily, under the lock, from the add accessors. The sink list is recreated empty
        /// each time, which pairs with remove having set it to null.
        /// </summary>
        private void Init()
        {
            Guid eventsInterfaceId = new Guid(new byte[] {7, 236, 227, 244, 114, 135, 148, 70, 181, 104, 83, 233, 5, 162, 215, 212});
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        public event _IPadEvents_OnHandleDataEventHandler OnHandleData
        {
            add
            {
                // Locking on the provider itself keeps adds and removes of both events from
                // interleaving while the list and connection point change.
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((m_ConnectionPoint == null))
                    {
                        // Taken for the first subscriber, or for the first one after the last was
                        // removed.
                        Init();
                    }
                    _IPadEvents_SinkHelper sinkHelper = new _IPadEvents_SinkHelper();
                    int cookie = 0;
                    // If Advise throws, the sink is never stored, and finally still releases the
                    // lock.
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnHandleDataDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    // Null when nothing was added or after the last subscription was removed;
                    // removing is then a no-op.
                    if ((m_aEventSinkHelpers != null))
                    {
                        int count = m_aEventSinkHelpers.Count;
                        // count is read before RemoveAt, but every match breaks right after
                        // removing, so the shrunk list is never indexed past its end.
                        for (int i = 0; (i < count); i = (i + 1))
                        {
                            _IPadEvents_SinkHelper sinkHelper = ((_IPadEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                            _IPadEvents_OnHandleDataEventHandler handler = sinkHelper.m_OnHandleDataDelegate;
                            // Uses delegate equality. Only the first matching sink is removed, so
                            // a delegate added twice needs two removes. Pen-move sinks have a null
                            // handler here and are skipped.
                            if (((handler != null) && handler.Equals(value)))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // count is the size before removal. With two subscriptions, count
                                // is 2, one sink is removed and the connection point is kept. With
                                // one, count is 1 and control falls through to the release.
                                if ((count > 1))
                                {
                                    break;
                                }
                                // The last sink is gone, so both fields are cleared and a later
                                // add calls Init again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// Works like OnHandleData, but the sinks carry the pen-move delegate. Both events share
        /// one list and connection point, so removing the last pen-move handler keeps the
        /// connection while handle-data sinks remain.
        /// </summary>
        public event _IPadEvents_OnPenMoveEventHandler OnPenMove
        {
            add
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((m_ConnectionPoint == null))
                    {
                        Init();
                    }
                    _IPadEvents_SinkHelper sinkHelper = new _IPadEvents_SinkHelper();
                    int cookie = 0;
                    m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_OnPenMoveDelegate = value;
                    m_aEventSinkHelpers.Add(sinkHelper);
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
            remove
            {
                System.Threading.Monitor.Enter(this);
                try
                {
                    if ((m_aEventSinkHelpers != null))
                    {
                        int count = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < count); i = (i + 1))
                        {
                            _IPadEvents_SinkHelper sinkHelper = ((_IPadEvents_SinkHelper)(m_aEventSinkHelpers[i]));
                            _IPadEvents_OnPenMoveEventHandler handler = sinkHelper.m_OnPenMoveDelegate;
                            if (((handler != null) && handler.Equals(value)))
                            {
                                m_aEventSinkHelpers.RemoveAt(i);
                                m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // The count is the combined number of sinks for both events, not
                                // just the pen-move ones.
                                if ((count > 1))
                                {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally
                {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        /// <summary>
        /// The cast throws InvalidCastException if container is not an IConnectionPointContainer.
        /// No connection point is requested until the first add.
        /// </summary>
        public _IPadEvents_EventProvider(Object container)
        {
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        /// <summary>
        /// Runs Finalize on this instance through reflection, then suppresses finalization so the
        /// finalizer does not run a second time.
        /// </summary>
        public void Dispose()
        {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
    /// <summary>
    /// Passed as btype to CreateScreen; it has the same names and values as _ButType.
    /// </summary>
    [Guid("2672C93D-DC39-41B1-8D07-A7AE8990B3B1")]
    public enum ButtonType
    {
        BT_OK = 0,
        BT_OK_CANCEL = 1,
        BT_OK_CLEAR = 2,
        BT_OK_CANCEL_CLEAR = 3,
        BT_YES_NO = 4,
        BT_YES_NO_CANCEL = 5,
        BT_NEXT = 6,
        BT_PREV_NEXT = 7,
        BT_PREV_NEXT_CLEAR = 8,
        BT_ACCEPT_DECLINE = 9,
        BT_NONE = 10,
        btnDoneOK = 11,
    }
    /// <summary>
    /// Type of the FontName property; it has the same names and values as
    /// __MIDL___MIDL_itf_ePadInkCtrl_0000_0001.
    /// </summary>
    public enum FontNameS
    {
        ARIAL = 0,
        COURIER = 1,
        MICROSOFT_SANS_SERIF = 2,
        TAHOMA = 3,
        TIMES_NEW_ROMAN = 4,
        VERDANA = 5,
    }
    /// <summary>
    /// Passed as fsize to CreateScreen; it has the same values as _FSize.
    /// </summary>
    [Guid("6AC0B0EA-841E-4090-8295-007D97E44939")]
    public enum FontSize
    {
        FS_SMALL = 0,
        FS_MEDIUM = 1,
        FS_LARGE = 2,
    }

    /// <summary>
    /// For early-bound calls, member order fixes the vtable slots, and late-bound calls go by the
    /// DispId values. Reordering members or changing IDs breaks calls into the COM object.
    /// </summary>
    [ComImport()]
    [Guid("374CF3AA-84A9-46A4-909D-1E45BE34AEAD")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface IPad
    {
        [DispId(1)]
        int OpenConnection();
        [DispId(2)]
        void CloseConnection();
        [DispId(3)]
        void SetBitmap(
            [In, MarshalAs(UnmanagedType.BStr)] string bstrPath,
            [In] int Layer,
            [In] int ScreenID);
        [DispId(4)]
        void SetInkRgn(
            [In] int LeftX,
            [In] int TopY,
            [In] int RightX,
            [In] int BottomY);
        [DispId(5)]
        void Clear(
            [In] int Layer,
            [In] int Color);
        /// <summary>
        /// EventID is passed through as a plain int; OnHandleData delivers a parameter of the same
        /// name.
        /// </summary>
        [DispId(7)]
        void SetEventRect(
            [In] int LeftX,
            [In] int TopY,
            [In] int RightX,
            [In] int BottomY,
            [In] int EventID);
        [DispId(8)]
        void GetImage(
            [In, MarshalAs(UnmanagedType.BStr)] string bstrPath,
            [In] int Width,
            [In] int Height);
        [DispId(11)]
        void ClearEventRects();
        /// <summary>
        /// ComAliasName keeps the type library's alias for each enum parameter, while the values
        /// marshal as their int values.
        /// </summary>
        [DispId(12)]
        int CreateScreen(
            [In, ComAliasName("EPADINKCTRLLib.ScreenType")] ScreenType stype,
            [In, ComAliasName("EPADINKCTRLLib.ButtonType")] ButtonType btype,
            [In, MarshalAs(UnmanagedType.BStr)] string disptext,
            [In, ComAliasName("EPADINKCTRLLib.FontSize")] FontSize fsize,
            [In] int ScreenID);
        /// <summary>
        /// Light, TextAlignment and ShowCloseButton have setters only, so their current values
        /// cannot be read back through this interface.
        /// </summary>
        [DispId(6)]
        State Light { set; }
        [DispId(9)]
        short PenWidth { get; set; }
        [DispId(13)]
        _TextAlignment TextAlignment { set; }
        [DispId(14)]
        FontNameS FontName { get; set; }
        [DispId(15)]
        int ShowCloseButton { set; }
    }

    /// <summary>
    /// ComImport coclass: constructing it creates the COM object registered under this Guid. Its
    /// extern members have no managed body and are carried out by that object. ComSourceInterfaces
    /// names the outgoing interface in a string ending in two null characters.
    /// </summary>
    [ComImport(), Guid("153F3497-03A4-4DAB-B2BB-FAB40DB66FFC")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComSourceInterfaces("EPADINKCTRLLib._IPadEvents\0\0")]
    public class PadClass : IPad, Pad, _IPadEvents_Event
    {
        /// <summary>
        /// Members repeat IPad's in the same order and with the same DispIds.
        /// </summary>
        [DispId(1)]
        public virtual extern int OpenConnection();
        [DispId(2)]
        public virtual extern void CloseConnection();
        [DispId(3)]
        public virtual extern void SetBitmap(
            [In, MarshalAs(UnmanagedType.BStr)] string bstrPath,
            [In] int Layer,
            [In] int ScreenID);
        [DispId(4)]
        public virtual extern void SetInkRgn(
            [In] int LeftX,
            [In] int TopY,
            [In] int RightX,
            [In] int BottomY);
        [DispId(5)]
        public virtual extern void Clear(
            [In] int Layer,
            [In] int Color);
        [DispId(7)]
        public virtual extern void SetEventRect(
            [In] int LeftX,
            [In] int TopY,
            [In] int RightX,
            [In] int BottomY,
            [In] int EventID);
        [DispId(8)]
        public virtual extern void GetImage(
            [In, MarshalAs(UnmanagedType.BStr)] string bstrPath,
            [In] int Width,
            [In] int Height);
        [DispId(11)]
        public virtual extern void ClearEventRects();
        [DispId(12)]
        public virtual extern int CreateScreen(
            [In, ComAliasName("EPADINKCTRLLib.ScreenType")] ScreenType stype,
            [In, ComAliasName("EPADINKCTRLLib.ButtonType")] ButtonType btype,
            [In, MarshalAs(UnmanagedType.BStr)] string disptext,
            [In, ComAliasName("EPADINKCTRLLib.FontSize")] FontSize fsize,
            [In] int ScreenID);
        [DispId(6)]
        public virtual extern State Light { set; }
        [DispId(9)]
        public virtual extern short PenWidth { get; set; }
        [DispId(13)]
        public virtual extern _TextAlignment TextAlignment { set; }
        [DispId(14)]
        public virtual extern FontNameS FontName { get; set; }
        [DispId(15)]
        public virtual extern int ShowCloseButton { set; }
        /// <summary>
        /// The events come from _IPadEvents_Event; subscribing goes through the connection-point
        /// scheme shown in the event provider.
        /// </summary>
        public virtual extern event _IPadEvents_OnHandleDataEventHandler OnHandleData;
        public virtual extern event _IPadEvents_OnPenMoveEventHandler OnPenMove;
    }
    /// <summary>
    /// Passed as stype to CreateScreen; it has the same values as _ScreenType.
    /// </summary>
    [Guid("AF70CD1D-EA03-44EF-B524-FFE68CFAEE11")]
    public enum ScreenType
    {
        ST_TEXTONLY = 0,
        ST_INPUT = 1,
    }
    /// <summary>
    /// Value written through the Light setter; it has the same values as _State.
    /// </summary>
    [Guid("547ED3A5-8947-431D-B7B3-490737954DEF")]
    public enum State
    {
        S_OFF = 0,
        S_ON = 1,
        S_AUTO = 2,
    }
    /// <summary>
    /// Same names and values as ButtonType, so casting between the two keeps each value.
    /// </summary>
    public enum _ButType
    {
        BT_OK = 0,
        BT_OK_CANCEL = 1,
        BT_OK_CLEAR = 2,
        BT_OK_CANCEL_CLEAR = 3,
        BT_YES_NO = 4,
        BT_YES_NO_CANCEL = 5,
        BT_NEXT = 6,
        BT_PREV_NEXT = 7,
        BT_PREV_NEXT_CLEAR = 8,
        BT_ACCEPT_DECLINE = 9,
        BT_NONE = 10,
        btnDoneOK = 11,
    }
    public enum _FSize
    {
        FS_SMALL = 0,
        FS_MEDIUM = 1,
        FS_LARGE = 2,
    }
    /// <summary>
    /// IDispatch-only: COM invokes sinks by DispIds 1 and 2, which the CLR maps to the sink
    /// helper's methods of the same signatures.
    /// </summary>
    [ComImport()]
    [Guid("F4E3EC07-8772-4694-B568-53E905A2D7D4")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IPadEvents
    {
        [DispId(1)]
        void OnHandleData([In] int x, [In] int y, [In] int ScreenID, [In] int EventID);
        [DispId(2)]
        void OnPenMove([In] int x, [In] int y, [In] int pressure, [In] int fTouch, [In] int fTap, [In] int buttonState, [In] int dwTimeStamp);
    }
    /// <summary>
    /// Parameter lists match the _IPadEvents methods one for one, so the sink forwards arguments
    /// unchanged; ComVisible(false) keeps the delegates out of COM exports.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IPadEvents_OnHandleDataEventHandler([In] int x, [In] int y, [In] int ScreenID, [In] int EventID);
    [ComVisible(false)]
    public delegate void _IPadEvents_OnPenMoveEventHandler([In] int x, [In] int y, [In] int pressure, [In] int fTouch, [In] int fTap, [In] int buttonState, [In] int dwTimeStamp);
    public enum _ScreenType
    {
        ST_TEXTONLY = 0,
        ST_INPUT = 1,
    }
    public enum _State
    {
        S_OFF = 0,
        S_ON = 1,
        S_AUTO = 2,
    }
    /// <summary>
    /// Used directly as the TextAlignment property type, with no aliased counterpart.
    /// </summary>
    public enum _TextAlignment
    {
        VERTICAL_TOP = 0,
        VERTICAL_CENTER = 1,
    }
    /// <summary>
    /// Same names and values as FontNameS.
    /// </summary>
    public enum __MIDL___MIDL_itf_ePadInkCtrl_0000_0001
    {
        ARIAL = 0,
        COURIER = 1,
        MICROSOFT_SANS_SERIF = 2,
        TAHOMA = 3,
        TIMES_NEW_ROMAN = 4,
        VERDANA = 5,
    }
}
