/*
 * Declares the speech control's dispatch event interface and a Windows Forms control that
 * republishes each of its notifications as a .NET event. Each notification pairs a public event
 * with an internal RaiseOn method that calls that event's handlers at once, on the calling thread,
 * and does nothing when none are attached. Besides OcxState and the event fields the control holds
 * no state, and the shown class neither creates nor calls any COM object.
 */
namespace ACTIVEVOICEPROJECTLib
{
    /// <summary>
    /// The speech control's event interface, which AxDirectSSEventMulticaster implements.
    /// </summary>
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DirectSSEvents
    {
        /// <summary>
        /// Callers reach these members by dispatch, so their order, parameter types and parameter
        /// counts must stay as the control's events are declared.
        /// </summary>
        void ClickIn(int x, int y);
        void ClickOut(int x, int y);
        void AudioStart(int hi, int lo);
        void AudioStop(int hi, int lo);
        void AttribChanged(int which_attribute);
        void Visual(int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension);
        void WordPosition(int hi, int lo, int byteoffset);
        void BookMark(int hi, int lo, int markNum);
        void TextDataStarted(int hi, int lo);
        void TextDataDone(int hi, int lo, int flags);
        void ActiveVoiceStartup(int init, int init2);
        /// <summary>
        /// The one member with no parameters, which is why AxDirectSS raises it with plain
        /// EventArgs instead of a typed event object.
        /// </summary>
        void Debugging();
        /// <summary>
        /// Error and warning share one signature; the lowercase member name is kept as is by the
        /// event and RaiseOn method of the same name below.
        /// </summary>
        void Error(uint warning, string details, string message);
        void warning(uint warning, string details, string message);
        /// <summary>
        /// Carries the same parameters as Visual, with one leading milliseconds argument.
        /// </summary>
        void VisualFuture(int milliseconds, int timehi, int timelo, short phoneme, short enginePhoneme, int hints, short mouthHeight, short bMouthWidth, short bMouthUpturn, short bJawOpen, short teethUpperVisible, short teethLowerVisible, short tonguePosn, short lipTension);
    }
}

namespace AxACTIVEVOICEPROJECTLib
{
    using System;
    using System.ComponentModel;
    using System.Windows.Forms;

    /// <summary>
    /// Windows Forms wrapper of the DirectSS speech control. It derives from Control, as Mono cannot
    /// show an AxHost; the control's notifications reach it through AxDirectSSEventMulticaster, which
    /// calls the RaiseOn methods, and each raises its event with the arguments it was given.
    /// </summary>
    public class AxDirectSS : Control, ISupportInitialize
    {
        /// <summary>
        /// Only stored and returned; nothing in this class reads it.
        /// </summary>
        public AxHost.State OcxState { get; set; }

        /// <summary>
        /// Both calls do nothing, so designer code may call them in any order, or not at all.
        /// </summary>
        void ISupportInitialize.BeginInit() { }
        void ISupportInitialize.EndInit() { }

        public event _DirectSSEvents_ClickInEventHandler ClickIn;

        /// <summary>
        /// The sender and event object are passed through unchanged, not replaced with this
        /// control. Handlers run in the order they were added; an exception from one skips the rest
        /// and reaches the caller of this method.
        /// </summary>
        internal void RaiseOnClickIn(object sender, _DirectSSEvents_ClickInEvent e)
        {
            if (ClickIn != null) ClickIn(sender, e);
        }

        public event _DirectSSEvents_ClickOutEventHandler ClickOut;

        internal void RaiseOnClickOut(object sender, _DirectSSEvents_ClickOutEvent e)
        {
            if (ClickOut != null) ClickOut(sender, e);
        }

        public event _DirectSSEvents_AudioStartEventHandler AudioStart;

        internal void RaiseOnAudioStart(object sender, _DirectSSEvents_AudioStartEvent e)
        {
            if (AudioStart != null) AudioStart(sender, e);
        }

        public event _DirectSSEvents_AudioStopEventHandler AudioStop;

        internal void RaiseOnAudioStop(object sender, _DirectSSEvents_AudioStopEvent e)
        {
            if (AudioStop != null) AudioStop(sender, e);
        }

        public event _DirectSSEvents_AttribChangedEventHandler AttribChanged;

        internal void RaiseOnAttribChanged(object sender, _DirectSSEvents_AttribChangedEvent e)
        {
            if (AttribChanged != null) AttribChanged(sender, e);
        }

        public event _DirectSSEvents_VisualEventHandler Visual;

        internal void RaiseOnVisual(object sender, _DirectSSEvents_VisualEvent e)
        {
            if (Visual != null) Visual(sender, e);
        }

        public event _DirectSSEvents_WordPositionEventHandler WordPosition;

        internal void RaiseOnWordPosition(object sender, _DirectSSEvents_WordPositionEvent e)
        {
            if (WordPosition != null) WordPosition(sender, e);
        }

        public event _DirectSSEvents_BookMarkEventHandler BookMark;

        internal void RaiseOnBookMark(object sender, _DirectSSEvents_BookMarkEvent e)
        {
            if (BookMark != null) BookMark(sender, e);
        }

        public event _DirectSSEvents_TextDataStartedEventHandler TextDataStarted;

        internal void RaiseOnTextDataStarted(object sender, _DirectSSEvents_TextDataStartedEvent e)
        {
            if (TextDataStarted != null) TextDataStarted(sender, e);
        }

        public event _DirectSSEvents_TextDataDoneEventHandler TextDataDone;

        internal void RaiseOnTextDataDone(object sender, _DirectSSEvents_TextDataDoneEvent e)
        {
            if (TextDataDone != null) TextDataDone(sender, e);
        }

        public event _DirectSSEvents_ActiveVoiceStartupEventHandler ActiveVoiceStartup;

        internal void RaiseOnActiveVoiceStartup(object sender, _DirectSSEvents_ActiveVoiceStartupEvent e)
        {
            if (ActiveVoiceStartup != null) ActiveVoiceStartup(sender, e);
        }

        /// <summary>
        /// Typed as EventHandler because the Debugging notification has no arguments to wrap.
        /// </summary>
        public event EventHandler Debugging;

        internal void RaiseOnDebugging(object sender, EventArgs e)
        {
            if (Debugging != null) Debugging(sender, e);
        }

        public event _DirectSSEvents_ErrorEventHandler Error;

        internal void RaiseOnError(object sender, _DirectSSEvents_ErrorEvent e)
        {
            if (Error != null) Error(sender, e);
        }

        /// <summary>
        /// Named in lowercase to match the interface member it mirrors, unlike every other event
        /// here.
        /// </summary>
        public event _DirectSSEvents_warningEventHandler warning;

        internal void RaiseOnwarning(object sender, _DirectSSEvents_warningEvent e)
        {
            if (warning != null) warning(sender, e);
        }

        public event _DirectSSEvents_VisualFutureEventHandler VisualFuture;

        /// <summary>
        /// Follows the same rule as RaiseOnVisual: arguments go to the handlers exactly as
        /// received.
        /// </summary>
        internal void RaiseOnVisualFuture(object sender, _DirectSSEvents_VisualFutureEvent e)
        {
            if (VisualFuture != null) VisualFuture(sender, e);
        }
    }
}
