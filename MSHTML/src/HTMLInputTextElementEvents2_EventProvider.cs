/*
 * Exposes a text input's onchange notification as a .NET event by registering sink objects on the
 * element's connection point. The constructor only keeps the element as an
 * IConnectionPointContainer, and the connection point is looked up on the first added handler.
 * Each added handler gets its own sink and cookie, so removing one unadvises only that sink, while
 * Dispose unadvises all that remain. Adding, removing and disposing all lock the provider.
 */
namespace MSHTML
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The events of a text input as .NET events; HTMLInputTextElementEvents2_EventProvider joins the
    /// handlers to the element's connection point for HTMLInputTextElementEvents2.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(HTMLInputTextElementEvents2), typeof(HTMLInputTextElementEvents2_EventProvider))]
    public interface HTMLInputTextElementEvents2_Event
    {
        event HTMLInputTextElementEvents2_onchangeEventHandler onchange;
    }

    /// <summary>
    /// Made on an element (its IConnectionPointContainer): each handler added gets a sink helper of
    /// its own, advised on the element's connection point, and removing it unadvises that sink.
    /// </summary>
    public sealed class HTMLInputTextElementEvents2_EventProvider : HTMLInputTextElementEvents2_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;

        public HTMLInputTextElementEvents2_EventProvider(object pConnectionPointCont)
        {
            // Throws InvalidCastException when the object is not a connection point container;
            // nothing is advised yet.
            m_ConnectionPointContainer = (IConnectionPointContainer)pConnectionPointCont;
        }

        private void Init()
        {
            Guid events = typeof(HTMLInputTextElementEvents2).GUID;
            // The GUID of HTMLInputTextElementEvents2 picks which of the element's connection
            // points is used.
            m_ConnectionPointContainer.FindConnectionPoint(ref events, out m_ConnectionPoint);
            m_aEventSinkHelpers = new ArrayList();
        }

        public event HTMLInputTextElementEvents2_onchangeEventHandler onchange
        {
            add
            {
                lock (this)
                {
                    // Runs on the first add, and again after Dispose has cleared both fields.
                    if (m_ConnectionPoint == null) Init();
                    HTMLInputTextElementEvents2_SinkHelper helper = new HTMLInputTextElementEvents2_SinkHelper();
                    int cookie;
                    // If Advise throws, the helper is never added to the list.
                    m_ConnectionPoint.Advise(helper, out cookie);
                    helper.m_dwCookie = cookie;
                    helper.m_onchangeDelegate = value;
                    m_aEventSinkHelpers.Add(helper);
                }
            }
            remove
            {
                lock (this)
                {
                    // Removing before any add, or after Dispose, does nothing.
                    if (m_aEventSinkHelpers == null) return;
                    foreach (HTMLInputTextElementEvents2_SinkHelper helper in m_aEventSinkHelpers)
                    {
                        if (helper.m_onchangeDelegate != null && helper.m_onchangeDelegate.Equals(value))
                        {
                            // Returning straight after Remove is required, because continuing the
                            // foreach over the changed list would throw. Only the first matching
                            // sink is removed, so a handler added twice needs two removals.
                            m_aEventSinkHelpers.Remove(helper);
                            m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            return;
                        }
                    }
                }
            }
        }

        /// <summary>Unadvises every sink still advised.</summary>
        public void Dispose()
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null) return;
                foreach (HTMLInputTextElementEvents2_SinkHelper helper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                m_aEventSinkHelpers = null;
                // Clearing the connection point makes the next add run Init again.
                m_ConnectionPoint = null;
            }
        }
    }
}
