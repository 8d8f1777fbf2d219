namespace DataInter
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The component's events as .NET events; __uDataInter_EventProvider joins handlers to the
    /// component's connection point for __uDataInter.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__uDataInter), typeof(__uDataInter_EventProvider))]
    public interface __uDataInter_Event
    {
        event __uDataInter_DataReceivedEventHandler DataReceived;
        event __uDataInter_ReceptorConnectedEventHandler ReceptorConnected;
        event __uDataInter_ReceptorDisconnectedEventHandler ReceptorDisconnected;
    }
}
