/*
 * Connects .NET code to an eSign COM control and its helper objects through COM interop. For each
 * of the control's four events, an add_ call finds the control's connection point the first time
 * it is needed, registers a new sink helper with Advise and keeps that helper in a list. When the
 * event fires, COM calls the helper's method, which invokes the one delegate stored in it. A
 * remove_ call finds the first helper holding an equal delegate and unadvises it with its cookie;
 * once the last helper goes it releases the connection point, so the next add starts again from
 * Init.
 */
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System;

namespace eSign
{
    /// <summary>
    /// Sink object for the __Signature source interface; it carries only the cookie that Advise
    /// returns, so it has no delegates to call.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __Signature_SinkHelper : __Signature
    {
        /// <summary>
        /// Cookie returned by IConnectionPoint.Advise for this sink; Unadvise needs the same value
        /// to disconnect it.
        /// </summary>
        public int m_dwCookie;
        internal __Signature_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }
    internal sealed partial class __Signature_EventProvider : __Signature_Event, IDisposable
    {
        /// <summary>
        /// Cast from the object passed to the constructor; a failed cast throws there, before any
        /// event is hooked.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Every sink helper advised so far; null until Init runs and reset to null when the last
        /// one is removed.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Found lazily by Init; a null value is what tells an add_ method to call Init again.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Looks up the connection point for the event interface below and starts a fresh, empty
        /// helper list.
        /// </summary>
        void Init()
        {
            Guid eventsGuid = new Guid("79BA7289-37E8-11D5-AE5B-0050BAD438CD");
            m_ConnectionPointContainer.FindConnectionPoint(
                ref eventsGuid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Stores the container only; no connection point is looked up until the first event
        /// subscription.
        /// </summary>
        public __Signature_EventProvider(object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // Runs the provider's Finalize cleanup first, then tells the garbage collector not to
            // run that finalizer again for this object.
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
namespace eSign
{
    /// <summary>
    /// Sink object that COM calls when the control raises an event; each instance is advised
    /// separately and forwards to at most one non-null delegate.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __eSignControl_SinkHelper : __eSignControl
    {
        /// <summary>
        /// Cookie from Advise, kept so the matching remove_ method can pass it to Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Set only by add_DblClick; a helper made by another add_ method leaves this null, so
        /// remove_DblClick skips it.
        /// </summary>
        public __eSignControl_DblClickEventHandler m_DblClickDelegate;
        public void DblClick()
        {
            // Reading the field into a local first means the null check and the call see the same
            // delegate even if the field changes between them.
            __eSignControl_DblClickEventHandler h = m_DblClickDelegate;
            if (h != null)
                h();
        }
        public __eSignControl_MouseDownEventHandler m_MouseDownDelegate;
        public void MouseDown()
        {
            __eSignControl_MouseDownEventHandler h = m_MouseDownDelegate;
            if (h != null)
                h();
        }
        public __eSignControl_MouseMoveEventHandler m_MouseMoveDelegate;
        public void MouseMove()
        {
            __eSignControl_MouseMoveEventHandler h = m_MouseMoveDelegate;
            if (h != null)
                h();
        }
        public __eSignControl_SignCompleteEventHandler m_SignCompleteDelegate;
        public void SignComplete()
        {
            __eSignControl_SignCompleteEventHandler h = m_SignCompleteDelegate;
            if (h != null)
                h();
        }
        /// <summary>
        /// Starts with no cookie and no delegates; the add_ method that creates the helper fills in
        /// exactly one delegate after Advise succeeds.
        /// </summary>
        internal __eSignControl_SinkHelper()
        {
            m_dwCookie = 0;
            m_DblClickDelegate = null;
            m_MouseDownDelegate = null;
            m_MouseMoveDelegate = null;
            m_SignCompleteDelegate = null;
        }
    }
    internal sealed partial class __eSignControl_EventProvider : __eSignControl_Event, IDisposable
    {
        /// <summary>
        /// Cast from the constructor argument; the control object must implement
        /// IConnectionPointContainer or construction throws.
        /// </summary>
        IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Helpers for every subscribed event, in subscription order; null before the first add and
        /// after the last remove.
        /// </summary>
        ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add and after the last remove; each add_ method tests it to decide
        /// whether to call Init.
        /// </summary>
        IConnectionPoint m_ConnectionPoint;
        void Init()
        {
            // Same GUID as the __eSignControl interface declared below, so the connection point
            // found is the one that calls that interface.
            Guid eventsGuid = new Guid("B380C0DF-B34A-4221-A163-2CE49EF15030");
            m_ConnectionPointContainer.FindConnectionPoint(
                ref eventsGuid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }
        /// <summary>
        /// Each call advises a new helper, so adding the same delegate twice makes two sinks and it
        /// runs twice per event.
        /// </summary>
        public void add_DblClick(__eSignControl_DblClickEventHandler h)
        {
            // Locking on the provider serializes every add and remove, keeping the helper list and
            // connection point consistent with each other.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                __eSignControl_SinkHelper helper = new __eSignControl_SinkHelper();
                int cookie;
                // The sink is registered before its delegate is set; an event arriving in that gap
                // reaches a null delegate, which DblClick skips. If Advise throws, the helper is
                // never added to the list.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DblClickDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        /// <summary>
        /// Removes only the first helper whose DblClick delegate equals h; if none matches, nothing
        /// changes.
        /// </summary>
        public void remove_DblClick(__eSignControl_DblClickEventHandler h)
        {
            lock (this)
            {
                // A null list means no handler is subscribed, so there is nothing to unadvise.
                if (m_aEventSinkHelpers == null)
                    return;
                // Count is taken before removal; cnt of 1 means the helper being removed is the
                // last one.
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    __eSignControl_SinkHelper helper = (__eSignControl_SinkHelper)m_aEventSinkHelpers[index];
                    if ((helper.m_DblClickDelegate != null) &&
                       (helper.m_DblClickDelegate.Equals(h)))
                    {
                        // The loop breaks right after this removal, so the shifted indices are
                        // never read.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        // Example: after adding DblClick and MouseDown handlers cnt is 2, so
                        // removing DblClick keeps the connection; removing MouseDown next sees cnt
                        // 1 and releases it.
                        if (cnt <= 1)
                        {
                            // Releasing and nulling both fields means a later add_ call finds a
                            // null connection point and runs Init again.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Same pattern as add_DblClick, but the new helper carries only a MouseDown delegate.
        /// </summary>
        public void add_MouseDown(__eSignControl_MouseDownEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                __eSignControl_SinkHelper helper = new __eSignControl_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseDownDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        /// <summary>
        /// Matches only helpers whose MouseDown delegate equals h, so helpers made for other events
        /// are never removed here.
        /// </summary>
        public void remove_MouseDown(__eSignControl_MouseDownEventHandler h)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    __eSignControl_SinkHelper helper = (__eSignControl_SinkHelper)m_aEventSinkHelpers[index];
                    if ((helper.m_MouseDownDelegate != null) &&
                       (helper.m_MouseDownDelegate.Equals(h)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (cnt <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Same pattern as add_DblClick, but the new helper carries only a MouseMove delegate.
        /// </summary>
        public void add_MouseMove(__eSignControl_MouseMoveEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                __eSignControl_SinkHelper helper = new __eSignControl_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_MouseMoveDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        /// <summary>
        /// Matches only helpers whose MouseMove delegate equals h; the connection point is released
        /// when the removed helper was the last in the list.
        /// </summary>
        public void remove_MouseMove(__eSignControl_MouseMoveEventHandler h)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    __eSignControl_SinkHelper helper = (__eSignControl_SinkHelper)m_aEventSinkHelpers[index];
                    if ((helper.m_MouseMoveDelegate != null) &&
                       (helper.m_MouseMoveDelegate.Equals(h)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (cnt <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Same pattern as add_DblClick, but the new helper carries only a SignComplete delegate.
        /// </summary>
        public void add_SignComplete(__eSignControl_SignCompleteEventHandler h)
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                    Init();
                __eSignControl_SinkHelper helper = new __eSignControl_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_SignCompleteDelegate = h;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        /// <summary>
        /// Matches only helpers whose SignComplete delegate equals h; an unknown handler or an
        /// empty list leaves everything unchanged.
        /// </summary>
        public void remove_SignComplete(__eSignControl_SignCompleteEventHandler h)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                    return;
                int cnt = m_aEventSinkHelpers.Count;
                for (int index = 0; index < cnt; index++)
                {
                    __eSignControl_SinkHelper helper = (__eSignControl_SinkHelper)m_aEventSinkHelpers[index];
                    if ((helper.m_SignCompleteDelegate != null) &&
                       (helper.m_SignCompleteDelegate.Equals(h)))
                    {
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                        if (cnt <= 1)
                        {
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        /// <summary>
        /// Stores the container only; the connection point is looked up by the first add_ call.
        /// </summary>
        public __eSignControl_EventProvider(object container)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        public void Dispose()
        {
            // Runs the provider's Finalize cleanup, then stops the garbage collector from
            // finalizing this object again.
            Finalize();
            GC.SuppressFinalize(this);
        }
    }
}
namespace eSign
{
    [Guid("12F4A97B-21DD-11D4-AE59-0050BAD438CD")]
    public enum AppearanceConstants
    {
        esFlat = 0,
        es3D = 1,
    }
    [Guid("12F4A97A-21DD-11D4-AE59-0050BAD438CD")]
    public enum BorderStyleConstants
    {
        esNone = 0,
        esFixedSingle = 1,
    }
    /// <summary>
    /// Imported COM class; creating it creates the COM object registered under this GUID, and each
    /// extern member calls into that object.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None),
        Guid("12F4A995-21DD-11D4-AE59-0050BAD438CD")]
    public class CDocInfoClass : IDocInfo, CDocInfo
    {
        /// <summary>
        /// SignObj is passed by reference as a COM interface, so the callee may hand back a
        /// different grabber in it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string DocID([In, Out, MarshalAs(UnmanagedType.Interface)] ref IGrabber SignObj);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        public virtual extern void FeedGrabber([In, Out, MarshalAs(UnmanagedType.Interface)] ref IGrabber SignObj);

        [DispId(0x60020003)]
        public virtual extern byte Version { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Imported COM class for the grabber; its members call into the COM object registered under
    /// this GUID.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None),
        Guid("12F4A96E-21DD-11D4-AE59-0050BAD438CD")]
    public class CGrabberClass : IGrabber, CGrabber
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetParent();

        /// <summary>
        /// The array is passed in and out by reference, so the callee can read the caller's bytes
        /// and replace the array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        public virtual extern void GrabBytes([In, Out] ref Array NextFeed);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020003)]
        public virtual extern void FinishGrab();

        [DispId(0x60020004)]
        public virtual extern string OrgDocName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }

    /// <summary>
    /// Same names and values as the first __MIDL enum below.
    /// </summary>
    public enum FILETYPE
    {
        BMP = 0,
        JPEG = 1,
    }
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual), Guid("12F4A994-21DD-11D4-AE59-0050BAD438CD")]
    public interface IDocInfo
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string DocID([In, Out, MarshalAs(UnmanagedType.Interface)] ref IGrabber SignObj);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        void FeedGrabber([In, Out, MarshalAs(UnmanagedType.Interface)] ref IGrabber SignObj);
        /// <summary>The version of the hashing the document's hasher does.</summary>
        [DispId(0x60020003)]
        byte Version { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("F7F8162B-91D7-42E9-A7D0-290FC7EEA16C")]
    public interface IGrabber
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020001)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetParent();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020002)]
        void GrabBytes([In, Out] ref Array NextFeed);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(0x60020003)]
        void FinishGrab();
        /// <summary>The name the signed part of the document goes by: the TagData the control was given.</summary>
        [DispId(0x60020004)]
        string OrgDocName { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
    public enum _HashType
    {
        Standard = 0,
        Custom = 1,
        None = 2,
    }
    /// <summary>
    /// Same members and values as FILETYPE.
    /// </summary>
    public enum __MIDL___MIDL_itf_eSignViewer_0000_0001
    {
        BMP = 0,
        JPEG = 1,
    }
    public enum __MIDL___MIDL_itf_eSignViewer_0128_0001
    {
        esSignNow = 1,
        esStandardize = 2,
        esImportSign = 3,
        esNoRestrict = 4,
    }
    public enum __MIDL___MIDL_itf_eSignViewer_0128_0002
    {
        esNone = 0,
        esFixedSingle = 1,
    }
    /// <summary>
    /// Same members and values as AppearanceConstants.
    /// </summary>
    public enum __MIDL___MIDL_itf_eSignViewer_0128_0003
    {
        esFlat = 0,
        es3D = 1,
    }
    /// <summary>
    /// Dispatch-only event interface the control calls on its sinks; the dispatch IDs 1 to 4 pick
    /// which helper method runs.
    /// </summary>
    [ComImport]
    [Guid("B380C0DF-B34A-4221-A163-2CE49EF15030"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FHidden)]
    public interface __eSignControl
    {
        /// <summary>
        /// PreserveSig keeps the method signature exactly as declared, with no HRESULT translation.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(1)]
        void DblClick();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(2)]
        void MouseDown();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(3)]
        void MouseMove();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(4)]
        void SignComplete();
    }
    /// <summary>
    /// The event delegates take no arguments, so handlers learn only that an event happened, not
    /// where the mouse was.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __eSignControl_DblClickEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __eSignControl_MouseDownEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __eSignControl_MouseMoveEventHandler();

    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __eSignControl_SignCompleteEventHandler();

    /// <summary>
    /// Dual interface with a single method, Show, called through dispatch ID 1.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FHidden), Guid("79BA7286-37E8-11D5-AE5B-0050BAD438CD")]
    public interface _eSignCard
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void Show();
    }
}
