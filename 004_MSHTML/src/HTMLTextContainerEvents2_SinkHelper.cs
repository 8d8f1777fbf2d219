using System.Security.Permissions;
using System.Runtime.InteropServices;

namespace MSHTML
{
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed partial class HTMLTextContainerEvents2_SinkHelper : HTMLTextContainerEvents2
	{
		/// <summary>
		/// The class only relays events. Each method calls the handler stored in its matching
		/// field, if one is attached. Because the class is marked ClassInterfaceType.None, COM sees
		/// only the event interface it implements, with no extra class interface.
		/// </summary>
		public void onselect(IHTMLEventObj a)
		{
			if (m_onselectDelegate != null)
				m_onselectDelegate(a);
		}
		
		/// <summary>
		/// Events that return bool answer false when no handler is attached. Events that return
		/// void do nothing in that case.
		/// </summary>
		public bool onhelp(IHTMLEventObj a)
		{
			// The check and the call read the field separately. A handler removed from another
			// thread between the two reads would not be caught by this check.
			if (m_onhelpDelegate != null)
				return ((bool)(m_onhelpDelegate(a)));
			else 
				return false;
		}
		
		public bool onclick(IHTMLEventObj a)
		{
			if (m_onclickDelegate != null)
				return ((bool)(m_onclickDelegate(a)));
			else 
				return false;
		}
		
		public bool ondblclick(IHTMLEventObj a)
		{
			if (m_ondblclickDelegate != null)
				return ((bool)(m_ondblclickDelegate(a)));
			else 
				return false;
		}
		
		public bool onkeypress(IHTMLEventObj a)
		{
			if (m_onkeypressDelegate != null)
				return ((bool)(m_onkeypressDelegate(a)));
			else 
				return false;
		}
		
		/// <summary>
		/// Key down and key up return nothing. Only key press passes a bool back.
		/// </summary>
		public void onkeydown(IHTMLEventObj a)
		{
			if (m_onkeydownDelegate != null)
				m_onkeydownDelegate(a);
		}
		
		public void onkeyup(IHTMLEventObj a)
		{
			if (m_onkeyupDelegate != null)
				m_onkeyupDelegate(a);
		}
		
		public void onmouseout(IHTMLEventObj a)
		{
			if (m_onmouseoutDelegate != null)
				m_onmouseoutDelegate(a);
		}
		
		public void onmouseover(IHTMLEventObj a)
		{
			if (m_onmouseoverDelegate != null)
				m_onmouseoverDelegate(a);
		}
		
		public void onmousemove(IHTMLEventObj a)
		{
			if (m_onmousemoveDelegate != null)
				m_onmousemoveDelegate(a);
		}
		
		public void onmousedown(IHTMLEventObj a)
		{
			if (m_onmousedownDelegate != null)
				m_onmousedownDelegate(a);
		}
		
		public void onmouseup(IHTMLEventObj a)
		{
			if (m_onmouseupDelegate != null)
				m_onmouseupDelegate(a);
		}
		
		/// <summary>
		/// With no handler attached, this answers false, the same as every other bool event. Any
		/// code that attaches or detaches handlers should expect that default.
		/// </summary>
		public bool onselectstart(IHTMLEventObj a)
		{
			if (m_onselectstartDelegate != null)
				return ((bool)(m_onselectstartDelegate(a)));
			else 
				return false;
		}
		
		public void onfilterchange(IHTMLEventObj a)
		{
			if (m_onfilterchangeDelegate != null)
				m_onfilterchangeDelegate(a);
		}
		
		/// <summary>
		/// As with the other drag and drop events that return bool, a missing handler gives false,
		/// not a pass-through of the default.
		/// </summary>
		public bool ondragstart(IHTMLEventObj a)
		{
			if (m_ondragstartDelegate != null)
				return ((bool)(m_ondragstartDelegate(a)));
			else 
				return false;
		}
		
		/// <summary>
		/// The update events split the same way: before-update and error-update return the
		/// handler's bool, and after-update returns nothing.
		/// </summary>
		public bool onbeforeupdate(IHTMLEventObj a)
		{
			if (m_onbeforeupdateDelegate != null)
				return ((bool)(m_onbeforeupdateDelegate(a)));
			else 
				return false;
		}
		
		public void onafterupdate(IHTMLEventObj a)
		{
			if (m_onafterupdateDelegate != null)
				m_onafterupdateDelegate(a);
		}
		
		public bool onerrorupdate(IHTMLEventObj a)
		{
			if (m_onerrorupdateDelegate != null)
				return ((bool)(m_onerrorupdateDelegate(a)));
			else 
				return false;
		}
		
		/// <summary>
		/// Row exit returns the handler's bool, or false when there is none. Row enter returns
		/// nothing.
		/// </summary>
		public bool onrowexit(IHTMLEventObj a)
		{
			if (m_onrowexitDelegate != null)
				return ((bool)(m_onrowexitDelegate(a)));
			else 
				return false;
		}
		
		public void onrowenter(IHTMLEventObj a)
		{
			if (m_onrowenterDelegate != null)
				m_onrowenterDelegate(a);
		}
		
		public void ondatasetchanged(IHTMLEventObj a)
		{
			if (m_ondatasetchangedDelegate != null)
				m_ondatasetchangedDelegate(a);
		}
		
		public void ondataavailable(IHTMLEventObj a)
		{
			if (m_ondataavailableDelegate != null)
				m_ondataavailableDelegate(a);
		}
		
		public void ondatasetcomplete(IHTMLEventObj a)
		{
			if (m_ondatasetcompleteDelegate != null)
				m_ondatasetcompleteDelegate(a);
		}
		
		public void onlosecapture(IHTMLEventObj a)
		{
			if (m_onlosecaptureDelegate != null)
				m_onlosecaptureDelegate(a);
		}
		
		public void onpropertychange(IHTMLEventObj a)
		{
			if (m_onpropertychangeDelegate != null)
				m_onpropertychangeDelegate(a);
		}
		
		public void onscroll(IHTMLEventObj a)
		{
			if (m_onscrollDelegate != null)
				m_onscrollDelegate(a);
		}
		
		public void onfocus(IHTMLEventObj a)
		{
			if (m_onfocusDelegate != null)
				m_onfocusDelegate(a);
		}
		
		public void onblur(IHTMLEventObj a)
		{
			if (m_onblurDelegate != null)
				m_onblurDelegate(a);
		}
		
		public void onresize(IHTMLEventObj a)
		{
			if (m_onresizeDelegate != null)
				m_onresizeDelegate(a);
		}
		
		public bool ondrag(IHTMLEventObj a)
		{
			if (m_ondragDelegate != null)
				return ((bool)(m_ondragDelegate(a)));
			else 
				return false;
		}
		
		public void ondragend(IHTMLEventObj a)
		{
			if (m_ondragendDelegate != null)
				m_ondragendDelegate(a);
		}
		
		public bool ondragenter(IHTMLEventObj a)
		{
			if (m_ondragenterDelegate != null)
				return ((bool)(m_ondragenterDelegate(a)));
			else 
				return false;
		}
		
		public bool ondragover(IHTMLEventObj a)
		{
			if (m_ondragoverDelegate != null)
				return ((bool)(m_ondragoverDelegate(a)));
			else 
				return false;
		}
		
		public void ondragleave(IHTMLEventObj a)
		{
			if (m_ondragleaveDelegate != null)
				m_ondragleaveDelegate(a);
		}
		
		/// <summary>
		/// The drop result comes only from the handler. There is no fallback beyond false when none
		/// is attached.
		/// </summary>
		public bool ondrop(IHTMLEventObj a)
		{
			if (m_ondropDelegate != null)
				return ((bool)(m_ondropDelegate(a)));
			else 
				return false;
		}
		
		/// <summary>
		/// The before-clipboard events (cut, copy, paste) follow the same rule. The handler's
		/// answer is returned unchanged, and false is returned when there is none.
		/// </summary>
		public bool onbeforecut(IHTMLEventObj a)
		{
			if (m_onbeforecutDelegate != null)
				return ((bool)(m_onbeforecutDelegate(a)));
			else 
				return false;
		}
		
		public bool oncut(IHTMLEventObj a)
		{
			if (m_oncutDelegate != null)
				return ((bool)(m_oncutDelegate(a)));
			else 
				return false;
		}
		
		public bool onbeforecopy(IHTMLEventObj a)
		{
			if (m_onbeforecopyDelegate != null)
				return ((bool)(m_onbeforecopyDelegate(a)));
			else 
				return false;
		}
		
		public bool oncopy(IHTMLEventObj a)
		{
			if (m_oncopyDelegate != null)
				return ((bool)(m_oncopyDelegate(a)));
			else 
				return false;
		}
		
		public bool onbeforepaste(IHTMLEventObj a)
		{
			if (m_onbeforepasteDelegate != null)
				return ((bool)(m_onbeforepasteDelegate(a)));
			else 
				return false;
		}
		
		public bool onpaste(IHTMLEventObj a)
		{
			if (m_onpasteDelegate != null)
				return ((bool)(m_onpasteDelegate(a)));
			else 
				return false;
		}
		
		/// <summary>
		/// The context menu answer also comes only from the handler, or is false when none is
		/// attached.
		/// </summary>
		public bool oncontextmenu(IHTMLEventObj a)
		{
			if (m_oncontextmenuDelegate != null)
				return ((bool)(m_oncontextmenuDelegate(a)));
			else 
				return false;
		}
		
		public void onrowsdelete(IHTMLEventObj a)
		{
			if (m_onrowsdeleteDelegate != null)
				m_onrowsdeleteDelegate(a);
		}
		
		public void onrowsinserted(IHTMLEventObj a)
		{
			if (m_onrowsinsertedDelegate != null)
				m_onrowsinsertedDelegate(a);
		}
		
		public void oncellchange(IHTMLEventObj a)
		{
			if (m_oncellchangeDelegate != null)
				m_oncellchangeDelegate(a);
		}
		
		public void onreadystatechange(IHTMLEventObj a)
		{
			if (m_onreadystatechangeDelegate != null)
				m_onreadystatechangeDelegate(a);
		}
		
		public void onlayoutcomplete(IHTMLEventObj a)
		{
			if (m_onlayoutcompleteDelegate != null)
				m_onlayoutcompleteDelegate(a);
		}
		
		public void onpage(IHTMLEventObj a)
		{
			if (m_onpageDelegate != null)
				m_onpageDelegate(a);
		}
		
		public void onmouseenter(IHTMLEventObj a)
		{
			if (m_onmouseenterDelegate != null)
				m_onmouseenterDelegate(a);
		}
		
		public void onmouseleave(IHTMLEventObj a)
		{
			if (m_onmouseleaveDelegate != null)
				m_onmouseleaveDelegate(a);
		}
		
		public void onactivate(IHTMLEventObj a)
		{
			if (m_onactivateDelegate != null)
				m_onactivateDelegate(a);
		}
		
		public void ondeactivate(IHTMLEventObj a)
		{
			if (m_ondeactivateDelegate != null)
				m_ondeactivateDelegate(a);
		}
		
		/// <summary>
		/// The before-activate and before-deactivate events return the handler's bool, or false
		/// when no handler is attached.
		/// </summary>
		public bool onbeforedeactivate(IHTMLEventObj a)
		{
			if (m_onbeforedeactivateDelegate != null)
				return ((bool)(m_onbeforedeactivateDelegate(a)));
			else 
				return false;
		}
		
		public bool onbeforeactivate(IHTMLEventObj a)
		{
			if (m_onbeforeactivateDelegate != null)
				return ((bool)(m_onbeforeactivateDelegate(a)));
			else 
				return false;
		}
		
		public void onfocusin(IHTMLEventObj a)
		{
			if (m_onfocusinDelegate != null)
				m_onfocusinDelegate(a);
		}
		
		public void onfocusout(IHTMLEventObj a)
		{
			if (m_onfocusoutDelegate != null)
				m_onfocusoutDelegate(a);
		}
		
		public void onmove(IHTMLEventObj a)
		{
			if (m_onmoveDelegate != null)
				m_onmoveDelegate(a);
		}
		
		/// <summary>
		/// Control select, move start and resize start return bool. Their matching end events
		/// return nothing.
		/// </summary>
		public bool oncontrolselect(IHTMLEventObj a)
		{
			if (m_oncontrolselectDelegate != null)
				return ((bool)(m_oncontrolselectDelegate(a)));
			else 
				return false;
		}
		
		public bool onmovestart(IHTMLEventObj a)
		{
			if (m_onmovestartDelegate != null)
				return ((bool)(m_onmovestartDelegate(a)));
			else 
				return false;
		}
		
		public void onmoveend(IHTMLEventObj a)
		{
			if (m_onmoveendDelegate != null)
				m_onmoveendDelegate(a);
		}
		
		public bool onresizestart(IHTMLEventObj a)
		{
			if (m_onresizestartDelegate != null)
				return ((bool)(m_onresizestartDelegate(a)));
			else 
				return false;
		}
		
		public void onresizeend(IHTMLEventObj a)
		{
			if (m_onresizeendDelegate != null)
				m_onresizeendDelegate(a);
		}
		
		/// <summary>
		/// The wheel event is one of the events that returns bool. It returns false when no handler
		/// is attached.
		/// </summary>
		public bool onmousewheel(IHTMLEventObj a)
		{
			if (m_onmousewheelDelegate != null)
				return ((bool)(m_onmousewheelDelegate(a)));
			else 
				return false;
		}
		
		public void onchange(IHTMLEventObj a)
		{
			if (m_onchangeDelegate != null)
				m_onchangeDelegate(a);
		}
		
		/// <summary>
		/// The constructor is internal, so only code in this assembly can create the helper. It
		/// starts with no handlers attached, so every event is a no-op or returns false until a
		/// field is set.
		/// </summary>
		internal HTMLTextContainerEvents2_SinkHelper()
		{
			// A cookie of 0 marks that no cookie has been stored yet. Code that reads this field
			// should treat 0 as that state.
			this.m_dwCookie = 0;
			// Setting each handler field to null matches the default a field would have anyway. It
			// keeps the starting state of all handler fields visible in one place.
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
			this.m_onchangeDelegate = null;
		}
	}
}
