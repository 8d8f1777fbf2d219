namespace DataInter
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The component's coclass interface: its methods and its events.
    /// </summary>
    [ComImport, Guid("3AC00307-6984-492C-BBB8-66303F6A2AD9"), CoClass(typeof(uDataInterClass))]
    public interface uDataInter : _uDataInter, __uDataInter_Event
    {
    }
}
