/*
 * Declares the dispatch interface that E5KDAQClass implements, listing the same twelve methods
 * under the same DispIds 35 to 46, so a call through either type reaches the same COM member. The
 * FHidden flag only keeps the interface out of type browsers and has no effect on calls.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	/// <summary>
	/// Dispatch-only interface (InterfaceIsIDispatch): members are called by DispId, so those numbers
	/// carry the binding and method order does not.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[Guid("A4BA13F4-877E-411F-A78C-173A51B9FDA7")]
	public interface _DE5KDAQ
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(35)]
		void Close();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(36)]
		bool Open();

		/// <summary>
		/// A BSTR return is converted into a managed string, and the marshaler frees the native
		/// copy.
		/// </summary>
		[DispId(37)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		string RecvASCII();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		void SendASCII([MarshalAs(UnmanagedType.BStr)] string sData);

		/// <summary>
		/// Over IDispatch a ref short travels as a by-reference 16-bit integer, so the callee can
		/// write a new value back into the caller's variable.
		/// </summary>
		[DispId(39)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		short RecvHEX(ref short DataBuffer, short BufferSize);

		[DispId(40)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void SendHEX(ref short DataBuffer, short DataLength);

		[DispId(41)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		bool StopStreamEvent();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(42)]
		bool StopAlarmEvent();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(43)]
		bool StartStreamEvent(ref short Buffer);

		[DispId(44)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		bool StartAlarmEvent(ref short Buffer);

		/// <summary>
		/// EventNo is passed by value, so nothing comes back to the caller from this call.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(45)]
		void FireOnEvent(short EventNo);

		[DispId(46)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void ReadStreamData(ref short DataBuffer);
	}
}
