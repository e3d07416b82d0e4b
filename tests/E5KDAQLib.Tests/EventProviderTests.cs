/*
 * Drives the event provider through a fake connection point to check that each subscription gets
 * its own advised sink. The provider type is read from the ComEventInterface attribute on
 * _DE5KDAQEvents_Event and created over ControlConnectionPoint. That fake hands out cookies 1, 2,
 * 3 in order and keeps every sink it is given. The test then calls those sinks directly as the
 * control would, removes one handler and disposes the provider.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using E5KDAQLib;
using Xunit;

public class EventProviderTests
{
    /// <summary>
    /// Stands for the control: one connection point for _DE5KDAQEvents that records each advised
    /// sink under its cookie.
    /// </summary>
    private sealed class ControlConnectionPoint : IConnectionPointContainer, IConnectionPoint
    {
        public readonly Dictionary<int, _DE5KDAQEvents> Sinks = new Dictionary<int, _DE5KDAQEvents>();
        private int lastCookie;

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            Assert.Equal(typeof(_DE5KDAQEvents).GUID, riid);
            ppCP = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            // The pre-increment makes the first cookie 1, so the three subscriptions get the
            // predictable keys 1, 2 and 3.
            pdwCookie = ++lastCookie;
            Sinks.Add(pdwCookie, (_DE5KDAQEvents)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            // Remove returns false for an unknown or already released cookie, so unadvising the
            // same cookie twice fails the test.
            Assert.True(Sinks.Remove(dwCookie));
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotSupportedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotSupportedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotSupportedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotSupportedException(); }
    }

    [Fact]
    public void EachAdvisedSinkReachesOnlyItsOwnHandler()
    {
        var attribute = (ComEventInterfaceAttribute)Attribute.GetCustomAttribute(
            typeof(_DE5KDAQEvents_Event), typeof(ComEventInterfaceAttribute));
        var control = new ControlConnectionPoint();
        var events = (_DE5KDAQEvents_Event)Activator.CreateInstance(attribute.EventProvider, control);
        var received = new List<string>();
        _DE5KDAQEvents_OnErrorEventHandler first = (code, message) => received.Add("first " + code + " " + message);
        _DE5KDAQEvents_OnErrorEventHandler second = (code, message) => received.Add("second " + code + " " + message);
        events.OnError += first;
        events.OnError += second;
        events.OnEventArrived += type => received.Add("arrived " + type);
        Assert.Equal(new[] { 1, 2, 3 }, control.Sinks.Keys);

        control.Sinks[1].OnError(5, "device no response");
        control.Sinks[2].OnError(6, "timeout");
        control.Sinks[3].OnEventArrived(1);
        // Sink 1 carries only the first OnError handler, so this call adds nothing to received.
        control.Sinks[1].OnEventArrived(2);
        Assert.Equal(new[] { "first 5 device no response", "second 6 timeout", "arrived 1" }, received);

        received.Clear();
        events.OnError -= first;
        // Only cookie 1 was unadvised and two sinks remain, so the connection point is kept.
        Assert.Equal(new[] { 2, 3 }, control.Sinks.Keys);
        control.Sinks[2].OnError(7, "busy");
        Assert.Equal(new[] { "second 7 busy" }, received);

        ((IDisposable)events).Dispose();
        // Dispose runs the finalizer, which unadvises the remaining cookies 2 and 3.
        Assert.Empty(control.Sinks);
    }
}
