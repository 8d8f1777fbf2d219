/*
 * Exercises event helpers by reflection. The theory covers each listed MSHTML sink helper type,
 * first with no delegates set and then with recording delegates written into its delegate fields.
 * The fact raises every AxDirectSS event through its multicaster, using distinct numbers so that
 * each recorded string shows which argument reaches which event-args field.
 */
using System;
using System.Collections.Generic;
using System.Reflection;
using AxACTIVEVOICEPROJECTLib;
using Xunit;

public class SinkTests
{
    [Theory]
    [InlineData(typeof(MSHTML.HTMLFormElementEvents_SinkHelper))]
    [InlineData(typeof(MSHTML.HTMLFrameSiteEvents_SinkHelper))]
    [InlineData(typeof(MSHTML.HTMLInputImageEvents_SinkHelper))]
    [InlineData(typeof(MSHTML.HTMLInputTextElementEvents2_SinkHelper))]
    [InlineData(typeof(MSHTML.HTMLTextContainerEvents_SinkHelper))]
    [InlineData(typeof(MSHTML.HTMLTextContainerEvents2_SinkHelper))]
    public void SinkHelperCallsTheSetDelegateAndAnswersFalseWithNone(Type sinkType)
    {
        // Passing true lets a constructor that is not public create the sink.
        object sink = Activator.CreateInstance(sinkType, true);
        MethodInfo onclick = sinkType.GetMethod("onclick"), onkeyup = sinkType.GetMethod("onkeyup");
        // Some helpers' onclick takes one event object and others take none, so a null is passed
        // only when a parameter exists.
        object[] args = onclick.GetParameters().Length == 0 ? new object[0] : new object[] { null };
        // With no delegate set, onclick answers false and onkeyup does nothing.
        Assert.Equal(false, onclick.Invoke(sink, args));
        onkeyup.Invoke(sink, args);

        var calls = new List<string>();
        FieldInfo clickField = sinkType.GetField("m_onclickDelegate"), keyField = sinkType.GetField("m_onkeyupDelegate");
        clickField.SetValue(sink, Handler(clickField.FieldType, calls, "click", true));
        // Keyup gets a null answer because its delegate returns void and never reads Answer.
        keyField.SetValue(sink, Handler(keyField.FieldType, calls, "keyup", null));
        Assert.Equal(true, onclick.Invoke(sink, args));
        onkeyup.Invoke(sink, args);
        // The recorded order proves that each helper method called the delegate stored in its own
        // field.
        Assert.Equal(new[] { "click", "keyup" }, calls);
    }

    // A delegate of the field's type that records its call and returns the given answer.
    private static Delegate Handler(Type delegateType, List<string> calls, string name, object answer)
    {
        var target = new Recorder { Calls = calls, Name = name, Answer = answer };
        var invoke = delegateType.GetMethod("Invoke");
        // The method name is picked from the Invoke signature; for example, a bool return with one
        // parameter selects Bool1, which takes an IHTMLEventObj.
        string method = (invoke.ReturnType == typeof(bool) ? "Bool" : "Void") + invoke.GetParameters().Length;
        // The Recorder instance becomes the delegate's target, so the call lands in its Calls
        // list.
        return Delegate.CreateDelegate(delegateType, target, typeof(Recorder).GetMethod(method));
    }

    public class Recorder
    {
        public List<string> Calls;
        public string Name;
        public object Answer;
        /// <summary>
        /// Answer is unboxed to bool, so only delegates that return bool are given a non-null
        /// answer.
        /// </summary>
        public bool Bool0() { Calls.Add(Name); return (bool)Answer; }
        public bool Bool1(MSHTML.IHTMLEventObj e) { return Bool0(); }
        public void Void0() { Calls.Add(Name); }
        public void Void1(MSHTML.IHTMLEventObj e) { Void0(); }
    }

    [Fact]
    public void MulticasterRaisesEachDirectSSEventWithItsArguments()
    {
        var control = new AxDirectSS();
        // The multicaster's methods raise the events of the control it was given.
        var multicaster = new AxDirectSSEventMulticaster(control);
        var seen = new List<string>();
        control.ClickIn += (s, e) => seen.Add("ClickIn " + e.x + "," + e.y);
        control.ClickOut += (s, e) => seen.Add("ClickOut " + e.x + "," + e.y);
        control.AudioStart += (s, e) => seen.Add("AudioStart " + e.hi + "," + e.lo);
        control.AudioStop += (s, e) => seen.Add("AudioStop " + e.hi + "," + e.lo);
        control.AttribChanged += (s, e) => seen.Add("AttribChanged " + e.which_attribute);
        control.Visual += (s, e) => seen.Add("Visual " + e.timehi + "," + e.phoneme + "," + e.lipTension);
        control.WordPosition += (s, e) => seen.Add("WordPosition " + e.byteoffset);
        control.BookMark += (s, e) => seen.Add("BookMark " + e.markNum);
        control.TextDataStarted += (s, e) => seen.Add("TextDataStarted " + e.lo);
        control.TextDataDone += (s, e) => seen.Add("TextDataDone " + e.flags);
        control.ActiveVoiceStartup += (s, e) => seen.Add("ActiveVoiceStartup " + e.init + "," + e.init2);
        // Debugging carries no arguments, so the check is that the sender is the control itself.
        control.Debugging += (s, e) => seen.Add("Debugging " + (s == control));
        control.Error += (s, e) => seen.Add("Error " + e.warning + " " + e.details + " " + e.message);
        control.warning += (s, e) => seen.Add("warning " + e.warning + " " + e.message);
        control.VisualFuture += (s, e) => seen.Add("VisualFuture " + e.milliseconds + "," + e.tonguePosn);

        multicaster.ClickIn(1, 2);
        multicaster.ClickOut(3, 4);
        multicaster.AudioStart(5, 6);
        multicaster.AudioStop(7, 8);
        multicaster.AttribChanged(9);
        // Only three of the thirteen arguments are checked. The expected "Visual 10,12,22" maps
        // timehi to the first, phoneme to the third and lipTension to the last.
        multicaster.Visual(10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22);
        multicaster.WordPosition(1, 2, 33);
        multicaster.BookMark(1, 2, 44);
        multicaster.TextDataStarted(1, 55);
        multicaster.TextDataDone(1, 2, 66);
        multicaster.ActiveVoiceStartup(7, 8);
        multicaster.Debugging();
        multicaster.Error(9, "details", "message");
        multicaster.warning(10, "d", "careful");
        // The expected "VisualFuture 500,12" maps tonguePosn to the thirteenth of the fourteen
        // arguments.
        multicaster.VisualFuture(500, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13);

        // The list is in call order, so each multicaster call must raise its event before
        // returning.
        Assert.Equal(new[] { "ClickIn 1,2", "ClickOut 3,4", "AudioStart 5,6", "AudioStop 7,8", "AttribChanged 9",
            "Visual 10,12,22", "WordPosition 33", "BookMark 44", "TextDataStarted 55", "TextDataDone 66",
            "ActiveVoiceStartup 7,8", "Debugging True", "Error 9 details message", "warning 10 careful", "VisualFuture 500,12" }, seen);
    }
}
