/*
 * Declares the dual COM interface of the control. Connect takes a channel number and reports
 * success as a bool, Finish takes nothing, SendData passes a string with an optional flag, and
 * Receptors is read-only.
 */
namespace DataInter
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("3AC00307-6984-492C-BBB8-66303F6A2AD9"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    public interface _uDataInter
    {
        /// <summary>
        /// These dispatch IDs are repeated on uDataInterClass and must stay equal there.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)]
        bool Connect([In] int ChannelNum);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030004)]
        void Finish();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)]
        bool SendData([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Data, [In, Optional] bool BlockToSelf);
        /// <summary>
        /// How many controls, in any process, are connected to this control's channel, itself included.
        /// </summary>
        [DispId(0x60030006)]
        int Receptors { [MethodImpl(MethodImplOptions.InternalCall)] get; }
    }
}
