/*
 * Declares the outgoing interface the COM object calls to report errors and arrivals, with OnError
 * at DispId 1 and OnEventArrived at DispId 2. It also declares two delegate types whose parameters
 * match those methods, so managed handlers receive the same arguments.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[Guid("E7FA2BA9-F05B-4FAE-9456-96205496DFF5")]
	public interface _DE5KDAQEvents
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(1)]
		void OnError(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMsg);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		void OnEventArrived(short EventType);
	}
	/// <summary>
	/// ComVisible(false) keeps these delegates out of any type library exported from this assembly.
	/// </summary>
	[ComVisible(false)]
	public delegate void _DE5KDAQEvents_OnErrorEventHandler(short ErrorCode, [MarshalAs(UnmanagedType.BStr)] string ErrorMsg);
	[ComVisible(false)]
	public delegate void _DE5KDAQEvents_OnEventArrivedEventHandler(short EventType);
}
