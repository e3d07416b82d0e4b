/*
 * Wraps a COM class so managed code can create it and call its methods: each extern member carries
 * a DispId from 35 to 46, and the runtime forwards the call to the COM object, so no method here
 * has a managed body. Text travels as BSTR strings, while the HEX and stream methods hand over a
 * single short by reference that the COM side can read or overwrite. Notifications flow the other
 * way through the _DE5KDAQEvents source interface and surface as the OnError and OnEventArrived
 * events.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	/// <summary>
	/// ComImport together with the GUID makes constructing this class create the registered COM
	/// object rather than a plain managed instance.
	/// </summary>
	[ComImport]
	[Guid("9A0359B1-F44A-48EA-9291-912D5A2BF5A5")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("E5KDAQLib._DE5KDAQEvents\0\0")]
	public class E5KDAQClass : _DE5KDAQ, E5KDAQ, _DE5KDAQEvents_Event
	{
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(35)]
		public virtual extern void Close();

		[DispId(36)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern bool Open();

		[DispId(37)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string RecvASCII();

		[DispId(38)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void SendASCII([MarshalAs(UnmanagedType.BStr)] string sData);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(39)]
		public virtual extern short RecvHEX(ref short DataBuffer, short BufferSize);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(40)]
		public virtual extern void SendHEX(ref short DataBuffer, short DataLength);

		[DispId(41)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern bool StopStreamEvent();

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(42)]
		public virtual extern bool StopAlarmEvent();

		[DispId(43)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern bool StartStreamEvent(ref short Buffer);

		[DispId(44)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern bool StartAlarmEvent(ref short Buffer);

		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		[DispId(45)]
		public virtual extern void FireOnEvent(short EventNo);

		[DispId(46)]
		[MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
		public virtual extern void ReadStreamData(ref short DataBuffer);

		/// <summary>
		/// Adding and removing handlers is carried out by the runtime through the source interface
		/// named above, not by managed code in this class.
		/// </summary>
		public virtual extern event _DE5KDAQEvents_OnErrorEventHandler OnError;

		public virtual extern event _DE5KDAQEvents_OnEventArrivedEventHandler OnEventArrived;
	}
}
