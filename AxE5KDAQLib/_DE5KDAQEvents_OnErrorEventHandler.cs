/*
 * Handler type for the error event, taking the sender and the error details.
 */
namespace AxE5KDAQLib {
    public delegate void _DE5KDAQEvents_OnErrorEventHandler(object sender, _DE5KDAQEvents_OnErrorEvent e);
}
