/*
 * Relays a fixed set of named event notifications to optional delegates, one stored per event.
 * Each public method checks its own delegate field and, when one is assigned, invokes it with no
 * arguments on the calling thread. Methods declared void skip the call when no delegate is set.
 * Methods declared bool hand back the delegate's result and otherwise fall back to false. The
 * internal constructor clears every delegate field and sets m_dwCookie to 0, so a fresh instance
 * ignores every call. Each method reads only its own field, so calls may arrive in any order
 * without affecting one another.
 */
using System.Runtime.InteropServices;

namespace MSHTML {
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed partial class HTMLInputImageEvents_SinkHelper {
        /// <summary>
        /// This is the void pattern. The event carries no arguments and yields nothing, so when no
        /// handler is assigned the notification is simply dropped.
        /// </summary>
        public void onload() {
            // The null test is what makes handlers optional. Invoking a null delegate would throw
            // NullReferenceException instead of ignoring the event.
            if ((this.m_onloadDelegate != null)) {
                // If the field holds a combined multicast delegate, every target runs in
                // invocation order. An exception from any target propagates out of onload
                // uncaught.
                this.m_onloadDelegate();
            }
        }
        
        /// <summary>
        /// Dispatches the same way as onload. Neither the method nor its delegate takes parameters,
        /// so onerror cannot carry failure details to the handler.
        /// </summary>
        public void onerror() {
            if ((this.m_onerrorDelegate != null)) {
                this.m_onerrorDelegate();
            }
        }
        
        /// <summary>
        /// Like onload, onabort returns at once when its field is null. Assigning or clearing
        /// m_onabortDelegate is the only way to change what this method does.
        /// </summary>
        public void onabort() {
            if ((this.m_onabortDelegate != null)) {
                this.m_onabortDelegate();
            }
        }
        
        /// <summary>
        /// This is the bool pattern: the delegate's result is passed back unchanged. With no
        /// handler, onhelp() yields false; with a handler returning true, it yields true.
        /// </summary>
        public bool onhelp() {
            if ((this.m_onhelpDelegate != null)) {
                // For a multicast delegate only the last target's return value reaches the caller.
                // Earlier targets still run, but their results are discarded.
                return this.m_onhelpDelegate();
            } else {
                // default(bool) is false, so an unassigned bool handler always reports false to
                // the caller.
                return default(bool);
            }
        }
        
        /// <summary>
        /// onclick shares the onhelp pattern. Because the fallback is false, a handler must return
        /// true explicitly for the caller to see true.
        /// </summary>
        public bool onclick() {
            if ((this.m_onclickDelegate != null)) {
                return this.m_onclickDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool ondblclick() {
            if ((this.m_ondblclickDelegate != null)) {
                return this.m_ondblclickDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// onkeypress returns bool, while its neighbours onkeydown and onkeyup return void. Each
        /// method's return type must match the delegate type of its field, so the two kinds cannot
        /// be swapped.
        /// </summary>
        public bool onkeypress() {
            if ((this.m_onkeypressDelegate != null)) {
                return this.m_onkeypressDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onkeydown() {
            if ((this.m_onkeydownDelegate != null)) {
                this.m_onkeydownDelegate();
            }
        }
        
        public void onkeyup() {
            if ((this.m_onkeyupDelegate != null)) {
                this.m_onkeyupDelegate();
            }
        }
        
        /// <summary>
        /// The mouse methods from here to onmouseup all use the void pattern. They invoke their
        /// handlers synchronously on whatever thread calls them, so a slow handler delays the
        /// caller.
        /// </summary>
        public void onmouseout() {
            if ((this.m_onmouseoutDelegate != null)) {
                this.m_onmouseoutDelegate();
            }
        }
        
        public void onmouseover() {
            if ((this.m_onmouseoverDelegate != null)) {
                this.m_onmouseoverDelegate();
            }
        }
        
        public void onmousemove() {
            if ((this.m_onmousemoveDelegate != null)) {
                this.m_onmousemoveDelegate();
            }
        }
        
        public void onmousedown() {
            if ((this.m_onmousedownDelegate != null)) {
                this.m_onmousedownDelegate();
            }
        }
        
        public void onmouseup() {
            if ((this.m_onmouseupDelegate != null)) {
                this.m_onmouseupDelegate();
            }
        }
        
        /// <summary>
        /// onselectstart uses the bool pattern. With no handler, the caller receives false rather
        /// than an exception.
        /// </summary>
        public bool onselectstart() {
            if ((this.m_onselectstartDelegate != null)) {
                return this.m_onselectstartDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// onfilterchange is a void notification, so any result its handler computes cannot be
        /// reported back through this method.
        /// </summary>
        public void onfilterchange() {
            if ((this.m_onfilterchangeDelegate != null)) {
                this.m_onfilterchangeDelegate();
            }
        }
        
        /// <summary>
        /// The drag methods mix both patterns. ondragstart, ondrag, ondragenter, ondragover and
        /// ondrop return bool, while ondragend and ondragleave return void.
        /// </summary>
        public bool ondragstart() {
            if ((this.m_ondragstartDelegate != null)) {
                return this.m_ondragstartDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// onbeforeupdate, onerrorupdate and onrowexit return the handler's bool. onafterupdate,
        /// onrowenter and the three dataset methods are plain void notifications.
        /// </summary>
        public bool onbeforeupdate() {
            if ((this.m_onbeforeupdateDelegate != null)) {
                return this.m_onbeforeupdateDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onafterupdate() {
            if ((this.m_onafterupdateDelegate != null)) {
                this.m_onafterupdateDelegate();
            }
        }
        
        public bool onerrorupdate() {
            if ((this.m_onerrorupdateDelegate != null)) {
                return this.m_onerrorupdateDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onrowexit() {
            if ((this.m_onrowexitDelegate != null)) {
                return this.m_onrowexitDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onrowenter() {
            if ((this.m_onrowenterDelegate != null)) {
                this.m_onrowenterDelegate();
            }
        }
        
        public void ondatasetchanged() {
            if ((this.m_ondatasetchangedDelegate != null)) {
                this.m_ondatasetchangedDelegate();
            }
        }
        
        public void ondataavailable() {
            if ((this.m_ondataavailableDelegate != null)) {
                this.m_ondataavailableDelegate();
            }
        }
        
        public void ondatasetcomplete() {
            if ((this.m_ondatasetcompleteDelegate != null)) {
                this.m_ondatasetcompleteDelegate();
            }
        }
        
        /// <summary>
        /// onlosecapture through onblur each touch only their own field, so a handler attached to
        /// one event never fires for another.
        /// </summary>
        public void onlosecapture() {
            if ((this.m_onlosecaptureDelegate != null)) {
                this.m_onlosecaptureDelegate();
            }
        }
        
        public void onpropertychange() {
            if ((this.m_onpropertychangeDelegate != null)) {
                this.m_onpropertychangeDelegate();
            }
        }
        
        public void onscroll() {
            if ((this.m_onscrollDelegate != null)) {
                this.m_onscrollDelegate();
            }
        }
        
        public void onfocus() {
            if ((this.m_onfocusDelegate != null)) {
                this.m_onfocusDelegate();
            }
        }
        
        public void onblur() {
            if ((this.m_onblurDelegate != null)) {
                this.m_onblurDelegate();
            }
        }
        
        public void onresize() {
            if ((this.m_onresizeDelegate != null)) {
                this.m_onresizeDelegate();
            }
        }
        
        /// <summary>
        /// Each call re-reads m_ondragDelegate, so assigning or clearing the field takes effect
        /// from the next call onward.
        /// </summary>
        public bool ondrag() {
            if ((this.m_ondragDelegate != null)) {
                return this.m_ondragDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void ondragend() {
            if ((this.m_ondragendDelegate != null)) {
                this.m_ondragendDelegate();
            }
        }
        
        public bool ondragenter() {
            if ((this.m_ondragenterDelegate != null)) {
                return this.m_ondragenterDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool ondragover() {
            if ((this.m_ondragoverDelegate != null)) {
                return this.m_ondragoverDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void ondragleave() {
            if ((this.m_ondragleaveDelegate != null)) {
                this.m_ondragleaveDelegate();
            }
        }
        
        public bool ondrop() {
            if ((this.m_ondropDelegate != null)) {
                return this.m_ondropDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// The clipboard methods from onbeforecut to onpaste all use the bool pattern. Each
        /// before-method and its matching action method have separate fields, so a handler on one
        /// does not cover the other.
        /// </summary>
        public bool onbeforecut() {
            if ((this.m_onbeforecutDelegate != null)) {
                return this.m_onbeforecutDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool oncut() {
            if ((this.m_oncutDelegate != null)) {
                return this.m_oncutDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onbeforecopy() {
            if ((this.m_onbeforecopyDelegate != null)) {
                return this.m_onbeforecopyDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool oncopy() {
            if ((this.m_oncopyDelegate != null)) {
                return this.m_oncopyDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onbeforepaste() {
            if ((this.m_onbeforepasteDelegate != null)) {
                return this.m_onbeforepasteDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onpaste() {
            if ((this.m_onpasteDelegate != null)) {
                return this.m_onpasteDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// oncontextmenu returns false when no handler is assigned, the same as every other bool
        /// method in the class.
        /// </summary>
        public bool oncontextmenu() {
            if ((this.m_oncontextmenuDelegate != null)) {
                return this.m_oncontextmenuDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// onrowsdelete, onrowsinserted and oncellchange are void. Their handlers receive no row
        /// data and return nothing through these methods.
        /// </summary>
        public void onrowsdelete() {
            if ((this.m_onrowsdeleteDelegate != null)) {
                this.m_onrowsdeleteDelegate();
            }
        }
        
        public void onrowsinserted() {
            if ((this.m_onrowsinsertedDelegate != null)) {
                this.m_onrowsinsertedDelegate();
            }
        }
        
        public void oncellchange() {
            if ((this.m_oncellchangeDelegate != null)) {
                this.m_oncellchangeDelegate();
            }
        }
        
        /// <summary>
        /// onreadystatechange passes no state value, because the delegate takes no arguments. A
        /// handler must obtain any state by its own means.
        /// </summary>
        public void onreadystatechange() {
            if ((this.m_onreadystatechangeDelegate != null)) {
                this.m_onreadystatechangeDelegate();
            }
        }
        
        public void onbeforeeditfocus() {
            if ((this.m_onbeforeeditfocusDelegate != null)) {
                this.m_onbeforeeditfocusDelegate();
            }
        }
        
        public void onlayoutcomplete() {
            if ((this.m_onlayoutcompleteDelegate != null)) {
                this.m_onlayoutcompleteDelegate();
            }
        }
        
        public void onpage() {
            if ((this.m_onpageDelegate != null)) {
                this.m_onpageDelegate();
            }
        }
        
        /// <summary>
        /// onbeforedeactivate and onbeforeactivate return bool, whereas onactivate and ondeactivate
        /// further down are void.
        /// </summary>
        public bool onbeforedeactivate() {
            if ((this.m_onbeforedeactivateDelegate != null)) {
                return this.m_onbeforedeactivateDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onbeforeactivate() {
            if ((this.m_onbeforeactivateDelegate != null)) {
                return this.m_onbeforeactivateDelegate();
            } else {
                return default(bool);
            }
        }
        
        /// <summary>
        /// The move and resize methods split the same way. The start methods return bool, while
        /// onmove, onmoveend and onresizeend are void.
        /// </summary>
        public void onmove() {
            if ((this.m_onmoveDelegate != null)) {
                this.m_onmoveDelegate();
            }
        }
        
        public bool oncontrolselect() {
            if ((this.m_oncontrolselectDelegate != null)) {
                return this.m_oncontrolselectDelegate();
            } else {
                return default(bool);
            }
        }
        
        public bool onmovestart() {
            if ((this.m_onmovestartDelegate != null)) {
                return this.m_onmovestartDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onmoveend() {
            if ((this.m_onmoveendDelegate != null)) {
                this.m_onmoveendDelegate();
            }
        }
        
        public bool onresizestart() {
            if ((this.m_onresizestartDelegate != null)) {
                return this.m_onresizestartDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onresizeend() {
            if ((this.m_onresizeendDelegate != null)) {
                this.m_onresizeendDelegate();
            }
        }
        
        /// <summary>
        /// onmouseenter and onmouseleave are void, unlike onmousewheel just below, which passes
        /// back the handler's bool.
        /// </summary>
        public void onmouseenter() {
            if ((this.m_onmouseenterDelegate != null)) {
                this.m_onmouseenterDelegate();
            }
        }
        
        public void onmouseleave() {
            if ((this.m_onmouseleaveDelegate != null)) {
                this.m_onmouseleaveDelegate();
            }
        }
        
        public bool onmousewheel() {
            if ((this.m_onmousewheelDelegate != null)) {
                return this.m_onmousewheelDelegate();
            } else {
                return default(bool);
            }
        }
        
        public void onactivate() {
            if ((this.m_onactivateDelegate != null)) {
                this.m_onactivateDelegate();
            }
        }
        
        public void ondeactivate() {
            if ((this.m_ondeactivateDelegate != null)) {
                this.m_ondeactivateDelegate();
            }
        }
        
        /// <summary>
        /// onfocusin and onfocusout have fields separate from onfocus and onblur. Each of the four
        /// fields must be assigned on its own for a handler to run.
        /// </summary>
        public void onfocusin() {
            if ((this.m_onfocusinDelegate != null)) {
                this.m_onfocusinDelegate();
            }
        }
        
        public void onfocusout() {
            if ((this.m_onfocusoutDelegate != null)) {
                this.m_onfocusoutDelegate();
            }
        }
        
        /// <summary>
        /// The constructor is internal, so only code in the same assembly can create instances. It
        /// assigns no delegate, so every event starts unhandled.
        /// </summary>
        internal HTMLInputImageEvents_SinkHelper() {
            this.m_dwCookie = 0;
            // Clearing each delegate field sends every dispatch method down its no-handler branch
            // until a delegate is assigned. Void methods return at once, and bool methods return
            // false.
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
            // Adding a new event means adding its field, its dispatch method and a reset line in
            // this list, keeping the three in step.
            this.m_onfocusoutDelegate = null;
        }
    }
}
