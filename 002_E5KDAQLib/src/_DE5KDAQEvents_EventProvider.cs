namespace E5KDAQLib
{
    /// <summary>
    /// The events of _DE5KDAQEvents_Event, each accessor handing on to the matching add_ or remove_
    /// method in Interop.E5KDAQLib.cs.
    /// </summary>
    internal sealed partial class _DE5KDAQEvents_EventProvider
    {
        event _DE5KDAQEvents_OnErrorEventHandler _DE5KDAQEvents_Event.OnError
        {
            add { add_OnError(value); }
            remove { remove_OnError(value); }
        }

        event _DE5KDAQEvents_OnEventArrivedEventHandler _DE5KDAQEvents_Event.OnEventArrived
        {
            add { add_OnEventArrived(value); }
            remove { remove_OnEventArrived(value); }
        }
    }
}
