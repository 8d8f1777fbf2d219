/*
 * Handler type for ReceptorConnected, with no arguments and no result.
 */
namespace DataInter
{
    using System.Runtime.InteropServices;

    [ComVisible(false)]
    public delegate void __uDataInter_ReceptorConnectedEventHandler();
}
