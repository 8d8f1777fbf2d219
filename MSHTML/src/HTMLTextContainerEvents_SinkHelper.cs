/*
 * Receives event calls through the HTMLTextContainerEvents interface and hands each one to its own
 * delegate field, so managed code can react to them. Every event method reads only its matching
 * field and calls the delegate just when one is set, so events without a handler are ignored.
 * Methods declared to return bool pass back the delegate's result, or false when no delegate is
 * set, while void methods simply return. The internal constructor starts with a zero cookie and no
 * delegates, so nothing is forwarded until code in the same assembly assigns the fields.
 */
namespace MSHTML
{
	using System.Runtime.InteropServices;
	/// <summary>
	/// SinkHelper for HTMLTextContainerEvents.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ClassInterface(ClassInterfaceType.None)]
	public sealed partial class HTMLTextContainerEvents_SinkHelper: HTMLTextContainerEvents
	{
		/// <summary>
		/// Void event: with no delegate set the call returns at once, and any exception the
		/// delegate throws is not caught here, so it travels back to whoever raised the event.
		/// </summary>
		public void onchange()
		{
			if(m_onchangeDelegate != null)
			{
				m_onchangeDelegate();
			}
		}

		public void onselect()
		{
			if(m_onselectDelegate != null)
			{
				m_onselectDelegate();
			}
		}

		/// <summary>
		/// Returns the delegate's bool unchanged: a handler returning true makes this return true.
		/// With no delegate the answer is the fixed false.
		/// </summary>
		public bool onhelp()
		{
			if(m_onhelpDelegate != null)
			{
				// If the field holds a multicast delegate, every handler in it runs, but C# gives
				// back only the value returned by the last one.
				return m_onhelpDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Follows the same rule as onhelp, returning the delegate's result or false when none is
		/// attached.
		/// </summary>
		public bool onclick()
		{
			if(m_onclickDelegate != null)
			{
				return m_onclickDelegate();
			}
			else
				return false;
		}

		public bool ondblclick()
		{
			if(m_ondblclickDelegate != null)
			{
				return m_ondblclickDelegate();
			}
			else
				return false;
		}

		public bool onkeypress()
		{
			if(m_onkeypressDelegate != null)
			{
				return m_onkeypressDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Unlike onkeypress, the key-down and key-up methods are void, so their handlers cannot
		/// pass a value back to the caller.
		/// </summary>
		public void onkeydown()
		{
			if(m_onkeydownDelegate != null)
			{
				m_onkeydownDelegate();
			}
		}

		public void onkeyup()
		{
			if(m_onkeyupDelegate != null)
			{
				m_onkeyupDelegate();
			}
		}

		public void onmouseout()
		{
			if(m_onmouseoutDelegate != null)
			{
				m_onmouseoutDelegate();
			}
		}

		public void onmouseover()
		{
			if(m_onmouseoverDelegate != null)
			{
				m_onmouseoverDelegate();
			}
		}

		public void onmousemove()
		{
			if(m_onmousemoveDelegate != null)
			{
				m_onmousemoveDelegate();
			}
		}

		public void onmousedown()
		{
			if(m_onmousedownDelegate != null)
			{
				m_onmousedownDelegate();
			}
		}

		public void onmouseup()
		{
			if(m_onmouseupDelegate != null)
			{
				m_onmouseupDelegate();
			}
		}

		/// <summary>
		/// False is returned both when no handler is set and when a handler returns false, so a
		/// caller cannot tell these two cases apart from the result.
		/// </summary>
		public bool onselectstart()
		{
			if(m_onselectstartDelegate != null)
			{
				return m_onselectstartDelegate();
			}
			else
				return false;
		}

		public void onfilterchange()
		{
			if(m_onfilterchangeDelegate != null)
			{
				m_onfilterchangeDelegate();
			}
		}

		public bool ondragstart()
		{
			if(m_ondragstartDelegate != null)
			{
				return m_ondragstartDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Of this update pair, only the before step returns the handler's bool; onafterupdate
		/// below is void and has no result to give back.
		/// </summary>
		public bool onbeforeupdate()
		{
			if(m_onbeforeupdateDelegate != null)
			{
				return m_onbeforeupdateDelegate();
			}
			else
				return false;
		}

		public void onafterupdate()
		{
			if(m_onafterupdateDelegate != null)
			{
				m_onafterupdateDelegate();
			}
		}

		/// <summary>
		/// Returns the handler's bool when one is set, or false when the field is null.
		/// </summary>
		public bool onerrorupdate()
		{
			if(m_onerrorupdateDelegate != null)
			{
				return m_onerrorupdateDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Row exit returns the handler's bool, while onrowenter below is void and only runs its
		/// handler.
		/// </summary>
		public bool onrowexit()
		{
			if(m_onrowexitDelegate != null)
			{
				return m_onrowexitDelegate();
			}
			else
				return false;
		}

		public void onrowenter()
		{
			if(m_onrowenterDelegate != null)
			{
				m_onrowenterDelegate();
			}
		}

		public void ondatasetchanged()
		{
			if(m_ondatasetchangedDelegate != null)
			{
				m_ondatasetchangedDelegate();
			}
		}

		public void ondataavailable()
		{
			if(m_ondataavailableDelegate != null)
			{
				m_ondataavailableDelegate();
			}
		}

		public void ondatasetcomplete()
		{
			if(m_ondatasetcompleteDelegate != null)
			{
				m_ondatasetcompleteDelegate();
			}
		}

		public void onlosecapture()
		{
			if(m_onlosecaptureDelegate != null)
			{
				m_onlosecaptureDelegate();
			}
		}

		/// <summary>
		/// Runs the handler with no arguments, so the handler learns that the event happened but
		/// receives no details through this call.
		/// </summary>
		public void onpropertychange()
		{
			if(m_onpropertychangeDelegate != null)
			{
				m_onpropertychangeDelegate();
			}
		}

		public void onscroll()
		{
			if(m_onscrollDelegate != null)
			{
				m_onscrollDelegate();
			}
		}

		public void onfocus()
		{
			if(m_onfocusDelegate != null)
			{
				m_onfocusDelegate();
			}
		}

		public void onblur()
		{
			if(m_onblurDelegate != null)
			{
				m_onblurDelegate();
			}
		}

		public void onresize()
		{
			if(m_onresizeDelegate != null)
			{
				m_onresizeDelegate();
			}
		}

		/// <summary>
		/// Of the drag methods, ondragstart, ondrag, ondragenter, ondragover and ondrop return the
		/// delegate's bool, while ondragend and ondragleave are void.
		/// </summary>
		public bool ondrag()
		{
			if(m_ondragDelegate != null)
			{
				return m_ondragDelegate();
			}
			else
				return false;
		}

		public void ondragend()
		{
			if(m_ondragendDelegate != null)
			{
				m_ondragendDelegate();
			}
		}

		public bool ondragenter()
		{
			if(m_ondragenterDelegate != null)
			{
				return m_ondragenterDelegate();
			}
			else
				return false;
		}

		public bool ondragover()
		{
			if(m_ondragoverDelegate != null)
			{
				return m_ondragoverDelegate();
			}
			else
				return false;
		}

		public void ondragleave()
		{
			if(m_ondragleaveDelegate != null)
			{
				m_ondragleaveDelegate();
			}
		}

		public bool ondrop()
		{
			if(m_ondropDelegate != null)
			{
				return m_ondropDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Each clipboard method here, both the before and after steps for cut, copy and paste,
		/// forwards the delegate's bool and returns false when no delegate is set.
		/// </summary>
		public bool onbeforecut()
		{
			if(m_onbeforecutDelegate != null)
			{
				return m_onbeforecutDelegate();
			}
			else
				return false;
		}

		public bool oncut()
		{
			if(m_oncutDelegate != null)
			{
				return m_oncutDelegate();
			}
			else
				return false;
		}

		public bool onbeforecopy()
		{
			if(m_onbeforecopyDelegate != null)
			{
				return m_onbeforecopyDelegate();
			}
			else
				return false;
		}

		public bool oncopy()
		{
			if(m_oncopyDelegate != null)
			{
				return m_oncopyDelegate();
			}
			else
				return false;
		}

		public bool onbeforepaste()
		{
			if(m_onbeforepasteDelegate != null)
			{
				return m_onbeforepasteDelegate();
			}
			else
				return false;
		}

		public bool onpaste()
		{
			if(m_onpasteDelegate != null)
			{
				return m_onpasteDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Returns the context-menu handler's bool, or false when the field is null.
		/// </summary>
		public bool oncontextmenu()
		{
			if(m_oncontextmenuDelegate != null)
			{
				return m_oncontextmenuDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// The row and cell change methods from here on are void and only run their handlers.
		/// </summary>
		public void onrowsdelete()
		{
			if(m_onrowsdeleteDelegate != null)
			{
				m_onrowsdeleteDelegate();
			}
		}

		public void onrowsinserted()
		{
			if(m_onrowsinsertedDelegate != null)
			{
				m_onrowsinsertedDelegate();
			}
		}

		public void oncellchange()
		{
			if(m_oncellchangeDelegate != null)
			{
				m_oncellchangeDelegate();
			}
		}

		public void onreadystatechange()
		{
			if(m_onreadystatechangeDelegate != null)
			{
				m_onreadystatechangeDelegate();
			}
		}

		public void onbeforeeditfocus()
		{
			if(m_onbeforeeditfocusDelegate != null)
			{
				m_onbeforeeditfocusDelegate();
			}
		}

		public void onlayoutcomplete()
		{
			if(m_onlayoutcompleteDelegate != null)
			{
				m_onlayoutcompleteDelegate();
			}
		}

		public void onpage()
		{
			if(m_onpageDelegate != null)
			{
				m_onpageDelegate();
			}
		}

		/// <summary>
		/// The before-activate and before-deactivate methods return the handler's bool; onactivate
		/// and ondeactivate further down are void.
		/// </summary>
		public bool onbeforedeactivate()
		{
			if(m_onbeforedeactivateDelegate != null)
			{
				return m_onbeforedeactivateDelegate();
			}
			else
				return false;
		}

		public bool onbeforeactivate()
		{
			if(m_onbeforeactivateDelegate != null)
			{
				return m_onbeforeactivateDelegate();
			}
			else
				return false;
		}

		/// <summary>
		/// Move and resize follow one shape: the start method returns the handler's bool, while the
		/// plain event and the end method are void.
		/// </summary>
		public void onmove()
		{
			if(m_onmoveDelegate != null)
			{
				m_onmoveDelegate();
			}
		}

		public bool oncontrolselect()
		{
			if(m_oncontrolselectDelegate != null)
			{
				return m_oncontrolselectDelegate();
			}
			else
				return false;
		}

		public bool onmovestart()
		{
			if(m_onmovestartDelegate != null)
			{
				return m_onmovestartDelegate();
			}
			else
				return false;
		}

		public void onmoveend()
		{
			if(m_onmoveendDelegate != null)
			{
				m_onmoveendDelegate();
			}
		}

		public bool onresizestart()
		{
			if(m_onresizestartDelegate != null)
			{
				return m_onresizestartDelegate();
			}
			else
				return false;
		}

		public void onresizeend()
		{
			if(m_onresizeendDelegate != null)
			{
				m_onresizeendDelegate();
			}
		}

		public void onmouseenter()
		{
			if(m_onmouseenterDelegate != null)
			{
				m_onmouseenterDelegate();
			}
		}

		public void onmouseleave()
		{
			if(m_onmouseleaveDelegate != null)
			{
				m_onmouseleaveDelegate();
			}
		}

		/// <summary>
		/// Of the methods named onmouse, only this one returns a value; the others are void and
		/// only run their handlers.
		/// </summary>
		public bool onmousewheel()
		{
			if(m_onmousewheelDelegate != null)
			{
				return m_onmousewheelDelegate();
			}
			else
				return false;
		}

		public void onactivate()
		{
			if(m_onactivateDelegate != null)
			{
				m_onactivateDelegate();
			}
		}

		public void ondeactivate()
		{
			if(m_ondeactivateDelegate != null)
			{
				m_ondeactivateDelegate();
			}
		}

		public void onfocusin()
		{
			if(m_onfocusinDelegate != null)
			{
				m_onfocusinDelegate();
			}
		}

		/// <summary>
		/// Like every void method in this class, it only runs the delegate and needs no return path
		/// for the missing-handler case.
		/// </summary>
		public void onfocusout()
		{
			if(m_onfocusoutDelegate != null)
			{
				m_onfocusoutDelegate();
			}
		}

		/// <summary>
		/// Internal, so only code in the same assembly can create the helper. It starts with every
		/// delegate null, so each event method does nothing, and each bool method returns false,
		/// until a field is assigned.
		/// </summary>
		internal HTMLTextContainerEvents_SinkHelper()
		{
			// Zero is the cookie's starting value; none of the event methods above read or change
			// it.
			m_dwCookie = 0;
			// Instance fields already start out null, so these assignments give the same starting
			// state the fields would have without them.
			m_onchangeDelegate = null;
			m_onselectDelegate = null;
			m_onhelpDelegate = null;
			m_onclickDelegate = null;
			m_ondblclickDelegate = null;
			m_onkeypressDelegate = null;
			m_onkeydownDelegate = null;
			m_onkeyupDelegate = null;
			m_onmouseoutDelegate = null;
			m_onmouseoverDelegate = null;
			m_onmousemoveDelegate = null;
			m_onmousedownDelegate = null;
			m_onmouseupDelegate = null;
			m_onselectstartDelegate = null;
			m_onfilterchangeDelegate = null;
			m_ondragstartDelegate = null;
			m_onbeforeupdateDelegate = null;
			m_onafterupdateDelegate = null;
			m_onerrorupdateDelegate = null;
			m_onrowexitDelegate = null;
			m_onrowenterDelegate = null;
			m_ondatasetchangedDelegate = null;
			m_ondataavailableDelegate = null;
			m_ondatasetcompleteDelegate = null;
			m_onlosecaptureDelegate = null;
			m_onpropertychangeDelegate = null;
			m_onscrollDelegate = null;
			m_onfocusDelegate = null;
			m_onblurDelegate = null;
			m_onresizeDelegate = null;
			m_ondragDelegate = null;
			m_ondragendDelegate = null;
			m_ondragenterDelegate = null;
			m_ondragoverDelegate = null;
			m_ondragleaveDelegate = null;
			m_ondropDelegate = null;
			m_onbeforecutDelegate = null;
			m_oncutDelegate = null;
			m_onbeforecopyDelegate = null;
			m_oncopyDelegate = null;
			m_onbeforepasteDelegate = null;
			m_onpasteDelegate = null;
			m_oncontextmenuDelegate = null;
			m_onrowsdeleteDelegate = null;
			m_onrowsinsertedDelegate = null;
			m_oncellchangeDelegate = null;
			m_onreadystatechangeDelegate = null;
			m_onbeforeeditfocusDelegate = null;
			m_onlayoutcompleteDelegate = null;
			m_onpageDelegate = null;
			m_onbeforedeactivateDelegate = null;
			m_onbeforeactivateDelegate = null;
			m_onmoveDelegate = null;
			m_oncontrolselectDelegate = null;
			m_onmovestartDelegate = null;
			m_onmoveendDelegate = null;
			m_onresizestartDelegate = null;
			m_onresizeendDelegate = null;
			m_onmouseenterDelegate = null;
			m_onmouseleaveDelegate = null;
			m_onmousewheelDelegate = null;
			m_onactivateDelegate = null;
			m_ondeactivateDelegate = null;
			m_onfocusinDelegate = null;
			// Once the constructor ends, every field read by the event methods above is null, so a
			// handler has to be assigned after construction for its event to reach managed code.
			m_onfocusoutDelegate = null;
		}
	}
}
