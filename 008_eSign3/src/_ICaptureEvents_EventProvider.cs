/*
 * Connects .NET handlers to a COM object's connection point for the double-click, mouse down, move
 * and up, sign-complete status and first-touch events. Each add_ method takes the provider's lock,
 * finds the connection point on first use, wraps the handler in a new sink helper, advises it and
 * keeps that helper in a list. Each remove_ method finds the first helper holding an equal
 * delegate, unadvises it by its cookie, and releases the connection point when the last helper
 * goes. The constructor only stores the container, so no COM lookup happens until the first add.
 */
namespace eSign3
{
	using Microsoft.Win32;
	using System;
	using System.Collections;
	using System.Reflection;
	using System.Threading;
	using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    sealed partial class _ICaptureEvents_EventProvider : _ICaptureEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and used only by Init to look up the connection point.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per active subscription; it is null before the first add and again
        /// after the last remove.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init runs and after the last helper is removed, which is how the add methods
        /// know to call Init again.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Must run before any Advise call; the add methods call it under the lock whenever the
		/// connection point is null.
		/// </summary>
		private void Init()
		{
			// Builds the events interface identifier from a fixed 16-byte array and passes it by
			// ref, as FindConnectionPoint requires.
			Guid eventsInterfaceId = new Guid(new byte[] { 19, 70, 186, 50, 188, 156, 221, 74, 141, 89, 57, 173, 149, 248, 235, 173 });
			m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out m_ConnectionPoint);
			// Starts a fresh, empty helper list each time a new connection point is obtained.
			m_aEventSinkHelpers = new ArrayList();
		}

        /// <summary>
        /// Every call makes its own sink helper and its own Advise, so adding the same handler
        /// twice gives two cookies and needs two removes.
        /// </summary>
        public void add_DblClick(_ICaptureEvents_DblClickEventHandler handler)
        {
			// Locking on the provider makes add and remove calls on all six events run one at a
			// time.
			Monitor.Enter(this);
			try
			{
				// Happens on the first subscription and again after the last one was removed.
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
				int cookie = 0;
				// The cookie from Advise is the only key Unadvise accepts later, so it is stored
				// on the helper.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				// The delegate is set after Advise; an event that arrives in between finds a null
				// delegate and the helper ignores it.
				sinkHelper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				// Runs even when Init or Advise throws, so the lock is never left held.
				Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Removes at most one subscription per call; a handler that matches no helper, or a call
        /// made when no helper exists, changes nothing.
        /// </summary>
        public void remove_DblClick(_ICaptureEvents_DblClickEventHandler handler)
        {
			Monitor.Enter(this);
			try
			{
				// Null here means no subscriptions are active, so there is nothing to unadvise.
				if (m_aEventSinkHelpers != null)
				{
					// The count is read before RemoveAt, so a value of 1 means the list held only
					// the helper being removed.
					int count = m_aEventSinkHelpers.Count;
					for(int i = 0; i < count; i++)
					{
						_ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper) m_aEventSinkHelpers[i];
						// Delegate equality means the same method on the same target; helpers
						// created for other events leave this field null and are skipped.
						if (sinkHelper.m_DblClickDelegate != null && sinkHelper.m_DblClickDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							// Unadvise uses the cookie saved when this helper was added.
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							// Example: with one subscription, count is 1, the helper is removed,
							// and the connection point is released and both fields reset to null,
							// so the next add calls Init again.
							if (count == 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Stops after the first match, so a handler added twice stays
							// subscribed once.
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}

        /// <summary>
        /// Same pattern as add_DblClick, but the handler goes into the helper's mouse-down field.
        /// </summary>
        public void add_MouseDown(_ICaptureEvents_MouseDownEventHandler handler)
        {
			Monitor.Enter(this);
			try
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
			finally
			{
				Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Matches only helpers whose mouse-down field holds an equal delegate, then unadvises the
        /// first one found.
        /// </summary>
        public void remove_MouseDown(_ICaptureEvents_MouseDownEventHandler handler)
        {
			Monitor.Enter(this);
			try
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					for(int i = 0; i < count; i++)
					{
						_ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper) m_aEventSinkHelpers[i];
						if (sinkHelper.m_MouseDownDelegate != null && sinkHelper.m_MouseDownDelegate.Equals(handler))
						{
							m_aEventSinkHelpers.RemoveAt(i);
							m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
							if (count == 1)
							{
								// Reached only when the removed helper was the last one in the
								// list.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
        }

        /// <summary>
        /// Same pattern as the other add methods, storing the handler in the mouse-move field.
        /// </summary>
        public void add_MouseMove(_ICaptureEvents_MouseMoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MouseMoveDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose mouse-move field equals the handler.
        /// </summary>
        public void remove_MouseMove(_ICaptureEvents_MouseMoveEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sinkHelper.m_MouseMoveDelegate != null && sinkHelper.m_MouseMoveDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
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
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, storing the handler in the mouse-up field.
        /// </summary>
        public void add_MouseUp(_ICaptureEvents_MouseUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_MouseUpDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose mouse-up field equals the handler.
        /// </summary>
        public void remove_MouseUp(_ICaptureEvents_MouseUpEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sinkHelper.m_MouseUpDelegate != null && sinkHelper.m_MouseUpDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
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
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same pattern, storing a handler that receives the integer sign status.
        /// </summary>
        public void add_SignCompleteStatus(_ICaptureEvents_SignCompleteStatusEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_SignCompleteStatusDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose sign-complete field equals the handler.
        /// </summary>
        public void remove_SignCompleteStatus(_ICaptureEvents_SignCompleteStatusEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sinkHelper.m_SignCompleteStatusDelegate != null && sinkHelper.m_SignCompleteStatusDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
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
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// Same pattern, storing the handler in the first-touch field.
        /// </summary>
        public void add_OnFirstTouch(_ICaptureEvents_OnFirstTouchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                _ICaptureEvents_SinkHelper sinkHelper = new _ICaptureEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(sinkHelper, out cookie);
                sinkHelper.m_dwCookie = cookie;
                sinkHelper.m_OnFirstTouchDelegate = handler;
                m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose first-touch field equals the handler.
        /// </summary>
        public void remove_OnFirstTouch(_ICaptureEvents_OnFirstTouchEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _ICaptureEvents_SinkHelper sinkHelper = (_ICaptureEvents_SinkHelper)m_aEventSinkHelpers[i];
                        if (sinkHelper.m_OnFirstTouchDelegate != null && sinkHelper.m_OnFirstTouchDelegate.Equals(handler))
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                            if (count == 1)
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
            finally
            {
                Monitor.Exit(this);
            }
        }
        /// <summary>
        /// The cast throws InvalidCastException if the container does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public _ICaptureEvents_EventProvider(Object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer) container;
		}

		/// <summary>
		/// Gets the Finalize method by reflection and invokes it directly.
		/// </summary>
		public void Dispose()
		{
			GetType().GetMethod("Finalize", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(this, null);
            // Asks the runtime not to call the finalizer again for this object.
            GC.SuppressFinalize(this);
		}
    }
}
