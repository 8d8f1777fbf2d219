/*
 * Relays DataInter.__uDataInter callbacks to the AxuDataInter parent's Raise methods, passing the
 * parent as the sender.
 */
namespace AxDataInter {
	using System;
	using System.Windows.Forms;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Holds the received string in a writable field so that DataReceived handlers can replace it.
	/// </summary>
	public class __uDataInter_DataReceivedEvent
	{
		public string data;

		public __uDataInter_DataReceivedEvent(string data)
		{ this.data = data; }
	}
	
	[ClassInterface(ClassInterfaceType.None)]
	public class AxuDataInterEventMulticaster : DataInter.__uDataInter
	{
		AxuDataInter parent;
		
		public AxuDataInterEventMulticaster(AxuDataInter parent)
		{ this.parent = parent; }
		
		
		public virtual void DataReceived(
						  ref string data)
		{
			__uDataInter_DataReceivedEvent e = new __uDataInter_DataReceivedEvent(data);
			parent.RaiseOnDataReceived(parent, e);
			// Copies any change a handler made to e.data back to the caller through the ref
			// parameter.
			data = e.data;
		}
		
		public virtual void ReceptorConnected()
		{
			parent.RaiseOnReceptorConnected(parent, new System.EventArgs());
		}
		
		public virtual void ReceptorDisconnected()
		{
			parent.RaiseOnReceptorDisconnected(parent, new System.EventArgs());
		}
	}
}
