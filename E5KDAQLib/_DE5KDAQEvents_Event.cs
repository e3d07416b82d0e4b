using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	/// <summary>
	/// The control's events; a subscription on the control is handed to _DE5KDAQEvents_EventProvider.
	/// </summary>
	[ComEventInterface(typeof(_DE5KDAQEvents), typeof(_DE5KDAQEvents_EventProvider))]
	[ComVisible(false)]
	public interface _DE5KDAQEvents_Event
	{
		event _DE5KDAQEvents_OnErrorEventHandler OnError;

		event _DE5KDAQEvents_OnEventArrivedEventHandler OnEventArrived;
	}
}
