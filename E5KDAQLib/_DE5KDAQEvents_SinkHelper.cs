/*
 * Receives the COM object's event calls as an implementation of _DE5KDAQEvents and forwards each
 * one to the matching stored delegate, passing the arguments through unchanged. The delegates and
 * m_dwCookie are public fields that the constructor clears and that nothing in this class sets
 * afterwards.
 */
using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _DE5KDAQEvents_SinkHelper : _DE5KDAQEvents
	{
		public _DE5KDAQEvents_OnErrorEventHandler m_OnErrorDelegate;

		public _DE5KDAQEvents_OnEventArrivedEventHandler m_OnEventArrivedDelegate;

		public int m_dwCookie;

		public void OnError(short ErrorCode, string ErrorMsg)
		{
			// With no delegate stored the call is dropped, so an event that nobody handles does
			// not throw back into the COM caller.
			if (m_OnErrorDelegate != null)
			{
				m_OnErrorDelegate(ErrorCode, ErrorMsg);
			}
		}

		public void OnEventArrived(short EventType)
		{
			if (m_OnEventArrivedDelegate != null)
			{
				m_OnEventArrivedDelegate(EventType);
			}
		}

		/// <summary>
		/// Internal, so only code in this assembly can create a sink.
		/// </summary>
		internal _DE5KDAQEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnErrorDelegate = null;
			m_OnEventArrivedDelegate = null;
		}
	}
}
