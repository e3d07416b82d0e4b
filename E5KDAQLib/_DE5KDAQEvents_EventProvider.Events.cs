namespace E5KDAQLib
{
    /// <summary>
    /// The events of _DE5KDAQEvents_Event, each accessor handing on to the matching add_ or remove_
    /// method in _DE5KDAQEvents_EventProvider.cs, and the finalizer that Dispose runs.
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

        ~_DE5KDAQEvents_EventProvider()
        {
            System.Threading.Monitor.Enter(this);
            try
            {
                // Unadvise every sink still held, then release the connection point, as the last
                // removal does.
                if (this.m_ConnectionPoint != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        _DE5KDAQEvents_SinkHelper helper = (_DE5KDAQEvents_SinkHelper)this.m_aEventSinkHelpers[i];
                        this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                    }
                    this.m_aEventSinkHelpers.Clear();
                    System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                    this.m_ConnectionPoint = null;
                }
            }
            catch (System.Exception)
            {
                // An exception that leaves a finalizer ends the process.
            }
            finally
            {
                System.Threading.Monitor.Exit(this);
            }
        }
    }
}
