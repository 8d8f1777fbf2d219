/*
 * Implements the COM event interface as a sink that forwards each incoming event call to the
 * delegate held in the matching public field. A caller assigns those fields after construction.
 * While a field is null, the matching event call returns without doing anything. m_dwCookie is
 * only set to zero here and is not read by this class.
 */
using System.Runtime.InteropServices;

namespace DataInter
{
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __uDataInter_SinkHelper : __uDataInter
    {
        public int m_dwCookie;
        public __uDataInter_DataReceivedEventHandler m_DataReceivedDelegate;
        public __uDataInter_ReceptorConnectedEventHandler m_ReceptorConnectedDelegate;
        public __uDataInter_ReceptorDisconnectedEventHandler m_ReceptorDisconnectedDelegate;

        /// <summary>
        /// Internal, so only code in this assembly creates sinks; every field starts empty.
        /// </summary>
        internal __uDataInter_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_DataReceivedDelegate = null;
            this.m_ReceptorConnectedDelegate = null;
            this.m_ReceptorDisconnectedDelegate = null;
        }

        public void DataReceived(ref string Data)
        {
            if (this.m_DataReceivedDelegate != null)
            {
                // Data goes by reference, so a handler's replacement string is what the COM caller
                // gets back.
                this.m_DataReceivedDelegate(ref Data);
            }
        }

        public void ReceptorConnected()
        {
            if (this.m_ReceptorConnectedDelegate != null)
            {
                this.m_ReceptorConnectedDelegate();
            }
        }

        public void ReceptorDisconnected()
        {
            if (this.m_ReceptorDisconnectedDelegate != null)
            {
                this.m_ReceptorDisconnectedDelegate();
            }
        }
    }
}
