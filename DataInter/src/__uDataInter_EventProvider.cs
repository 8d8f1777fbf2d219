namespace DataInter
{
    using System.Runtime.InteropServices;

    internal sealed partial class __uDataInter_EventProvider
    {
        event __uDataInter_DataReceivedEventHandler __uDataInter_Event.DataReceived
        {
            add { add_DataReceived(value); }
            remove { remove_DataReceived(value); }
        }

        event __uDataInter_ReceptorConnectedEventHandler __uDataInter_Event.ReceptorConnected
        {
            add { add_ReceptorConnected(value); }
            remove { remove_ReceptorConnected(value); }
        }

        event __uDataInter_ReceptorDisconnectedEventHandler __uDataInter_Event.ReceptorDisconnected
        {
            add { add_ReceptorDisconnected(value); }
            remove { remove_ReceptorDisconnected(value); }
        }

        /// <summary>
        /// Called by Dispose: detaches every sink still advised and releases the connection point,
        /// as the last remove_ does. A connection point that is not a COM object holds nothing to release.
        /// </summary>
#pragma warning disable 465
        public void Finalize()
#pragma warning restore 465
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (__uDataInter_SinkHelper helper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                if (Marshal.IsComObject(m_ConnectionPoint))
                    Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
