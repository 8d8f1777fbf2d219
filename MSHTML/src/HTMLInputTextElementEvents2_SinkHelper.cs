/*
 * Receives HTML input-text element events through one public method per event and passes each
 * call, with the same IHTMLEventObj argument, to the delegate field of matching name. A method
 * whose delegate is null does nothing: the void methods simply return, and the bool methods return
 * false because the short-circuiting && never reaches the call. Where a delegate is set, its
 * result becomes the method's result, so a handler's answer goes straight back to whatever called
 * the sink. The internal constructor starts every delegate field as null and the cookie field as
 * zero, so an instance forwards nothing until its fields are assigned.
 */
namespace MSHTML
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed partial class HTMLInputTextElementEvents2_SinkHelper
    {
        /// <summary>
        /// With no handler assigned, the null check makes onselect a silent no-op that returns
        /// normally, instead of the NullReferenceException that invoking a null delegate throws.
        /// </summary>
        public void onselect(IHTMLEventObj pEvtObj)
        {
            if (this.m_onselectDelegate != null)
            {
                // If the delegate combines several targets, each runs in order with the same
                // pEvtObj reference. An exception from one is not caught here, so it leaves
                // onselect and skips the targets after it.
                this.m_onselectDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// Declared void, so nothing a load handler computes can flow back to the caller; the only
        /// effect is whatever m_onloadDelegate itself does with pEvtObj.
        /// </summary>
        public void onload(IHTMLEventObj pEvtObj)
        {
            if (this.m_onloadDelegate != null)
            {
                this.m_onloadDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// Any exception thrown by m_onerrorDelegate passes straight out to the caller of onerror,
        /// since no try block surrounds the call.
        /// </summary>
        public void onerror(IHTMLEventObj pEvtObj)
        {
            if (this.m_onerrorDelegate != null)
            {
                this.m_onerrorDelegate(pEvtObj);
            }
        }

        public void onabort(IHTMLEventObj pEvtObj)
        {
            if (this.m_onabortDelegate != null)
            {
                this.m_onabortDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// When no help handler is set, the &amp;&amp; stops at the null test, so onhelp returns
        /// false without calling anything. With a handler, its bool is returned as is; for example,
        /// a handler returning true makes onhelp return true.
        /// </summary>
        public bool onhelp(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onhelpDelegate != null) && this.m_onhelpDelegate(pEvtObj));
        }

        /// <summary>
        /// In the first false case, no handler gives null != null, which is false, so the result is
        /// false. In the second, a handler that returns false also gives false, so a caller cannot
        /// tell from the result alone whether a click handler ran.
        /// </summary>
        public bool onclick(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onclickDelegate != null) && this.m_onclickDelegate(pEvtObj));
        }

        /// <summary>
        /// When m_ondblclickDelegate combines several targets, all of them run but only the last
        /// target's bool becomes the return value.
        /// </summary>
        public bool ondblclick(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondblclickDelegate != null) && this.m_ondblclickDelegate(pEvtObj));
        }

        /// <summary>
        /// onkeypress reports a result but onkeydown and onkeyup below do not, so only key-press
        /// handling can pass a bool back through this sink.
        /// </summary>
        public bool onkeypress(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onkeypressDelegate != null) && this.m_onkeypressDelegate(pEvtObj));
        }

        /// <summary>
        /// Key-down handlers return nothing here, so any outcome must come from the handler's own
        /// side effects.
        /// </summary>
        public void onkeydown(IHTMLEventObj pEvtObj)
        {
            if (this.m_onkeydownDelegate != null)
            {
                this.m_onkeydownDelegate(pEvtObj);
            }
        }

        public void onkeyup(IHTMLEventObj pEvtObj)
        {
            if (this.m_onkeyupDelegate != null)
            {
                this.m_onkeyupDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// The mouse methods from here to onmouseup share one shape: test the matching field,
        /// invoke it if set, and return nothing.
        /// </summary>
        public void onmouseout(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmouseoutDelegate != null)
            {
                this.m_onmouseoutDelegate(pEvtObj);
            }
        }

        public void onmouseover(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmouseoverDelegate != null)
            {
                this.m_onmouseoverDelegate(pEvtObj);
            }
        }

        public void onmousemove(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmousemoveDelegate != null)
            {
                this.m_onmousemoveDelegate(pEvtObj);
            }
        }

        public void onmousedown(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmousedownDelegate != null)
            {
                this.m_onmousedownDelegate(pEvtObj);
            }
        }

        public void onmouseup(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmouseupDelegate != null)
            {
                this.m_onmouseupDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// Returns false with no handler; with one, the selection-start handler's bool is returned
        /// to the caller unchanged.
        /// </summary>
        public bool onselectstart(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onselectstartDelegate != null) && this.m_onselectstartDelegate(pEvtObj));
        }

        public void onfilterchange(IHTMLEventObj pEvtObj)
        {
            if (this.m_onfilterchangeDelegate != null)
            {
                this.m_onfilterchangeDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// Like the other bool methods, ondragstart never throws for a missing handler, because the
        /// &amp;&amp; short-circuit keeps the null delegate from being invoked.
        /// </summary>
        public bool ondragstart(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondragstartDelegate != null) && this.m_ondragstartDelegate(pEvtObj));
        }

        /// <summary>
        /// onbeforeupdate returns a bool while its counterpart onafterupdate below is void, so only
        /// the before-step can answer the caller.
        /// </summary>
        public bool onbeforeupdate(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforeupdateDelegate != null) && this.m_onbeforeupdateDelegate(pEvtObj));
        }

        public void onafterupdate(IHTMLEventObj pEvtObj)
        {
            if (this.m_onafterupdateDelegate != null)
            {
                this.m_onafterupdateDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// onerrorupdate and onrowexit both return their handler's bool, or false when their field
        /// is null.
        /// </summary>
        public bool onerrorupdate(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onerrorupdateDelegate != null) && this.m_onerrorupdateDelegate(pEvtObj));
        }

        public bool onrowexit(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onrowexitDelegate != null) && this.m_onrowexitDelegate(pEvtObj));
        }

        public void onrowenter(IHTMLEventObj pEvtObj)
        {
            if (this.m_onrowenterDelegate != null)
            {
                this.m_onrowenterDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// The data events ondatasetchanged, ondataavailable and ondatasetcomplete are all void, so
        /// data handlers receive pEvtObj but cannot return a value.
        /// </summary>
        public void ondatasetchanged(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondatasetchangedDelegate != null)
            {
                this.m_ondatasetchangedDelegate(pEvtObj);
            }
        }

        public void ondataavailable(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondataavailableDelegate != null)
            {
                this.m_ondataavailableDelegate(pEvtObj);
            }
        }

        public void ondatasetcomplete(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondatasetcompleteDelegate != null)
            {
                this.m_ondatasetcompleteDelegate(pEvtObj);
            }
        }

        public void onlosecapture(IHTMLEventObj pEvtObj)
        {
            if (this.m_onlosecaptureDelegate != null)
            {
                this.m_onlosecaptureDelegate(pEvtObj);
            }
        }

        public void onpropertychange(IHTMLEventObj pEvtObj)
        {
            if (this.m_onpropertychangeDelegate != null)
            {
                this.m_onpropertychangeDelegate(pEvtObj);
            }
        }

        public void onscroll(IHTMLEventObj pEvtObj)
        {
            if (this.m_onscrollDelegate != null)
            {
                this.m_onscrollDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// onfocus and onblur are void, so neither can report back; onfocusin and onfocusout
        /// further down follow the same void form.
        /// </summary>
        public void onfocus(IHTMLEventObj pEvtObj)
        {
            if (this.m_onfocusDelegate != null)
            {
                this.m_onfocusDelegate(pEvtObj);
            }
        }

        public void onblur(IHTMLEventObj pEvtObj)
        {
            if (this.m_onblurDelegate != null)
            {
                this.m_onblurDelegate(pEvtObj);
            }
        }

        public void onresize(IHTMLEventObj pEvtObj)
        {
            if (this.m_onresizeDelegate != null)
            {
                this.m_onresizeDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// ondrag, ondragenter, ondragover and ondrop return bools while ondragend and ondragleave
        /// are void. Each bool method yields false when its handler is unset.
        /// </summary>
        public bool ondrag(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondragDelegate != null) && this.m_ondragDelegate(pEvtObj));
        }

        public void ondragend(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondragendDelegate != null)
            {
                this.m_ondragendDelegate(pEvtObj);
            }
        }

        public bool ondragenter(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondragenterDelegate != null) && this.m_ondragenterDelegate(pEvtObj));
        }

        public bool ondragover(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondragoverDelegate != null) && this.m_ondragoverDelegate(pEvtObj));
        }

        public void ondragleave(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondragleaveDelegate != null)
            {
                this.m_ondragleaveDelegate(pEvtObj);
            }
        }

        public bool ondrop(IHTMLEventObj pEvtObj)
        {
            return ((this.m_ondropDelegate != null) && this.m_ondropDelegate(pEvtObj));
        }

        /// <summary>
        /// Each clipboard step has a before method and a main method. All six return the handler's
        /// bool, or false when no handler is set.
        /// </summary>
        public bool onbeforecut(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforecutDelegate != null) && this.m_onbeforecutDelegate(pEvtObj));
        }

        public bool oncut(IHTMLEventObj pEvtObj)
        {
            return ((this.m_oncutDelegate != null) && this.m_oncutDelegate(pEvtObj));
        }

        public bool onbeforecopy(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforecopyDelegate != null) && this.m_onbeforecopyDelegate(pEvtObj));
        }

        public bool oncopy(IHTMLEventObj pEvtObj)
        {
            return ((this.m_oncopyDelegate != null) && this.m_oncopyDelegate(pEvtObj));
        }

        public bool onbeforepaste(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforepasteDelegate != null) && this.m_onbeforepasteDelegate(pEvtObj));
        }

        public bool onpaste(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onpasteDelegate != null) && this.m_onpasteDelegate(pEvtObj));
        }

        /// <summary>
        /// With no context-menu handler set, oncontextmenu returns false; with one, it returns
        /// whatever that handler returns.
        /// </summary>
        public bool oncontextmenu(IHTMLEventObj pEvtObj)
        {
            return ((this.m_oncontextmenuDelegate != null) && this.m_oncontextmenuDelegate(pEvtObj));
        }

        /// <summary>
        /// onrowsdelete, onrowsinserted and oncellchange are void and only forward pEvtObj.
        /// </summary>
        public void onrowsdelete(IHTMLEventObj pEvtObj)
        {
            if (this.m_onrowsdeleteDelegate != null)
            {
                this.m_onrowsdeleteDelegate(pEvtObj);
            }
        }

        public void onrowsinserted(IHTMLEventObj pEvtObj)
        {
            if (this.m_onrowsinsertedDelegate != null)
            {
                this.m_onrowsinsertedDelegate(pEvtObj);
            }
        }

        public void oncellchange(IHTMLEventObj pEvtObj)
        {
            if (this.m_oncellchangeDelegate != null)
            {
                this.m_oncellchangeDelegate(pEvtObj);
            }
        }

        public void onreadystatechange(IHTMLEventObj pEvtObj)
        {
            if (this.m_onreadystatechangeDelegate != null)
            {
                this.m_onreadystatechangeDelegate(pEvtObj);
            }
        }

        public void onlayoutcomplete(IHTMLEventObj pEvtObj)
        {
            if (this.m_onlayoutcompleteDelegate != null)
            {
                this.m_onlayoutcompleteDelegate(pEvtObj);
            }
        }

        public void onpage(IHTMLEventObj pEvtObj)
        {
            if (this.m_onpageDelegate != null)
            {
                this.m_onpageDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// onmouseenter and onmouseleave use separate fields from onmouseover and onmouseout, so
        /// assigning one pair does not make the other pair call any handler.
        /// </summary>
        public void onmouseenter(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmouseenterDelegate != null)
            {
                this.m_onmouseenterDelegate(pEvtObj);
            }
        }

        public void onmouseleave(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmouseleaveDelegate != null)
            {
                this.m_onmouseleaveDelegate(pEvtObj);
            }
        }

        public void onactivate(IHTMLEventObj pEvtObj)
        {
            if (this.m_onactivateDelegate != null)
            {
                this.m_onactivateDelegate(pEvtObj);
            }
        }

        public void ondeactivate(IHTMLEventObj pEvtObj)
        {
            if (this.m_ondeactivateDelegate != null)
            {
                this.m_ondeactivateDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// The before-activation methods return bools while onactivate and ondeactivate above are
        /// void. With no handler set, onbeforedeactivate returns false.
        /// </summary>
        public bool onbeforedeactivate(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforedeactivateDelegate != null) && this.m_onbeforedeactivateDelegate(pEvtObj));
        }

        public bool onbeforeactivate(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onbeforeactivateDelegate != null) && this.m_onbeforeactivateDelegate(pEvtObj));
        }

        public void onfocusin(IHTMLEventObj pEvtObj)
        {
            if (this.m_onfocusinDelegate != null)
            {
                this.m_onfocusinDelegate(pEvtObj);
            }
        }

        public void onfocusout(IHTMLEventObj pEvtObj)
        {
            if (this.m_onfocusoutDelegate != null)
            {
                this.m_onfocusoutDelegate(pEvtObj);
            }
        }

        public void onmove(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmoveDelegate != null)
            {
                this.m_onmoveDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// oncontrolselect, onmovestart and onresizestart return their handler's bool, while their
        /// counterparts onmove, onmoveend and onresizeend are void.
        /// </summary>
        public bool oncontrolselect(IHTMLEventObj pEvtObj)
        {
            return ((this.m_oncontrolselectDelegate != null) && this.m_oncontrolselectDelegate(pEvtObj));
        }

        public bool onmovestart(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onmovestartDelegate != null) && this.m_onmovestartDelegate(pEvtObj));
        }

        public void onmoveend(IHTMLEventObj pEvtObj)
        {
            if (this.m_onmoveendDelegate != null)
            {
                this.m_onmoveendDelegate(pEvtObj);
            }
        }

        public bool onresizestart(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onresizestartDelegate != null) && this.m_onresizestartDelegate(pEvtObj));
        }

        public void onresizeend(IHTMLEventObj pEvtObj)
        {
            if (this.m_onresizeendDelegate != null)
            {
                this.m_onresizeendDelegate(pEvtObj);
            }
        }

        /// <summary>
        /// onmousewheel is the only mouse method here that returns a bool; the others return
        /// nothing.
        /// </summary>
        public bool onmousewheel(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onmousewheelDelegate != null) && this.m_onmousewheelDelegate(pEvtObj));
        }

        /// <summary>
        /// onchange returns the handler's bool, or false when m_onchangeDelegate is null; for
        /// example, it is true only if an assigned handler returns true.
        /// </summary>
        public bool onchange(IHTMLEventObj pEvtObj)
        {
            return ((this.m_onchangeDelegate != null) && this.m_onchangeDelegate(pEvtObj));
        }

        /// <summary>
        /// Being internal, only code in the same assembly can create a sink. The class attributes
        /// hide it when a type library is browsed (FHidden) and stop a class interface being
        /// generated for COM (ClassInterfaceType.None).
        /// </summary>
        internal HTMLInputTextElementEvents2_SinkHelper()
        {
            // m_dwCookie starts at zero. None of the event methods above consults it, so
            // forwarding behaves the same whatever value it later holds.
            this.m_dwCookie = 0;
            // Setting each delegate to null means the first call of any event method takes its
            // no-handler path. For example, onselect returns at once and onhelp returns false.
            this.m_onselectDelegate = null;
            this.m_onloadDelegate = null;
            this.m_onerrorDelegate = null;
            this.m_onabortDelegate = null;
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
            // After the constructor returns, one event can be enabled by assigning only its field.
            // For example, setting m_onchangeDelegate makes onchange return that handler's result,
            // while every other method keeps returning nothing or false.
            this.m_onchangeDelegate = null;
        }
    }
}
