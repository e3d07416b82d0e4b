using System.Runtime.InteropServices;

namespace E5KDAQLib
{
	/// <summary>
	/// The interface through which callers create the control: new E5KDAQ() makes an E5KDAQClass.
	/// </summary>
	[ComImport]
	[Guid("A4BA13F4-877E-411F-A78C-173A51B9FDA7")]
	[CoClass(typeof(E5KDAQClass))]
	public interface E5KDAQ : _DE5KDAQ, _DE5KDAQEvents_Event
	{
	}
}
