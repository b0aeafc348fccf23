/*
 * Connects a COM object's outgoing event interface to five .NET events. Each handler added to any
 * of the events gets its own sink object, advised on a single connection point. That connection
 * point is looked up from the container passed to the constructor the first time any handler is
 * added. Sinks for all five events share one list, so the connection point is released only when
 * the last sink of any kind is removed or when Dispose runs. Every add, remove and Dispose takes
 * the lock on this instance, and after a full teardown the next add looks the connection point up
 * again.
 */
#pragma warning disable 1591

namespace ePadLSActiveXLib
{
    /// <summary>
    /// This is the private ConnectionPoint Container class that manages the Connections for _DePadLSActiveXEvents
    /// </summary>
    internal sealed class _DePadLSActiveXEvents_EventProvider : global::System.IDisposable, global::ePadLSActiveXLib._DePadLSActiveXEvents_Event {
        
        /// <summary>
        /// The container that connection points are requested from. It is assigned only in the
        /// constructor and is reused for each new lookup after a teardown.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        /// <summary>
        /// Holds one sink helper per added handler, across all five events. Its count decides
        /// whether a removal also releases the connection point. It is null before the first add
        /// and after a teardown.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        /// <summary>
        /// Obtained lazily by Init, and null means no sinks are advised. It is set and cleared
        /// together with the helper list, so remove and Dispose use it without a separate null
        /// check once the list or the point is known to be present.
        /// </summary>
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Runs under the lock, only from an add accessor that finds no connection point. It pairs
        /// the new connection point with a fresh empty list for the sinks that will be advised on
        /// it.
        /// </summary>
        private void Init() {
            // The ID of the outgoing interface whose connection point is wanted, built from 16 raw
            // bytes.
            global::System.Guid eventsInterfaceId = new global::System.Guid(new byte[] {
                        221,
                        56,
                        67,
                        88,
                        21,
                        117,
                        8,
                        71,
                        191,
                        86,
                        219,
                        199,
                        149,
                        218,
                        105,
                        103});
            // If the container has no connection point for that interface, the call fails with an
            // exception that leaves the add accessor. The finally block still releases the lock.
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsInterfaceId, out this.m_ConnectionPoint);
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }
        
        /// <summary>
        /// The five events share one pattern; only the delegate field set and matched on the sink
        /// helper differs.
        /// </summary>
        public event _DePadLSActiveXEvents_FirePadDataEventHandler FirePadData {
            add {
                // Locks on this instance, the same lock every accessor and Dispose take, so the
                // list and the connection point change on one thread at a time.
                System.Threading.Monitor.Enter(this);
                try {
                    // The first handler of any event, or the first after a teardown, triggers the
                    // lookup.
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    // A new sink is created per handler, so adding the same delegate twice advises
                    // two sinks and needs two removals.
                    global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkObject = new global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper();
                    int cookie = 0;
                    // Advise hands the sink to the COM object and returns a cookie naming this
                    // connection, which Unadvise needs later. If Advise throws, the sink never
                    // reaches the list.
                    this.m_ConnectionPoint.Advise(sinkObject, out cookie);
                    sinkObject.m_dwCookie = cookie;
                    // Only this event's delegate is stored on the sink. Remove finds the sink
                    // again by comparing this field.
                    sinkObject.m_FirePadDataDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkObject);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Removes only the first sink whose FirePadData delegate equals the value. A value
            // that was never added, or a call made when no list exists, changes nothing.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        // Taken once before the loop, and it counts the sinks of every event, not
                        // just this one.
                        int helperCnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < helperCnt); i = (i + 1)) {
                            global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper = ((global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            // Delegate Equals compares target and method, so a new delegate made
                            // from the same method and object still matches. Sinks with no
                            // FirePadData delegate are passed over.
                            if (((sinkHelper.m_FirePadDataDelegate != null) 
                                        && sinkHelper.m_FirePadDataDelegate.Equals(value))) {
                                // The loop breaks right after this step, so removing an element
                                // inside the loop cannot skip or overrun elements.
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                // Example: handlers A and B are added, giving list [sA, sB].
                                // Removing A sees helperCnt 2, unadvises sA and keeps the
                                // connection point. Removing B then sees 1 and falls through to
                                // the teardown below.
                                if ((helperCnt > 1)) {
                                    break;
                                }
                                // The last sink is gone, so the COM reference to the connection
                                // point is released and both fields are cleared. The next add then
                                // runs Init again.
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same add and remove logic as FirePadData, keyed on the WidgetCheck delegate field.
        /// </summary>
        public event _DePadLSActiveXEvents_WidgetCheckEventHandler WidgetCheck {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkObject = new global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkObject, out cookie);
                    sinkObject.m_dwCookie = cookie;
                    sinkObject.m_WidgetCheckDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkObject);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Because the list is shared, removing the last WidgetCheck handler while a handler
            // for another event remains unadvises only this one sink.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        int helperCnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < helperCnt); i = (i + 1)) {
                            global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper = ((global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((sinkHelper.m_WidgetCheckDelegate != null) 
                                        && sinkHelper.m_WidgetCheckDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((helperCnt > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern again, keyed on the WidgetPress delegate field.
        /// </summary>
        public event _DePadLSActiveXEvents_WidgetPressEventHandler WidgetPress {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkObject = new global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkObject, out cookie);
                    sinkObject.m_dwCookie = cookie;
                    sinkObject.m_WidgetPressDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkObject);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // Removal stops at the first match, so when a delegate was added twice, one call
            // leaves the second sink advised.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        int helperCnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < helperCnt); i = (i + 1)) {
                            global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper = ((global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((sinkHelper.m_WidgetPressDelegate != null) 
                                        && sinkHelper.m_WidgetPressDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((helperCnt > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, keyed on the KeyboardOutput delegate field.
        /// </summary>
        public event _DePadLSActiveXEvents_KeyboardOutputEventHandler KeyboardOutput {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkObject = new global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkObject, out cookie);
                    sinkObject.m_dwCookie = cookie;
                    sinkObject.m_KeyboardOutputDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkObject);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // A remove made after Dispose or a full teardown finds a null list and does nothing.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        int helperCnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < helperCnt); i = (i + 1)) {
                            global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper = ((global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((sinkHelper.m_KeyboardOutputDelegate != null) 
                                        && sinkHelper.m_KeyboardOutputDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((helperCnt > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Same pattern, keyed on the PinpadOutput delegate field.
        /// </summary>
        public event _DePadLSActiveXEvents_PinpadOutputEventHandler PinpadOutput {
            add {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkObject = new global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper();
                    int cookie = 0;
                    this.m_ConnectionPoint.Advise(sinkObject, out cookie);
                    sinkObject.m_dwCookie = cookie;
                    sinkObject.m_PinpadOutputDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkObject);
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
            // A helperCnt of 1 together with a match means the last sink of any event is going,
            // and that releases the connection point.
            remove {
                System.Threading.Monitor.Enter(this);
                try {
                    if ((this.m_aEventSinkHelpers != null)) {
                        int helperCnt = m_aEventSinkHelpers.Count;
                        for (int i = 0; (i < helperCnt); i = (i + 1)) {
                            global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper = ((global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper)(this.m_aEventSinkHelpers[i]));
                            if (((sinkHelper.m_PinpadOutputDelegate != null) 
                                        && sinkHelper.m_PinpadOutputDelegate.Equals(value))) {
                                this.m_aEventSinkHelpers.RemoveAt(i);
                                this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                if ((helperCnt > 1)) {
                                    break;
                                }
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                                break;
                            }
                        }
                    }
                }
                finally {
                    System.Threading.Monitor.Exit(this);
                }
            }
        }
        
        /// <summary>
        /// Nothing is called on the COM object here; the connection point lookup waits until the
        /// first handler is added.
        /// </summary>
        public _DePadLSActiveXEvents_EventProvider(object connectionPointContainer) {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// A second call finds a null connection point and does nothing inside the lock.
        /// </summary>
        public void Dispose() {
            // Unadvises the sinks still advised and lets the connection point go, as removing the
            // last handler does.
            System.Threading.Monitor.Enter(this);
            try {
                // A null connection point means no sinks are advised, either because none were
                // added or because a teardown already ran.
                if ((this.m_ConnectionPoint != null)) {
                    // Each sink's cookie is unadvised in list order. The list itself is not
                    // emptied here, only dropped below.
                    foreach (global::ePadLSActiveXLib._DePadLSActiveXEvents_SinkHelper sinkHelper in this.m_aEventSinkHelpers) {
                        this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                    }
                    // The connection point is released only after every sink has been unadvised
                    // through it.
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                    this.m_aEventSinkHelpers = null;
                }
            }
            finally {
                System.Threading.Monitor.Exit(this);
            }
            // Runs outside the lock, after the teardown has finished.
            System.GC.SuppressFinalize(this);
        }
    }
}
