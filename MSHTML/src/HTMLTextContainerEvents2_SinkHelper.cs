/*
 * Receives event calls through the HTMLTextContainerEvents2 interface and passes each one on to a
 * matching delegate field, so .NET code can react to events raised on a COM object. Every handler
 * checks its own field: if a delegate is attached it is called with the event object, and if not,
 * nothing else happens. Handlers declared to return bool pass the delegate's result straight back
 * to the caller, and return false when no delegate is set. The delegate fields and m_dwCookie are
 * shared state of this partial class. The internal constructor starts them at null and zero, so
 * nothing is passed on until a delegate is assigned.
 */
using System.Security.Permissions;
using System.Runtime.InteropServices;

namespace MSHTML
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed partial class HTMLTextContainerEvents2_SinkHelper : HTMLTextContainerEvents2
	{
		/// <summary>
		/// Void handlers like this one give nothing back. When m_onselectDelegate is null the call
		/// returns with no effect, so an event with no subscriber is dropped without notice.
		/// </summary>
		public void onselect(IHTMLEventObj pEvtObj)
		{
			if (m_onselectDelegate != null)
				m_onselectDelegate(pEvtObj);
		}
		
		/// <summary>
		/// Bool handlers return the delegate's own answer unchanged and fall back to false only
		/// when the field is null. If several handlers are combined into one multicast delegate,
		/// only the last one's return value reaches the caller: handlers returning true and then
		/// false yield false.
		/// </summary>
		public bool onhelp(IHTMLEventObj pEvtObj)
		{
			if (m_onhelpDelegate != null)
				return m_onhelpDelegate(pEvtObj);
			else 
				return false;
		}
		
		/// <summary>
		/// pEvtObj is handed to the delegate exactly as received, with no check of its own, so the
		/// delegate sees whatever value the caller passed, including null.
		/// </summary>
		public bool onclick(IHTMLEventObj pEvtObj)
		{
			if (m_onclickDelegate != null)
				return m_onclickDelegate(pEvtObj);
			else 
				return false;
		}
		
		/// <summary>
		/// An exception thrown by the delegate is not caught here and leaves this method. When the
		/// caller is COM, the interop layer reports it as a failing HRESULT, not as a false result.
		/// </summary>
		public bool ondblclick(IHTMLEventObj pEvtObj)
		{
			if (m_ondblclickDelegate != null)
				return m_ondblclickDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onkeypress(IHTMLEventObj pEvtObj)
		{
			if (m_onkeypressDelegate != null)
				return m_onkeypressDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onkeydown(IHTMLEventObj pEvtObj)
		{
			if (m_onkeydownDelegate != null)
				m_onkeydownDelegate(pEvtObj);
		}
		
		public void onkeyup(IHTMLEventObj pEvtObj)
		{
			if (m_onkeyupDelegate != null)
				m_onkeyupDelegate(pEvtObj);
		}
		
		public void onmouseout(IHTMLEventObj pEvtObj)
		{
			if (m_onmouseoutDelegate != null)
				m_onmouseoutDelegate(pEvtObj);
		}
		
		public void onmouseover(IHTMLEventObj pEvtObj)
		{
			if (m_onmouseoverDelegate != null)
				m_onmouseoverDelegate(pEvtObj);
		}
		
		public void onmousemove(IHTMLEventObj pEvtObj)
		{
			if (m_onmousemoveDelegate != null)
				m_onmousemoveDelegate(pEvtObj);
		}
		
		public void onmousedown(IHTMLEventObj pEvtObj)
		{
			if (m_onmousedownDelegate != null)
				m_onmousedownDelegate(pEvtObj);
		}
		
		public void onmouseup(IHTMLEventObj pEvtObj)
		{
			if (m_onmouseupDelegate != null)
				m_onmouseupDelegate(pEvtObj);
		}
		
		/// <summary>
		/// The null test reads the field at the moment of each call. Assigning or clearing
		/// m_onselectstartDelegate between events therefore changes which path later calls take,
		/// with no other registration step.
		/// </summary>
		public bool onselectstart(IHTMLEventObj pEvtObj)
		{
			if (m_onselectstartDelegate != null)
				return m_onselectstartDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onfilterchange(IHTMLEventObj pEvtObj)
		{
			if (m_onfilterchangeDelegate != null)
				m_onfilterchangeDelegate(pEvtObj);
		}
		
		public bool ondragstart(IHTMLEventObj pEvtObj)
		{
			if (m_ondragstartDelegate != null)
				return m_ondragstartDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onbeforeupdate(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforeupdateDelegate != null)
				return m_onbeforeupdateDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onafterupdate(IHTMLEventObj pEvtObj)
		{
			if (m_onafterupdateDelegate != null)
				m_onafterupdateDelegate(pEvtObj);
		}
		
		public bool onerrorupdate(IHTMLEventObj pEvtObj)
		{
			if (m_onerrorupdateDelegate != null)
				return m_onerrorupdateDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onrowexit(IHTMLEventObj pEvtObj)
		{
			if (m_onrowexitDelegate != null)
				return m_onrowexitDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onrowenter(IHTMLEventObj pEvtObj)
		{
			if (m_onrowenterDelegate != null)
				m_onrowenterDelegate(pEvtObj);
		}
		
		/// <summary>
		/// A void event cannot report anything back. The only outcome the caller sees is whether
		/// the delegate finished or threw.
		/// </summary>
		public void ondatasetchanged(IHTMLEventObj pEvtObj)
		{
			if (m_ondatasetchangedDelegate != null)
				m_ondatasetchangedDelegate(pEvtObj);
		}
		
		public void ondataavailable(IHTMLEventObj pEvtObj)
		{
			if (m_ondataavailableDelegate != null)
				m_ondataavailableDelegate(pEvtObj);
		}
		
		public void ondatasetcomplete(IHTMLEventObj pEvtObj)
		{
			if (m_ondatasetcompleteDelegate != null)
				m_ondatasetcompleteDelegate(pEvtObj);
		}
		
		public void onlosecapture(IHTMLEventObj pEvtObj)
		{
			if (m_onlosecaptureDelegate != null)
				m_onlosecaptureDelegate(pEvtObj);
		}
		
		public void onpropertychange(IHTMLEventObj pEvtObj)
		{
			if (m_onpropertychangeDelegate != null)
				m_onpropertychangeDelegate(pEvtObj);
		}
		
		public void onscroll(IHTMLEventObj pEvtObj)
		{
			if (m_onscrollDelegate != null)
				m_onscrollDelegate(pEvtObj);
		}
		
		public void onfocus(IHTMLEventObj pEvtObj)
		{
			if (m_onfocusDelegate != null)
				m_onfocusDelegate(pEvtObj);
		}
		
		public void onblur(IHTMLEventObj pEvtObj)
		{
			if (m_onblurDelegate != null)
				m_onblurDelegate(pEvtObj);
		}
		
		public void onresize(IHTMLEventObj pEvtObj)
		{
			if (m_onresizeDelegate != null)
				m_onresizeDelegate(pEvtObj);
		}
		
		public bool ondrag(IHTMLEventObj pEvtObj)
		{
			if (m_ondragDelegate != null)
				return m_ondragDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void ondragend(IHTMLEventObj pEvtObj)
		{
			if (m_ondragendDelegate != null)
				m_ondragendDelegate(pEvtObj);
		}
		
		public bool ondragenter(IHTMLEventObj pEvtObj)
		{
			if (m_ondragenterDelegate != null)
				return m_ondragenterDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool ondragover(IHTMLEventObj pEvtObj)
		{
			if (m_ondragoverDelegate != null)
				return m_ondragoverDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void ondragleave(IHTMLEventObj pEvtObj)
		{
			if (m_ondragleaveDelegate != null)
				m_ondragleaveDelegate(pEvtObj);
		}
		
		public bool ondrop(IHTMLEventObj pEvtObj)
		{
			if (m_ondropDelegate != null)
				return m_ondropDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onbeforecut(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforecutDelegate != null)
				return m_onbeforecutDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool oncut(IHTMLEventObj pEvtObj)
		{
			if (m_oncutDelegate != null)
				return m_oncutDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onbeforecopy(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforecopyDelegate != null)
				return m_onbeforecopyDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool oncopy(IHTMLEventObj pEvtObj)
		{
			if (m_oncopyDelegate != null)
				return m_oncopyDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onbeforepaste(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforepasteDelegate != null)
				return m_onbeforepasteDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onpaste(IHTMLEventObj pEvtObj)
		{
			if (m_onpasteDelegate != null)
				return m_onpasteDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool oncontextmenu(IHTMLEventObj pEvtObj)
		{
			if (m_oncontextmenuDelegate != null)
				return m_oncontextmenuDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onrowsdelete(IHTMLEventObj pEvtObj)
		{
			if (m_onrowsdeleteDelegate != null)
				m_onrowsdeleteDelegate(pEvtObj);
		}
		
		public void onrowsinserted(IHTMLEventObj pEvtObj)
		{
			if (m_onrowsinsertedDelegate != null)
				m_onrowsinsertedDelegate(pEvtObj);
		}
		
		public void oncellchange(IHTMLEventObj pEvtObj)
		{
			if (m_oncellchangeDelegate != null)
				m_oncellchangeDelegate(pEvtObj);
		}
		
		public void onreadystatechange(IHTMLEventObj pEvtObj)
		{
			if (m_onreadystatechangeDelegate != null)
				m_onreadystatechangeDelegate(pEvtObj);
		}
		
		public void onlayoutcomplete(IHTMLEventObj pEvtObj)
		{
			if (m_onlayoutcompleteDelegate != null)
				m_onlayoutcompleteDelegate(pEvtObj);
		}
		
		public void onpage(IHTMLEventObj pEvtObj)
		{
			if (m_onpageDelegate != null)
				m_onpageDelegate(pEvtObj);
		}
		
		public void onmouseenter(IHTMLEventObj pEvtObj)
		{
			if (m_onmouseenterDelegate != null)
				m_onmouseenterDelegate(pEvtObj);
		}
		
		public void onmouseleave(IHTMLEventObj pEvtObj)
		{
			if (m_onmouseleaveDelegate != null)
				m_onmouseleaveDelegate(pEvtObj);
		}
		
		public void onactivate(IHTMLEventObj pEvtObj)
		{
			if (m_onactivateDelegate != null)
				m_onactivateDelegate(pEvtObj);
		}
		
		public void ondeactivate(IHTMLEventObj pEvtObj)
		{
			if (m_ondeactivateDelegate != null)
				m_ondeactivateDelegate(pEvtObj);
		}
		
		/// <summary>
		/// Paired events such as onbeforedeactivate and ondeactivate use separate fields. Attaching
		/// a delegate to one does not cause the other to be called, and each must be assigned on
		/// its own.
		/// </summary>
		public bool onbeforedeactivate(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforedeactivateDelegate != null)
				return m_onbeforedeactivateDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onbeforeactivate(IHTMLEventObj pEvtObj)
		{
			if (m_onbeforeactivateDelegate != null)
				return m_onbeforeactivateDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onfocusin(IHTMLEventObj pEvtObj)
		{
			if (m_onfocusinDelegate != null)
				m_onfocusinDelegate(pEvtObj);
		}
		
		public void onfocusout(IHTMLEventObj pEvtObj)
		{
			if (m_onfocusoutDelegate != null)
				m_onfocusoutDelegate(pEvtObj);
		}
		
		public void onmove(IHTMLEventObj pEvtObj)
		{
			if (m_onmoveDelegate != null)
				m_onmoveDelegate(pEvtObj);
		}
		
		public bool oncontrolselect(IHTMLEventObj pEvtObj)
		{
			if (m_oncontrolselectDelegate != null)
				return m_oncontrolselectDelegate(pEvtObj);
			else 
				return false;
		}
		
		public bool onmovestart(IHTMLEventObj pEvtObj)
		{
			if (m_onmovestartDelegate != null)
				return m_onmovestartDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onmoveend(IHTMLEventObj pEvtObj)
		{
			if (m_onmoveendDelegate != null)
				m_onmoveendDelegate(pEvtObj);
		}
		
		public bool onresizestart(IHTMLEventObj pEvtObj)
		{
			if (m_onresizestartDelegate != null)
				return m_onresizestartDelegate(pEvtObj);
			else 
				return false;
		}
		
		public void onresizeend(IHTMLEventObj pEvtObj)
		{
			if (m_onresizeendDelegate != null)
				m_onresizeendDelegate(pEvtObj);
		}
		
		/// <summary>
		/// The delegate receives the same event object the caller passed. Any change the delegate
		/// makes through pEvtObj is therefore visible to the caller after this method returns,
		/// along with the bool result.
		/// </summary>
		public bool onmousewheel(IHTMLEventObj pEvtObj)
		{
			if (m_onmousewheelDelegate != null)
				return m_onmousewheelDelegate(pEvtObj);
			else 
				return false;
		}
		
		/// <summary>
		/// Each handler follows the same check-then-call pattern. An event added to the implemented
		/// interface needs its own method here and its own delegate field, and for consistency a
		/// null reset in the constructor.
		/// </summary>
		public void onchange(IHTMLEventObj pEvtObj)
		{
			if (m_onchangeDelegate != null)
				m_onchangeDelegate(pEvtObj);
		}
		
		/// <summary>
		/// Because the constructor is internal, the helper can only be created inside its own
		/// assembly. The explicit assignments repeat the default values the runtime already gives
		/// new fields. The object therefore starts with m_dwCookie at 0 and no delegates, and every
		/// handler takes its do-nothing or return-false path until a field is assigned.
		/// </summary>
		internal HTMLTextContainerEvents2_SinkHelper()
		{
			// m_dwCookie is reset along with the delegates, but none of the handler methods reads
			// or changes it. Its value does not affect how events are passed on.
			this.m_dwCookie = 0;
			// The fields are cleared in the same order as the handler methods above, so each event
			// can be matched to its reset by reading both lists side by side.
			this.m_onselectDelegate = null;
			this.m_onhelpDelegate = null;
			this.m_onclickDelegate = null;
			this.m_ondblclickDelegate = null;
			this.m_onkeypressDelegate = null;
			this.m_onkeydownDelegate = null;
			this.m_onkeyupDelegate = null;
			this.m_onmouseoutDelegate = null;
			this.m_onmouseoverDelegate = null;
			this.m_onmousemoveDelegate = null;
			this.m_onmousedownDelegate = null;
			this.m_onmouseupDelegate = null;
			this.m_onselectstartDelegate = null;
			this.m_onfilterchangeDelegate = null;
			this.m_ondragstartDelegate = null;
			this.m_onbeforeupdateDelegate = null;
			this.m_onafterupdateDelegate = null;
			this.m_onerrorupdateDelegate = null;
			this.m_onrowexitDelegate = null;
			this.m_onrowenterDelegate = null;
			this.m_ondatasetchangedDelegate = null;
			this.m_ondataavailableDelegate = null;
			this.m_ondatasetcompleteDelegate = null;
			this.m_onlosecaptureDelegate = null;
			this.m_onpropertychangeDelegate = null;
			this.m_onscrollDelegate = null;
			this.m_onfocusDelegate = null;
			this.m_onblurDelegate = null;
			this.m_onresizeDelegate = null;
			this.m_ondragDelegate = null;
			this.m_ondragendDelegate = null;
			this.m_ondragenterDelegate = null;
			this.m_ondragoverDelegate = null;
			this.m_ondragleaveDelegate = null;
			this.m_ondropDelegate = null;
			this.m_onbeforecutDelegate = null;
			this.m_oncutDelegate = null;
			this.m_onbeforecopyDelegate = null;
			this.m_oncopyDelegate = null;
			this.m_onbeforepasteDelegate = null;
			this.m_onpasteDelegate = null;
			this.m_oncontextmenuDelegate = null;
			this.m_onrowsdeleteDelegate = null;
			this.m_onrowsinsertedDelegate = null;
			this.m_oncellchangeDelegate = null;
			this.m_onreadystatechangeDelegate = null;
			this.m_onlayoutcompleteDelegate = null;
			this.m_onpageDelegate = null;
			this.m_onmouseenterDelegate = null;
			this.m_onmouseleaveDelegate = null;
			this.m_onactivateDelegate = null;
			this.m_ondeactivateDelegate = null;
			this.m_onbeforedeactivateDelegate = null;
			this.m_onbeforeactivateDelegate = null;
			this.m_onfocusinDelegate = null;
			this.m_onfocusoutDelegate = null;
			this.m_onmoveDelegate = null;
			this.m_oncontrolselectDelegate = null;
			this.m_onmovestartDelegate = null;
			this.m_onmoveendDelegate = null;
			this.m_onresizestartDelegate = null;
			this.m_onresizeendDelegate = null;
			this.m_onmousewheelDelegate = null;
			// m_onchangeDelegate is the last field cleared. After this line the helper holds no
			// handler references, so it keeps no subscriber objects alive until a delegate is
			// assigned.
			this.m_onchangeDelegate = null;
		}
	}
}
