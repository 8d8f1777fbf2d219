#pragma warning disable 1591

namespace AxACTIVEVOICEPROJECTLib
{
    using System;
    
    
    /// <summary>
    ///_DirectSSEvents_ClickInEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_ClickInEventHandler(object sender, _DirectSSEvents_ClickInEvent e);
    /// <summary>
    /// Holds the two coordinates of a ClickIn callback; the values are copied as given, with no
    /// range check or unit conversion.
    /// </summary>
    public class _DirectSSEvents_ClickInEvent
    {
        
        /// <summary>
        /// These are public fields rather than properties, so any handler that receives the object
        /// can overwrite them.
        /// </summary>
        public int x;
        public int y;
        
        /// <summary>
        /// Both arguments are stored as passed; negative or zero values are kept unchanged.
        /// </summary>
        public _DirectSSEvents_ClickInEvent(int x, int y)
        {
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    ///_DirectSSEvents_ClickOutEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_ClickOutEventHandler(object sender, _DirectSSEvents_ClickOutEvent e);
    /// <summary>
    /// Same shape as the ClickIn argument class but a distinct type, so a ClickOut handler cannot
    /// be attached to the ClickIn delegate.
    /// </summary>
    public class _DirectSSEvents_ClickOutEvent
    {
        
        public int x;
        public int y;
        
        public _DirectSSEvents_ClickOutEvent(int x, int y)
        {
            this.x = x;
            this.y = y;
        }
    }

    /// <summary>
    ///_DirectSSEvents_AudioStartEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_AudioStartEventHandler(object sender, _DirectSSEvents_AudioStartEvent e);
    /// <summary>
    /// Carries the hi and lo integers of AudioStart as two separate fields; nothing here joins them
    /// into one value, so a consumer that needs a combined number must build it itself.
    /// </summary>
    public class _DirectSSEvents_AudioStartEvent
    {
        
        public int hi;
        public int lo;
        
        /// <summary>
        /// Stores hi and lo in the order received; swapping the arguments at a call site would
        /// compile, because both are int.
        /// </summary>
        public _DirectSSEvents_AudioStartEvent(int hi, int lo)
        {
            this.hi = hi;
            this.lo = lo;
        }
    }

    /// <summary>
    ///_DirectSSEvents_AudioStopEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_AudioStopEventHandler(object sender, _DirectSSEvents_AudioStopEvent e);
    /// <summary>
    /// Mirrors the AudioStart argument class field for field; only the delegate and the callback
    /// that creates it differ.
    /// </summary>
    public class _DirectSSEvents_AudioStopEvent
    {
        
        public int hi;
        public int lo;
        
        public _DirectSSEvents_AudioStopEvent(int hi, int lo)
        {
            this.hi = hi;
            this.lo = lo;
        }
    }

    /// <summary>
    ///_DirectSSEvents_AttribChangedEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_AttribChangedEventHandler(object sender, _DirectSSEvents_AttribChangedEvent e);
    /// <summary>
    /// which_attribute is stored as the raw int from the callback; no mapping to named values
    /// exists in this code.
    /// </summary>
    public class _DirectSSEvents_AttribChangedEvent
    {
        
        public int which_attribute;
        
        public _DirectSSEvents_AttribChangedEvent(int which_attribute)
        {
            this.which_attribute = which_attribute;
        }
    }

    /// <summary>
    ///_DirectSSEvents_VisualEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_VisualEventHandler(object sender, _DirectSSEvents_VisualEvent e);
    /// <summary>
    /// Packs the thirteen values of one Visual callback; the multicaster passes them straight
    /// through in the order they arrive.
    /// </summary>
    public class _DirectSSEvents_VisualEvent
    {
        
        /// <summary>
        /// timehi and timelo are kept as two separate ints, like hi and lo in the other argument
        /// classes.
        /// </summary>
        public int timehi;
        public int timelo;
        public short phoneme;
        public short enginePhoneme;
        public int hints;
        public short mouthHeight;
        public short bMouthWidth;
        public short bMouthUpturn;
        public short bJawOpen;
        public short teethUpperVisible;
        public short teethLowerVisible;
        public short tonguePosn;
        public short lipTension;
        
        /// <summary>
        /// Every parameter is copied to the field of the same name. Several neighbouring parameters
        /// are short, so swapping two of them at a call site would compile without error, and
        /// callers must keep this exact order.
        /// </summary>
        public _DirectSSEvents_VisualEvent(int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension)
        {
            this.timehi = timehi;
            this.timelo = timelo;
            this.phoneme = phoneme;
            this.enginePhoneme = enginePhoneme;
            this.hints = hints;
            this.mouthHeight = mouthHeight;
            this.bMouthWidth = bMouthWidth;
            this.bMouthUpturn = bMouthUpturn;
            this.bJawOpen = bJawOpen;
            this.teethUpperVisible = teethUpperVisible;
            this.teethLowerVisible = teethLowerVisible;
            this.tonguePosn = tonguePosn;
            this.lipTension = lipTension;
        }
    }

    /// <summary>
    ///_DirectSSEvents_WordPositionEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_WordPositionEventHandler(object sender, _DirectSSEvents_WordPositionEvent e);
    /// <summary>
    /// Adds byteoffset to the hi and lo pair; all three ints are stored unchanged.
    /// </summary>
    public class _DirectSSEvents_WordPositionEvent
    {
        
        public int hi;
        public int lo;
        public int byteoffset;
        
        public _DirectSSEvents_WordPositionEvent(int hi, int lo, int byteoffset)
        {
            this.hi = hi;
            this.lo = lo;
            this.byteoffset = byteoffset;
        }
    }

    /// <summary>
    ///_DirectSSEvents_BookMarkEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_BookMarkEventHandler(object sender, _DirectSSEvents_BookMarkEvent e);
    /// <summary>
    /// markNum is kept as the int received, alongside the hi and lo pair.
    /// </summary>
    public class _DirectSSEvents_BookMarkEvent
    {
        
        public int hi;
        public int lo;
        public int markNum;
        
        public _DirectSSEvents_BookMarkEvent(int hi, int lo, int markNum)
        {
            this.hi = hi;
            this.lo = lo;
            this.markNum = markNum;
        }
    }

    /// <summary>
    ///_DirectSSEvents_TextDataStartedEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_TextDataStartedEventHandler(object sender, _DirectSSEvents_TextDataStartedEvent e);
    /// <summary>
    /// Same two-int shape as the audio start and stop classes, but a separate type bound to its own
    /// delegate.
    /// </summary>
    public class _DirectSSEvents_TextDataStartedEvent
    {
        
        public int hi;
        public int lo;
        
        public _DirectSSEvents_TextDataStartedEvent(int hi, int lo)
        {
            this.hi = hi;
            this.lo = lo;
        }
    }

    /// <summary>
    ///_DirectSSEvents_TextDataDoneEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_TextDataDoneEventHandler(object sender, _DirectSSEvents_TextDataDoneEvent e);
    /// <summary>
    /// flags arrives as a plain int and is stored without being split into bits.
    /// </summary>
    public class _DirectSSEvents_TextDataDoneEvent
    {
        
        public int hi;
        public int lo;
        public int flags;
        
        public _DirectSSEvents_TextDataDoneEvent(int hi, int lo, int flags)
        {
            this.hi = hi;
            this.lo = lo;
            this.flags = flags;
        }
    }

    /// <summary>
    ///_DirectSSEvents_ActiveVoiceStartupEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_ActiveVoiceStartupEventHandler(object sender, _DirectSSEvents_ActiveVoiceStartupEvent e);
    /// <summary>
    /// init and init2 are stored as received; nothing here reads or checks them.
    /// </summary>
    public class _DirectSSEvents_ActiveVoiceStartupEvent
    {
        
        public int init;
        public int init2;
        
        public _DirectSSEvents_ActiveVoiceStartupEvent(int init, int init2)
        {
            this.init = init;
            this.init2 = init2;
        }
    }

    /// <summary>
    ///_DirectSSEvents_ErrorEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_ErrorEventHandler(object sender, _DirectSSEvents_ErrorEvent e);
    /// <summary>
    /// Takes an unsigned code and two strings; the strings are stored as the references passed in,
    /// so a null string stays null.
    /// </summary>
    public class _DirectSSEvents_ErrorEvent
    {
        
        public uint warning;
        public string details;
        public string message;
        
        public _DirectSSEvents_ErrorEvent(uint warning, string details, string message)
        {
            this.warning = warning;
            this.details = details;
            this.message = message;
        }
    }

    /// <summary>
    ///_DirectSSEvents_warningEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_warningEventHandler(object sender, _DirectSSEvents_warningEvent e);
    /// <summary>
    /// Has the same fields as the Error argument class; keeping two types lets Error and warning
    /// handlers be attached to different delegates.
    /// </summary>
    public class _DirectSSEvents_warningEvent
    {
        
        public uint warning;
        public string details;
        public string message;
        
        public _DirectSSEvents_warningEvent(uint warning, string details, string message)
        {
            this.warning = warning;
            this.details = details;
            this.message = message;
        }
    }

    /// <summary>
    ///_DirectSSEvents_VisualFutureEventHandler delegate
    ///</summary>
    public delegate void _DirectSSEvents_VisualFutureEventHandler(object sender, _DirectSSEvents_VisualFutureEvent e);
    /// <summary>
    /// Holds the same thirteen values as the Visual argument class, with milliseconds placed first
    /// in both the fields and the constructor.
    /// </summary>
    public class _DirectSSEvents_VisualFutureEvent
    {
        
        public int milliseconds;
        public int timehi;
        public int timelo;
        public short phoneme;
        public short enginePhoneme;
        public int hints;
        public short mouthHeight;
        public short bMouthWidth;
        public short bMouthUpturn;
        public short bJawOpen;
        public short teethUpperVisible;
        public short teethLowerVisible;
        public short tonguePosn;
        public short lipTension;
        
        /// <summary>
        /// Parameter order must match VisualFuture in the multicaster exactly; milliseconds comes
        /// before timehi, unlike the Visual constructor.
        /// </summary>
        public _DirectSSEvents_VisualFutureEvent(int milliseconds, int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension)
        {
            this.milliseconds = milliseconds;
            this.timehi = timehi;
            this.timelo = timelo;
            this.phoneme = phoneme;
            this.enginePhoneme = enginePhoneme;
            this.hints = hints;
            this.mouthHeight = mouthHeight;
            this.bMouthWidth = bMouthWidth;
            this.bMouthUpturn = bMouthUpturn;
            this.bJawOpen = bJawOpen;
            this.teethUpperVisible = teethUpperVisible;
            this.teethLowerVisible = teethLowerVisible;
            this.tonguePosn = tonguePosn;
            this.lipTension = lipTension;
        }
    }
    
    /// <summary>
    ///AxDirectSSEventMulticaster Class
    ///</summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxDirectSSEventMulticaster : ACTIVEVOICEPROJECTLib._DirectSSEvents
    {
            
        /// <summary>
        /// This is the control that every callback forwards to and passes as the sender; it is set
        /// once in the constructor and never changed.
        /// </summary>
        private AxDirectSS parent;
            
        /// <summary>
        /// ClassInterfaceType.None on the class means COM sees only the _DirectSSEvents interface,
        /// with no generated class interface. The parent must not be null: no member checks it, so
        /// a null parent would make every callback throw NullReferenceException.
        /// </summary>
        public AxDirectSSEventMulticaster(AxDirectSS parent)
        {
            this.parent = parent;
        }
            
        /// <summary>
        /// Each callback follows one pattern. It wraps its arguments in a new argument object, then
        /// calls the matching RaiseOn method on parent with parent itself as sender, so handlers
        /// see the control rather than this multicaster as the source.
        /// </summary>
        public virtual void ClickIn(int x, int y)
        {
            // A fresh argument object is built on every call, so nothing is kept between
            // callbacks.
            parent.RaiseOnClickIn(parent, new _DirectSSEvents_ClickInEvent(x, y));
        }
            
        public virtual void ClickOut(int x, int y)
        {
            parent.RaiseOnClickOut(parent, new _DirectSSEvents_ClickOutEvent(x, y));
        }
            
        /// <summary>
        /// hi and lo go to the argument constructor in the order they arrive, matching the field
        /// order of AudioStart's argument class.
        /// </summary>
        public virtual void AudioStart(int hi, int lo)
        {
            parent.RaiseOnAudioStart(parent, new _DirectSSEvents_AudioStartEvent(hi, lo));
        }
            
        public virtual void AudioStop(int hi, int lo)
        {
            parent.RaiseOnAudioStop(parent, new _DirectSSEvents_AudioStopEvent(hi, lo));
        }
            
        public virtual void AttribChanged(int which_attribute)
        {
            parent.RaiseOnAttribChanged(parent, new _DirectSSEvents_AttribChangedEvent(which_attribute));
        }
            
        /// <summary>
        /// The thirteen arguments go to the constructor in the same order they arrive; reordering
        /// them here would silently mix up the short values.
        /// </summary>
        public virtual void Visual(int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension)
        {
            parent.RaiseOnVisual(parent, new _DirectSSEvents_VisualEvent(timehi, timelo, phoneme, enginePhoneme, hints, mouthHeight, bMouthWidth, bMouthUpturn, bJawOpen, teethUpperVisible, teethLowerVisible, tonguePosn, lipTension));
        }
            
        /// <summary>
        /// byteoffset is forwarded unchanged as the third value, after hi and lo.
        /// </summary>
        public virtual void WordPosition(int hi, int lo, int byteoffset)
        {
            parent.RaiseOnWordPosition(parent, new _DirectSSEvents_WordPositionEvent(hi, lo, byteoffset));
        }
            
        /// <summary>
        /// markNum is passed through as received, after hi and lo.
        /// </summary>
        public virtual void BookMark(int hi, int lo, int markNum)
        {
            parent.RaiseOnBookMark(parent, new _DirectSSEvents_BookMarkEvent(hi, lo, markNum));
        }
            
        public virtual void TextDataStarted(int hi, int lo)
        {
            parent.RaiseOnTextDataStarted(parent, new _DirectSSEvents_TextDataStartedEvent(hi, lo));
        }
            
        /// <summary>
        /// flags is forwarded unchanged along with hi and lo.
        /// </summary>
        public virtual void TextDataDone(int hi, int lo, int flags)
        {
            parent.RaiseOnTextDataDone(parent, new _DirectSSEvents_TextDataDoneEvent(hi, lo, flags));
        }
            
        public virtual void ActiveVoiceStartup(int init, int init2)
        {
            parent.RaiseOnActiveVoiceStartup(parent, new _DirectSSEvents_ActiveVoiceStartupEvent(init, init2));
        }
            
        /// <summary>
        ///Debugging Method
        ///</summary>
        public virtual void Debugging()
        {
            // Debugging carries no arguments, so a plain EventArgs is passed instead of a
            // dedicated argument class.
            parent.RaiseOnDebugging(parent, new System.EventArgs());
        }
            
        /// <summary>
        /// The code and both strings are forwarded without checks, so null or empty strings reach
        /// handlers as they are.
        /// </summary>
        public virtual void Error(uint warning, string details, string message)
        {
            parent.RaiseOnError(parent, new _DirectSSEvents_ErrorEvent(warning, details, message));
        }
            
        /// <summary>
        /// The lowercase method name is kept as it stands; inside the method, the identifier
        /// warning refers to the uint parameter, not the method.
        /// </summary>
        public virtual void warning(uint warning, string details, string message)
        {
            parent.RaiseOnwarning(parent, new _DirectSSEvents_warningEvent(warning, details, message));
        }
            
        /// <summary>
        /// Same values as Visual plus a leading milliseconds argument; the two callbacks raise
        /// different events.
        /// </summary>
        public virtual void VisualFuture(int milliseconds, int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension)
        {
            // milliseconds is passed first, matching the VisualFuture argument constructor's
            // parameter order.
            parent.RaiseOnVisualFuture(parent, new _DirectSSEvents_VisualFutureEvent(milliseconds, timehi, timelo, phoneme, enginePhoneme, hints, mouthHeight, bMouthWidth, bMouthUpturn, bJawOpen, teethUpperVisible, teethLowerVisible, tonguePosn, lipTension));
        }
    }
}
#pragma warning restore 1591
