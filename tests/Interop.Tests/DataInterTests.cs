/*
 * Tests the late-bound "DataInter.uDataInter" control in two ways: through the runtime's COM event
 * provider and through the AxDataInter wrapper. In each test, two controls join one channel and
 * one of them calls SendData. The receiver's DataReceived handler gets the text by ref, and the
 * assertions check that its rewrite comes back in the sender's variable.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Reflection;
using System.Runtime.InteropServices;
using DataInter;
using Microsoft.VisualBasic;
using Xunit;

public class DataInterTests
{
    // A channel of this test run only, so a running MelnoRex (channel 1) is not disturbed.
    private static int channel = 1000 + Process.GetCurrentProcess().Id % 50000;

    private static _uDataInter NewControl()
    {
        return (_uDataInter)Interaction.CreateObject("DataInter.uDataInter");
    }

    // The runtime's way to events of a COM object: the provider named by the event interface.
    private static __uDataInter_Event EventsOf(object control)
    {
        // The event interface's ComEventInterfaceAttribute names the provider type, which is built
        // around the control object.
        var provider = typeof(__uDataInter_Event).GetCustomAttribute<ComEventInterfaceAttribute>().EventProvider;
        // NonPublic is included in the flags so that a constructor which is not public can still
        // be found.
        return (__uDataInter_Event)Activator.CreateInstance(provider, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new[] { control }, null);
    }

    [Fact]
    public void EventProviderDeliversEventsUntilRemovedOrDisposed()
    {
        var received = new List<string>();
        _uDataInter listener = NewControl(), sender = NewControl();
        var events = EventsOf(listener);
        // Rewriting data here is what the assertion after the first SendData sees in the sender's
        // text.
        __uDataInter_DataReceivedEventHandler first = (ref string data) => { received.Add("first " + data); data = "answered"; };
        __uDataInter_DataReceivedEventHandler second = (ref string data) => received.Add("second " + data);
        events.DataReceived += first;
        events.ReceptorConnected += () => received.Add("connected");
        events.ReceptorDisconnected += () => received.Add("disconnected");
        listener.Connect(channel);
        sender.Connect(channel);
        string text = "hello";
        sender.SendData(ref text, true);
        Assert.Equal("answered", text);

        // Second is added before first is removed, and then a delegate that was never added is
        // removed; the expected list shows this has no effect and nothing throws.
        events.DataReceived += second;
        events.DataReceived -= first;
        events.DataReceived -= (ref string data) => received.Add("never added");
        text = "again";
        sender.SendData(ref text, true);
        sender.Finish();

        ((IDisposable)events).Dispose();
        // After the provider is disposed, this connect and send must add nothing to received.
        sender.Connect(channel);
        text = "after dispose";
        sender.SendData(ref text, true);
        sender.Finish();
        listener.Finish();
        // "connected" appears once, for the sender joining after the listener. "disconnected"
        // comes from the sender's first Finish.
        Assert.Equal(new[] { "connected", "first hello", "second again", "disconnected" }, received);
    }

    [Fact]
    public void WrapperRaisesDataReceivedAndTheRewriteReachesTheSender()
    {
        // Adding one keeps this test off the other test's channel. For example, a process id of
        // 123456 gives channel 1000 + 23456 = 24456, and this test uses 24457.
        int ch = channel + 1;
        using (var wrapper = new AxDataInter.AxuDataInter())
        {
            string got = null;
            wrapper.DataReceived += (s, e) => { got = e.data; e.data = "read " + e.data; };
            wrapper.Connect(ch);
            var other = NewControl();
            other.Connect(ch);
            // Receptors counts both controls on the channel and drops to 1 once the other one
            // finishes.
            Assert.Equal(2, wrapper.Receptors);
            string text = "page.htm";
            Assert.True(other.SendData(ref text, true));
            Assert.Equal("page.htm", got);
            Assert.Equal("read page.htm", text);
            other.Finish();
            Assert.Equal(1, wrapper.Receptors);

            text = "nobody";
            // With no other control on the channel, SendData returns false and leaves the text
            // unchanged.
            Assert.False(wrapper.SendData(ref text, true));
            Assert.Equal("nobody", text);
            wrapper.Finish();
        }
    }
}
