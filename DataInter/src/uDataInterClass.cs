namespace DataInter
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Exposes the COM control as a managed class, combining the _uDataInter members with three
    /// events. Each member is extern and marked InternalCall, so its body lives in the COM object
    /// named by the Guid. The events use the three delegate types declared alongside, matching the
    /// methods of __uDataInter, which ComSourceInterfaces names as the event source interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("DataInter.__uDataInter\0\0"), TypeLibType(TypeLibTypeFlags.FControl)]
    [ComImport, Guid("C020AC8D-ACC2-4B71-83A3-787D3A29A64E")]
    public class uDataInterClass : _uDataInter, uDataInter, __uDataInter_Event
    {
        /// <summary>
        /// Dispatch IDs match those in _uDataInter, so both views reach the same COM members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        public virtual extern bool Connect([In] int ChannelNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        public virtual extern void Finish();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        public virtual extern bool SendData([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Data, [In, Optional] bool BlockToSelf);
        [DispId(0x60030006)]
        public virtual extern int Receptors { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Handlers get Data by reference, and an assignment to it flows back to the event source.
        /// </summary>
        public virtual extern event __uDataInter_DataReceivedEventHandler DataReceived;
        public virtual extern event __uDataInter_ReceptorConnectedEventHandler ReceptorConnected;
        public virtual extern event __uDataInter_ReceptorDisconnectedEventHandler ReceptorDisconnected;
    }
}
