/*
 * Checks that calls on an AxE5KDAQEventMulticaster built over a wrapper reach the wrapper's
 * handlers with the wrapper itself as sender and the code, message and event type unchanged.
 */
using AxE5KDAQLib;
using Xunit;

public class AxE5KDAQTests
{
    [Fact]
    public void MulticasterRaisesTheWrapperEventsWithTheWrapperAsSender()
    {
        using (var control = new AxE5KDAQ())
        {
            var sink = new AxE5KDAQEventMulticaster(control);
            // With no handler subscribed, the control's calls are dropped.
            sink.OnError(5, "device no response");
            sink.OnEventArrived(1);

            // The handlers fill these in so the asserts can read what each event delivered; they
            // stay null if an event never fires.
            object errorSender = null, eventSender = null;
            _DE5KDAQEvents_OnErrorEvent error = null;
            _DE5KDAQEvents_OnEventArrivedEvent arrived = null;
            control.OnError += (sender, e) => { errorSender = sender; error = e; };
            control.OnEventArrived += (sender, e) => { eventSender = sender; arrived = e; };
            sink.OnError(5, "device no response");
            sink.OnEventArrived(1);

            // Assert.Same checks identity, so any sender other than this wrapper fails.
            Assert.Same(control, errorSender);
            Assert.Equal(5, error.errorCode);
            Assert.Equal("device no response", error.errorMsg);
            Assert.Same(control, eventSender);
            Assert.Equal(1, arrived.eventType);
        }
    }
}
