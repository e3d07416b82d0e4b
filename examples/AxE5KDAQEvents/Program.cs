using System;
using AxE5KDAQLib;

/// <summary>
/// Subscribes to the wrapper's two events, then does the connected control's part: calls OnError
/// and OnEventArrived on the wrapper's multicaster.
/// </summary>
static class Program {
    static int Main(string[] args) {
        if (args.Length != 3) {
            Console.Error.WriteLine("usage: AxE5KDAQEvents CODE MESSAGE EVENTTYPE");
            return 2;
        }
        AxE5KDAQ control = new AxE5KDAQ();
        control.OnError += (sender, e) =>
            Console.WriteLine("OnError from " + sender.GetType().Name + ": code " + e.errorCode + ", message " + e.errorMsg);
        control.OnEventArrived += (sender, e) =>
            Console.WriteLine("OnEventArrived from " + sender.GetType().Name + ": event type " + e.eventType);

        AxE5KDAQEventMulticaster sink = new AxE5KDAQEventMulticaster(control);
        sink.OnError(short.Parse(args[0]), args[1]);
        sink.OnEventArrived(short.Parse(args[2]));
        return 0;
    }
}
