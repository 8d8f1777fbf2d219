/*
 * Handler type for DataReceived, taking the data string by reference.
 */
namespace DataInter
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void __uDataInter_DataReceivedEventHandler([In, Out, MarshalAs(UnmanagedType.BStr)] ref string Data);
}
