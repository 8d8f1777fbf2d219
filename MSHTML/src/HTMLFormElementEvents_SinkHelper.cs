/*
 * Receives form-element events through the HTMLFormElementEvents interface and forwards each one
 * to a delegate held in a matching field, so managed code reacts by assigning delegates instead of
 * implementing every interface method itself. The class exposes no class interface of its own and
 * is marked hidden in the type library, so COM callers reach it only through the interfaces it
 * implements. The constructor clears the cookie and every delegate field; after that, each event
 * method checks only its own field and either invokes it or does nothing. Methods whose event
 * returns bool hand back the delegate's result, or false when no delegate is set. No event method
 * reads another method's field, so handlers can be set or cleared one at a time, in any order.
 */
namespace MSHTML
{
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed partial class HTMLFormElementEvents_SinkHelper : HTMLFormElementEvents
    {
        /// <summary>
        /// Internal, so only code in this assembly can create a sink; a new instance has no
        /// handlers and stays inert until delegate fields are assigned.
        /// </summary>
        internal HTMLFormElementEvents_SinkHelper()
        {
            // The cookie starts at zero; none of the event methods read it, so its value has no
            // effect on how events are dispatched.
            this.m_dwCookie = 0;
            // These assignments match the runtime default for reference fields, so they make the
            // starting state explicit: every event method begins with its delegate null and
            // therefore does nothing until one is set.
            this.m_onsubmitDelegate = null;
            this.m_onresetDelegate = null;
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
            this.m_onbeforeeditfocusDelegate = null;
            this.m_onlayoutcompleteDelegate = null;
            this.m_onpageDelegate = null;
            this.m_onbeforedeactivateDelegate = null;
            this.m_onbeforeactivateDelegate = null;
            this.m_onmoveDelegate = null;
            this.m_oncontrolselectDelegate = null;
            this.m_onmovestartDelegate = null;
            this.m_onmoveendDelegate = null;
            this.m_onresizestartDelegate = null;
            this.m_onresizeendDelegate = null;
            this.m_onmouseenterDelegate = null;
            this.m_onmouseleaveDelegate = null;
            this.m_onmousewheelDelegate = null;
            this.m_onactivateDelegate = null;
            this.m_ondeactivateDelegate = null;
            this.m_onfocusinDelegate = null;
            this.m_onfocusoutDelegate = null;
        }

        /// <summary>
        /// Returns the handler's bool unchanged; with no handler assigned it returns false, so the
        /// caller always gets a value whether or not anything is listening.
        /// </summary>
        public bool onsubmit()
        {
            if (this.m_onsubmitDelegate != null)
            {
                // If the field holds a combined delegate, every handler in it runs in order and
                // only the last one's result is returned; an exception thrown by a handler is not
                // caught here and passes straight to the caller.
                return this.m_onsubmitDelegate();
            }
            return false;
        }

        /// <summary>
        /// Same pattern as onsubmit: a handler returning true makes this return true, and setting
        /// the field back to null makes the next call return false.
        /// </summary>
        public bool onreset()
        {
            if (this.m_onresetDelegate != null)
            {
                return this.m_onresetDelegate();
            }
            return false;
        }

        public bool onhelp()
        {
            if (this.m_onhelpDelegate != null)
            {
                return this.m_onhelpDelegate();
            }
            return false;
        }

        public bool onclick()
        {
            if (this.m_onclickDelegate != null)
            {
                return this.m_onclickDelegate();
            }
            return false;
        }

        public bool ondblclick()
        {
            if (this.m_ondblclickDelegate != null)
            {
                return this.m_ondblclickDelegate();
            }
            return false;
        }

        public bool onkeypress()
        {
            if (this.m_onkeypressDelegate != null)
            {
                return this.m_onkeypressDelegate();
            }
            return false;
        }

        /// <summary>
        /// First of the void events: running the handler is the whole effect, and with the field
        /// null the call returns at once with nothing run and nothing reported.
        /// </summary>
        public void onkeydown()
        {
            if (this.m_onkeydownDelegate != null)
            {
                this.m_onkeydownDelegate();
            }
        }

        public void onkeyup()
        {
            if (this.m_onkeyupDelegate != null)
            {
                this.m_onkeyupDelegate();
            }
        }

        public void onmouseout()
        {
            if (this.m_onmouseoutDelegate != null)
            {
                this.m_onmouseoutDelegate();
            }
        }

        /// <summary>
        /// The mouse movement and button events here are all void, so whatever their handlers do,
        /// the caller receives no result from them.
        /// </summary>
        public void onmouseover()
        {
            if (this.m_onmouseoverDelegate != null)
            {
                this.m_onmouseoverDelegate();
            }
        }

        public void onmousemove()
        {
            if (this.m_onmousemoveDelegate != null)
            {
                this.m_onmousemoveDelegate();
            }
        }

        public void onmousedown()
        {
            if (this.m_onmousedownDelegate != null)
            {
                this.m_onmousedownDelegate();
            }
        }

        public void onmouseup()
        {
            if (this.m_onmouseupDelegate != null)
            {
                this.m_onmouseupDelegate();
            }
        }

        /// <summary>
        /// Returns bool unlike the mouse events around it, so its delegate must produce a result;
        /// with no delegate set it reports false.
        /// </summary>
        public bool onselectstart()
        {
            if (this.m_onselectstartDelegate != null)
            {
                return this.m_onselectstartDelegate();
            }
            return false;
        }

        /// <summary>
        /// Void, so a filter change only runs the handler for its side effects; an unset field
        /// makes the event a no-op.
        /// </summary>
        public void onfilterchange()
        {
            if (this.m_onfilterchangeDelegate != null)
            {
                this.m_onfilterchangeDelegate();
            }
        }

        public bool ondragstart()
        {
            if (this.m_ondragstartDelegate != null)
            {
                return this.m_ondragstartDelegate();
            }
            return false;
        }

        /// <summary>
        /// The update events split by return type: onbeforeupdate, onerrorupdate and onrowexit pass
        /// back their handler's bool or false, while onafterupdate and onrowenter only run theirs.
        /// </summary>
        public bool onbeforeupdate()
        {
            if (this.m_onbeforeupdateDelegate != null)
            {
                return this.m_onbeforeupdateDelegate();
            }
            return false;
        }

        public void onafterupdate()
        {
            if (this.m_onafterupdateDelegate != null)
            {
                this.m_onafterupdateDelegate();
            }
        }

        public bool onerrorupdate()
        {
            if (this.m_onerrorupdateDelegate != null)
            {
                return this.m_onerrorupdateDelegate();
            }
            return false;
        }

        public bool onrowexit()
        {
            if (this.m_onrowexitDelegate != null)
            {
                return this.m_onrowexitDelegate();
            }
            return false;
        }

        public void onrowenter()
        {
            if (this.m_onrowenterDelegate != null)
            {
                this.m_onrowenterDelegate();
            }
        }

        /// <summary>
        /// ondatasetchanged, ondataavailable and ondatasetcomplete each invoke only their own
        /// field, so a handler assigned for one of them never fires for the other two.
        /// </summary>
        public void ondatasetchanged()
        {
            if (this.m_ondatasetchangedDelegate != null)
            {
                this.m_ondatasetchangedDelegate();
            }
        }

        public void ondataavailable()
        {
            if (this.m_ondataavailableDelegate != null)
            {
                this.m_ondataavailableDelegate();
            }
        }

        public void ondatasetcomplete()
        {
            if (this.m_ondatasetcompleteDelegate != null)
            {
                this.m_ondatasetcompleteDelegate();
            }
        }

        /// <summary>
        /// Void, like the property change, scroll and resize events that follow; each checks its
        /// field just before invoking it, so assigning a handler takes effect from the next event
        /// on.
        /// </summary>
        public void onlosecapture()
        {
            if (this.m_onlosecaptureDelegate != null)
            {
                this.m_onlosecaptureDelegate();
            }
        }

        public void onpropertychange()
        {
            if (this.m_onpropertychangeDelegate != null)
            {
                this.m_onpropertychangeDelegate();
            }
        }

        public void onscroll()
        {
            if (this.m_onscrollDelegate != null)
            {
                this.m_onscrollDelegate();
            }
        }

        /// <summary>
        /// onfocus and onblur are separate from onfocusin and onfocusout further down; each of the
        /// four checks only its own field, so reacting to a focus change in every form takes four
        /// assignments.
        /// </summary>
        public void onfocus()
        {
            if (this.m_onfocusDelegate != null)
            {
                this.m_onfocusDelegate();
            }
        }

        public void onblur()
        {
            if (this.m_onblurDelegate != null)
            {
                this.m_onblurDelegate();
            }
        }

        public void onresize()
        {
            if (this.m_onresizeDelegate != null)
            {
                this.m_onresizeDelegate();
            }
        }

        /// <summary>
        /// In the drag group ondrag, ondragenter, ondragover and ondrop return the handler's bool,
        /// while ondragend and ondragleave are void; with only ondragend handled, the bool drag
        /// methods still return false.
        /// </summary>
        public bool ondrag()
        {
            if (this.m_ondragDelegate != null)
            {
                return this.m_ondragDelegate();
            }
            return false;
        }

        public void ondragend()
        {
            if (this.m_ondragendDelegate != null)
            {
                this.m_ondragendDelegate();
            }
        }

        public bool ondragenter()
        {
            if (this.m_ondragenterDelegate != null)
            {
                return this.m_ondragenterDelegate();
            }
            return false;
        }

        public bool ondragover()
        {
            if (this.m_ondragoverDelegate != null)
            {
                return this.m_ondragoverDelegate();
            }
            return false;
        }

        public void ondragleave()
        {
            if (this.m_ondragleaveDelegate != null)
            {
                this.m_ondragleaveDelegate();
            }
        }

        public bool ondrop()
        {
            if (this.m_ondropDelegate != null)
            {
                return this.m_ondropDelegate();
            }
            return false;
        }

        /// <summary>
        /// The six clipboard methods from onbeforecut to onpaste, and oncontextmenu after them, all
        /// return bool, so each pairs with a delegate that yields a value; with none set, each
        /// reports false.
        /// </summary>
        public bool onbeforecut()
        {
            if (this.m_onbeforecutDelegate != null)
            {
                return this.m_onbeforecutDelegate();
            }
            return false;
        }

        public bool oncut()
        {
            if (this.m_oncutDelegate != null)
            {
                return this.m_oncutDelegate();
            }
            return false;
        }

        public bool onbeforecopy()
        {
            if (this.m_onbeforecopyDelegate != null)
            {
                return this.m_onbeforecopyDelegate();
            }
            return false;
        }

        public bool oncopy()
        {
            if (this.m_oncopyDelegate != null)
            {
                return this.m_oncopyDelegate();
            }
            return false;
        }

        public bool onbeforepaste()
        {
            if (this.m_onbeforepasteDelegate != null)
            {
                return this.m_onbeforepasteDelegate();
            }
            return false;
        }

        public bool onpaste()
        {
            if (this.m_onpasteDelegate != null)
            {
                return this.m_onpasteDelegate();
            }
            return false;
        }

        public bool oncontextmenu()
        {
            if (this.m_oncontextmenuDelegate != null)
            {
                return this.m_oncontextmenuDelegate();
            }
            return false;
        }

        /// <summary>
        /// Row and cell change notifications are void, so their handlers run for side effects only
        /// and nothing they compute reaches the caller.
        /// </summary>
        public void onrowsdelete()
        {
            if (this.m_onrowsdeleteDelegate != null)
            {
                this.m_onrowsdeleteDelegate();
            }
        }

        public void onrowsinserted()
        {
            if (this.m_onrowsinsertedDelegate != null)
            {
                this.m_onrowsinsertedDelegate();
            }
        }

        public void oncellchange()
        {
            if (this.m_oncellchangeDelegate != null)
            {
                this.m_oncellchangeDelegate();
            }
        }

        /// <summary>
        /// Void like the layout and page events below; an unset field means the notification is
        /// dropped silently instead of raising an error.
        /// </summary>
        public void onreadystatechange()
        {
            if (this.m_onreadystatechangeDelegate != null)
            {
                this.m_onreadystatechangeDelegate();
            }
        }

        public void onbeforeeditfocus()
        {
            if (this.m_onbeforeeditfocusDelegate != null)
            {
                this.m_onbeforeeditfocusDelegate();
            }
        }

        public void onlayoutcomplete()
        {
            if (this.m_onlayoutcompleteDelegate != null)
            {
                this.m_onlayoutcompleteDelegate();
            }
        }

        public void onpage()
        {
            if (this.m_onpageDelegate != null)
            {
                this.m_onpageDelegate();
            }
        }

        /// <summary>
        /// The before-activation methods return bool, while onactivate and ondeactivate further
        /// down are void; for example, with only m_onactivateDelegate set, onbeforeactivate still
        /// returns false.
        /// </summary>
        public bool onbeforedeactivate()
        {
            if (this.m_onbeforedeactivateDelegate != null)
            {
                return this.m_onbeforedeactivateDelegate();
            }
            return false;
        }

        public bool onbeforeactivate()
        {
            if (this.m_onbeforeactivateDelegate != null)
            {
                return this.m_onbeforeactivateDelegate();
            }
            return false;
        }

        public void onmove()
        {
            if (this.m_onmoveDelegate != null)
            {
                this.m_onmoveDelegate();
            }
        }

        public bool oncontrolselect()
        {
            if (this.m_oncontrolselectDelegate != null)
            {
                return this.m_oncontrolselectDelegate();
            }
            return false;
        }

        /// <summary>
        /// Start events for move and resize return bool, while their end events and onmove itself
        /// are void, so the start handlers are the only ones in this group whose answer comes back
        /// to the caller.
        /// </summary>
        public bool onmovestart()
        {
            if (this.m_onmovestartDelegate != null)
            {
                return this.m_onmovestartDelegate();
            }
            return false;
        }

        public void onmoveend()
        {
            if (this.m_onmoveendDelegate != null)
            {
                this.m_onmoveendDelegate();
            }
        }

        public bool onresizestart()
        {
            if (this.m_onresizestartDelegate != null)
            {
                return this.m_onresizestartDelegate();
            }
            return false;
        }

        public void onresizeend()
        {
            if (this.m_onresizeendDelegate != null)
            {
                this.m_onresizeendDelegate();
            }
        }

        public void onmouseenter()
        {
            if (this.m_onmouseenterDelegate != null)
            {
                this.m_onmouseenterDelegate();
            }
        }

        public void onmouseleave()
        {
            if (this.m_onmouseleaveDelegate != null)
            {
                this.m_onmouseleaveDelegate();
            }
        }

        /// <summary>
        /// The only bool among the final mouse methods: with no handler it returns false, while
        /// onmouseenter and onmouseleave simply return.
        /// </summary>
        public bool onmousewheel()
        {
            if (this.m_onmousewheelDelegate != null)
            {
                return this.m_onmousewheelDelegate();
            }
            return false;
        }

        /// <summary>
        /// Activation itself is void, unlike the onbeforeactivate and onbeforedeactivate checks
        /// above, so its handler's outcome is not reported back.
        /// </summary>
        public void onactivate()
        {
            if (this.m_onactivateDelegate != null)
            {
                this.m_onactivateDelegate();
            }
        }

        public void ondeactivate()
        {
            if (this.m_ondeactivateDelegate != null)
            {
                this.m_ondeactivateDelegate();
            }
        }

        public void onfocusin()
        {
            if (this.m_onfocusinDelegate != null)
            {
                this.m_onfocusinDelegate();
            }
        }

        /// <summary>
        /// Last event method; like every void one it invokes its delegate once when set and
        /// otherwise returns at once.
        /// </summary>
        public void onfocusout()
        {
            if (this.m_onfocusoutDelegate != null)
            {
                this.m_onfocusoutDelegate();
            }
        }
    }
}
