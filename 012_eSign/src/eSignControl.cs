/*
 * Declares the coclass interfaces for the signing control and its companion objects, and connects
 * the control's connection point to .NET events. eSignControl joins the method interface with
 * __eSignControl_Event. The event provider turns subscribing to and unsubscribing from those four
 * events into add_ and remove_ calls. Each provider's Finalize, under a lock on itself, unadvises
 * every stored sink cookie, releases the connection point if it is a COM object, and clears both
 * fields.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace eSign
{
    /// <summary>The signing control's coclass interface: its methods and its events.</summary>
    [ComImport, Guid("3D283694-FD24-4F43-81CB-BD0C3508B589"), CoClass(typeof(eSignControlClass))]
    public interface eSignControl : _eSignControl, __eSignControl_Event
    {
    }

    /// <summary>
    /// The events of __eSignControl as .NET events; __eSignControl_EventProvider advises the
    /// control for them.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__eSignControl), typeof(__eSignControl_EventProvider))]
    public interface __eSignControl_Event
    {
        /// <summary>
        /// These four events are declared again as extern events on eSignControlClass and forwarded
        /// by the provider below.
        /// </summary>
        event __eSignControl_DblClickEventHandler DblClick;
        event __eSignControl_MouseDownEventHandler MouseDown;
        event __eSignControl_MouseMoveEventHandler MouseMove;
        event __eSignControl_SignCompleteEventHandler SignComplete;
    }

    /// <summary>The signature object's event interface; it has no events.</summary>
    [ComImport, Guid("79BA7289-37E8-11D5-AE5B-0050BAD438CD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __Signature
    {
    }

    /// <summary>
    /// __Signature declares no members, so this event interface is empty, yet its provider still
    /// runs the same Finalize cleanup.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__Signature), typeof(__Signature_EventProvider))]
    public interface __Signature_Event
    {
    }

    /// <summary>
    /// With CoClass on a ComImport interface, writing new CDocInfo() creates CDocInfoClass;
    /// CGrabber and eSignCard work the same way.
    /// </summary>
    [ComImport, Guid("12F4A994-21DD-11D4-AE59-0050BAD438CD"), CoClass(typeof(CDocInfoClass))]
    public interface CDocInfo : IDocInfo
    {
    }

    [ComImport, Guid("F7F8162B-91D7-42E9-A7D0-290FC7EEA16C"), CoClass(typeof(CGrabberClass))]
    public interface CGrabber : IGrabber
    {
    }

    [ComImport, Guid("79BA7286-37E8-11D5-AE5B-0050BAD438CD"), CoClass(typeof(eSignCardClass))]
    public interface eSignCard : _eSignCard
    {
    }

    public partial class eSignControlClass
    {
        /// <summary>
        /// These events have no body here, unlike the provider's explicit events below.
        /// </summary>
        public virtual extern event __eSignControl_DblClickEventHandler DblClick;
        public virtual extern event __eSignControl_MouseDownEventHandler MouseDown;
        public virtual extern event __eSignControl_MouseMoveEventHandler MouseMove;
        public virtual extern event __eSignControl_SignCompleteEventHandler SignComplete;

        /// <summary>
        /// This property is get-only, and its getter is bound with InternalCall.
        /// </summary>
        public virtual extern string OrgDocName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    internal sealed partial class __eSignControl_EventProvider
    {
        /// <summary>
        /// Subscribing passes the handler to add_DblClick and unsubscribing passes it to
        /// remove_DblClick. The other three events follow the same pattern.
        /// </summary>
        event __eSignControl_DblClickEventHandler __eSignControl_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event __eSignControl_MouseDownEventHandler __eSignControl_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event __eSignControl_MouseMoveEventHandler __eSignControl_Event.MouseMove { add { add_MouseMove(value); } remove { remove_MouseMove(value); } }
        event __eSignControl_SignCompleteEventHandler __eSignControl_Event.SignComplete { add { add_SignComplete(value); } remove { remove_SignComplete(value); } }

#pragma warning disable 465
        /// <summary>Unadvises the sinks still advised and lets the connection point go.</summary>
        void Finalize()
        {
            // Locking the provider keeps this cleanup from running at the same time as other code
            // that locks the same object.
            lock (this)
            {
                // A null connection point means cleanup already ran or nothing was connected.
                // Returning here makes a second call do nothing.
                if (m_ConnectionPoint == null)
                    return;
                // Each helper keeps the cookie from its Advise call, and Unadvise needs that
                // cookie to end that one connection.
                foreach (__eSignControl_SinkHelper helper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                // Marshal.ReleaseComObject throws on an object that is not a COM object, so the
                // check guards the release.
                if (Marshal.IsComObject(m_ConnectionPoint))
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                // Clearing both fields makes any later call stop at the null check above.
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
#pragma warning restore 465
    }

    internal sealed partial class __Signature_EventProvider
    {
#pragma warning disable 465
        /// <summary>Unadvises the sinks still advised and lets the connection point go.</summary>
        void Finalize()
        {
            // Same cleanup as the control's provider, applied to __Signature sink helpers.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    return;
                foreach (__Signature_SinkHelper helper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (Marshal.IsComObject(m_ConnectionPoint))
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
#pragma warning restore 465
    }
}
