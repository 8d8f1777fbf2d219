/*
 * Connects .NET event handlers to a COM object's outgoing event interface through the
 * connection-point mechanism. The constructor stores the object as an IConnectionPointContainer,
 * and the first add_ call runs Init, which looks up the connection point and creates the helper
 * list. Each add_ call advises a new sink helper carrying one delegate and keeps its cookie. Each
 * remove_ call unadvises the first helper holding an equal delegate and, when it was the last one,
 * releases the connection point so the next add starts over. All add and remove calls lock on the
 * instance.
 */
using System;

namespace DataInter {
    internal sealed partial class __uDataInter_EventProvider : __uDataInter_Event, IDisposable {
        /// <summary>
        /// Set only by the constructor; Init reads it whenever the connection point has to be
        /// looked up again.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer
              m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per advised handler, in subscription order; null before the first
        /// add and after the last remove.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until the first add and again after the last handler is removed; the add_ methods
        /// test it to decide whether Init must run.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint
              m_ConnectionPoint;
        /// <summary>
        /// Needs the container already set; it replaces the helper list with a fresh empty one, and
        /// the add_ methods call it only while the connection point is null.
        /// </summary>
        private void Init() {
            // Identifies the event interface whose connection point is requested.
            System.Guid _uuid = typeof(__uDataInter).GUID;
            m_ConnectionPointContainer.
              FindConnectionPoint(ref _uuid, out m_ConnectionPoint);
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public void add_DataReceived(__uDataInter_DataReceivedEventHandler
                                       handler) {
            lock(this) {
                if (m_ConnectionPoint == null) Init();

                __uDataInter_SinkHelper helper =
                  new __uDataInter_SinkHelper();
                int cookie;
                // Advise registers the helper with the COM source and returns the cookie that
                // remove_DataReceived later passes to Unadvise; each handler gets its own helper
                // and cookie, so adding the same handler twice yields two subscriptions.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_DataReceivedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        
        public void remove_DataReceived(__uDataInter_DataReceivedEventHandler
                                          handler) {
            lock(this) 
            {
                if (m_aEventSinkHelpers != null) 
                {
                    int cnt = m_aEventSinkHelpers.Count;
                    // cnt is taken before removal, and the loop stops at the first match, so one
                    // call removes one subscription. Example: with helpers [A, B] and handler B, i
                    // = 1 matches, B is removed and unadvised, and since cnt is 2 the connection
                    // point stays.
                    for (int i = 0; i < cnt; i++) 
                    {
                        __uDataInter_SinkHelper helper =
                            (__uDataInter_SinkHelper)
                            m_aEventSinkHelpers[i];
                        if (helper.m_DataReceivedDelegate != null && 
                            helper.m_DataReceivedDelegate.Equals(handler)) 
                        {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // cnt == 1 means the removed helper was the only one left, so the
                            // connection point is released and both fields are reset to null,
                            // letting the next add_ call run Init again.
                            if (cnt == 1) 
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject (m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        
        public void add_ReceptorConnected(__uDataInter_ReceptorConnectedEventHandler
                                            handler) {
            lock(this) {
                if (m_ConnectionPoint == null) Init();

                __uDataInter_SinkHelper helper =
                  new __uDataInter_SinkHelper();
                int cookie;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ReceptorConnectedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        
        public void remove_ReceptorConnected(__uDataInter_ReceptorConnectedEventHandler
                                               handler) {
            lock(this) {
                if (m_aEventSinkHelpers != null) {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++) {
                        __uDataInter_SinkHelper helper =
                          (__uDataInter_SinkHelper)
                            m_aEventSinkHelpers[i];
                        // Only helpers carrying a ReceptorConnected delegate can match; helpers
                        // created for the other events leave this field null and are skipped.
                        if (helper.m_ReceptorConnectedDelegate != null && 
                            helper.m_ReceptorConnectedDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cnt == 1) {
                                System.Runtime.InteropServices.Marshal.
                                  ReleaseComObject (m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }

        public void add_ReceptorDisconnected(__uDataInter_ReceptorDisconnectedEventHandler
                                               handler) {
            lock(this) {
                if (m_ConnectionPoint == null) Init();

                __uDataInter_SinkHelper helper =
                  new __uDataInter_SinkHelper();
                int cookie;
                // Same subscription pattern as add_DataReceived, with the delegate stored in the
                // ReceptorDisconnected field of its own helper.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                helper.m_ReceptorDisconnectedDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
            
        public void remove_ReceptorDisconnected(__uDataInter_ReceptorDisconnectedEventHandler
                                                  handler) {
            lock(this) {
                if (m_aEventSinkHelpers != null) {
                    int cnt = m_aEventSinkHelpers.Count;
                    for (int i = 0; i < cnt; i++) {
                        __uDataInter_SinkHelper helper =
                          (__uDataInter_SinkHelper)
                            m_aEventSinkHelpers[i];
                        if (helper.m_ReceptorDisconnectedDelegate != null && 
                            helper.m_ReceptorDisconnectedDelegate.Equals(handler)) {
                            m_aEventSinkHelpers.RemoveAt(i);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (cnt == 1) {
                                System.Runtime.InteropServices.Marshal.
                                  ReleaseComObject (m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        /// <summary>
        /// The argument must implement IConnectionPointContainer, or the cast throws
        /// InvalidCastException; no connection point is looked up until the first handler is added.
        /// </summary>
        public __uDataInter_EventProvider (object pConnectionPointCont) {
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)
                pConnectionPointCont;
        }
        public void Dispose() {
            // Calls the class's Finalize method directly, then tells the garbage collector not to
            // run the finalizer for this instance afterward.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
}
