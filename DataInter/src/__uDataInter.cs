/*
 * Declares the dispatch-only COM event interface whose three methods are called when data is
 * received and when a receptor connects or disconnects.
 */
namespace DataInter
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable), Guid("44E4ACC3-BF01-489D-83C4-C3FA40CC8714"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface __uDataInter
    {
        /// <summary>
        /// Event sources invoke these methods by dispatch ID, so IDs 1 to 3 must stay matched to
        /// the methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void DataReceived([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Data);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ReceptorConnected();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        void ReceptorDisconnected();
    }
}
